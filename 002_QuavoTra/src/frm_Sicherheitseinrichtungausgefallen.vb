' Dialog shown when signing with the signature card fails; the caller reads the shared
' SignaturErneutPruefen flag after it closes. Retrying restarts EFR, waits, and closes with the
' flag True, while the other button closes with it False. The link label and picture open the
' EFSTA service config page, but only after a manager's login code is entered. Option Compare Text
' makes those code comparisons case-insensitive.
Option Compare Text

Public Class frm_Sicherheitseinrichtungausgefallen

    Private Sub btn_EFSTAProtokoll_Click(sender As Object, e As EventArgs) Handles btn_EFSTAProtokoll.Click
        ' False tells the caller to go on without a signature.
        SignaturErneutPruefen = False
        Me.Close()
    End Sub

    Private Sub LinkLabel_EFSTADienst_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_EFSTADienst.LinkClicked
        Dim Berechtigung As String = ""

        Berechtigung = InputboxSelf("Bitte geben Sie Ihre Berechtigung ein!", "Berechtigung eingeben", "", False)

        ' A cancelled or empty entry ends here without opening anything.
        If Berechtigung = "" Then
            Exit Sub
        End If

        ' The entry may match any of an operator's three codes. A match without ManagerRecht keeps
        ' searching, so the page opens only for the first matching manager, who also becomes
        ' BedienerIndex.
        For i As Integer = 1 To MaxBedienerAnzahlEver

            If Bediener(i).AnmeldeCode1 = Berechtigung Or
        Bediener(i).AnmeldeCode2 = Berechtigung Or
        Bediener(i).AnmeldeCode3 = Berechtigung Then

                If Bediener(i).ManagerRecht Then
                    BedienerIndex = i
                    Process.Start(LinkLabel_EFSTADienst.Text)
                    Exit Sub
                End If

            End If
        Next


    End Sub

    Private Sub frm_Sicherheitseinrichtungausgefallen_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling suppresses the standard help-cursor mode so ZeigeHilfe shows this form's help
        ' instead.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub



    Private Sub frm_Sicherheitseinrichtungausgefallen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        btn_erneutpruefen.Text = "Signaturkarte erneut prüfen"
        ' With either main screen visible, the fallback button is labelled as creating the receipt
        ' anyway.
        If frm_hauptform.Visible = True Or frm_HandelHauptschirm.Visible = True Then
            btn_EFSTAProtokoll.Text = "Beleg trotzdem erstellen"
        Else
            btn_EFSTAProtokoll.Text = "weiter ohne Signaturkarte"
        End If


        SignaturErneutPruefen = False

        LinkLabel_EFSTADienst.Text = "http://" & My.Settings.EFSTA_IP & ":" & My.Settings.EFSTA_Port & "/config"
        ' Each opening of this dialog raises both failure counters by one.
        My.Settings.EFSTA_STATE_AnzahlAusgefallen += 1
        My.Settings.EFSTA_STATE_AnzahlAusgefallenTotal += 1
    End Sub

    Private Sub btn_erneutpruefen_Click(sender As Object, e As EventArgs) Handles btn_erneutpruefen.Click
        btn_erneutpruefen.Text = "Bitte um 15 Sekunden Geduld!"
        ' The short wait lets the new button text show before the form is disabled.
        Warte(0.1)
        On Error Resume Next
        Me.Enabled = False

        EFR_Restart()
        Warte(12)

        SignaturErneutPruefen = True

        Me.Enabled = True

        Me.Close()
        On Error GoTo 0

        btn_erneutpruefen.Text = "Signaturkarte erneut prüfen"

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Dim Berechtigung As String = ""

        Berechtigung = InputboxSelf("Bitte geben Sie Ihre Berechtigung ein!", "Berechtigung eingeben", "", False)

        If Berechtigung = "" Then
            Exit Sub
        End If

        ' Same manager check as the link label.
        For i As Integer = 1 To MaxBedienerAnzahlEver

            If Bediener(i).AnmeldeCode1 = Berechtigung Or
Bediener(i).AnmeldeCode2 = Berechtigung Or
Bediener(i).AnmeldeCode3 = Berechtigung Then

                If Bediener(i).ManagerRecht Then
                    BedienerIndex = i
                    Process.Start(LinkLabel_EFSTADienst.Text)
                    Exit Sub
                End If

            End If
        Next
    End Sub
End Class
