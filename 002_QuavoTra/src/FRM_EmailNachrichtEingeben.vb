' Lets the user edit an email's recipient, subject and body, passing them through the shared
' GlobalEmail variables rather than return values. Load copies those globals into the text boxes,
' Send writes the edited text back and Cancel blanks all three, so the caller must fill them
' before showing the form and read them after it closes. CC and BCC choices go straight into the
' user settings.
Option Compare Text

Public Class FRM_EmailNachrichtEingeben

    Private Sub Button_abbrechen_Click(sender As Object, e As EventArgs) Handles Button_abbrechen.Click
        '' Abbrechen
        GlobalEmailEmpfaenger = ""
        GlobalEmailBetreff = ""
        GlobalEmailNachricht = ""

        '' Und tschüss...
        Me.Close()
    End Sub

    Private Sub Button_Senden_Click(sender As Object, e As EventArgs) Handles Button_Senden.Click
        '' Empfänger, Betreff und Nachricht übertragen
        GlobalEmailEmpfaenger = TextBox_Empfaenger.Text
        GlobalEmailBetreff = TextBox_Betreff.Text
        GlobalEmailNachricht = TextBox_Nachricht.Text

        '' Email so ausgefüllt, jetzt senden...
        Me.Close()
    End Sub

    Private Sub FRM_EmailNachrichtEingeben_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox_Empfaenger.Text = GlobalEmailEmpfaenger
        TextBox_Betreff.Text = GlobalEmailBetreff
        TextBox_Nachricht.Text = GlobalEmailNachricht

        ' The box shows the last saved choice but can only be toggled when an address is
        ' configured, so a saved True still appears checked while greyed out.
        CheckBox_CC.Checked = My.Settings.RechnungCC
        If My.Settings.EmailCC <> "" Then
            CheckBox_CC.Enabled = True
        Else
            CheckBox_CC.Enabled = False
        End If

        CheckBox_BCC.Checked = My.Settings.RechnungBCC
        If My.Settings.EmailBCC <> "" Then
            CheckBox_BCC.Enabled = True
        Else
            CheckBox_BCC.Enabled = False
        End If

        'Focus
        TextBox_Empfaenger.Focus()
    End Sub

    '' ON SCREEN TASTATUR
    Private Sub btn_Bildschirmtastatur_Click(sender As Object, e As EventArgs) Handles btn_Bildschirmtastatur.Click
        '' Onscreen Tastatur aufrufen
        ZeigeOnScreenTastatur()
    End Sub

    Private Sub FRM_EmailNachrichtEingeben_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        '' Onscreen Tastatur verbergen
        VerbergeOnScreenTastatur()
    End Sub

    Private Sub FRM_EmailNachrichtEingeben_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        '' Activated (Focus)
        TextBox_Empfaenger.Focus()
    End Sub

    Private Sub CheckBox_CC_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_CC.CheckedChanged

    End Sub

    Private Sub CheckBox_CC_Click(sender As Object, e As EventArgs) Handles CheckBox_CC.Click
        ' Click, unlike CheckedChanged, is not raised when Load sets Checked in code, so only the
        ' user's toggle is saved, immediately and whether or not the mail is later sent or
        ' cancelled.
        My.Settings.RechnungCC = CheckBox_CC.Checked
        My.Settings.Save()
    End Sub

    Private Sub CheckBox_BCC_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_BCC.CheckedChanged

    End Sub

    Private Sub CheckBox_BCC_Click(sender As Object, e As EventArgs) Handles CheckBox_BCC.Click
        ' Same handling as CC, kept in its own setting.
        My.Settings.RechnungBCC = CheckBox_BCC.Checked
        My.Settings.Save()
    End Sub
End Class
