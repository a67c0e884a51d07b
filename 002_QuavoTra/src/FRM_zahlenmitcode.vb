Option Compare Text

Public Class FRM_zahlenmitcode

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click

        My.Settings.BMC_IBAN = TextBox_IBAN.Text
        My.Settings.BMC_BIC = TextBox_BIC.Text
        ' Only the first character of the combo text is stored, and Load maps "1" to "3" back to
        ' indices 0 to 2.
        My.Settings.BMC_Verwendungszweck = Microsoft.VisualBasic.Left(ComboBox_Verwendungszweck.Text, 1)
        My.Settings.BMC_Empfaenger = TextBox_Empfaenger.Text

        Me.Close()
    End Sub

    Private Sub FRM_zahlenmitcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox_IBAN.Text = My.Settings.BMC_IBAN
        TextBox_BIC.Text = My.Settings.BMC_BIC
        TextBox_Empfaenger.Text = My.Settings.BMC_Empfaenger

        Select Case My.Settings.BMC_Verwendungszweck
            Case "1"
                ComboBox_Verwendungszweck.SelectedIndex = 0
            Case "2"
                ComboBox_Verwendungszweck.SelectedIndex = 1
            Case "3"
                ComboBox_Verwendungszweck.SelectedIndex = 2
        End Select

        ' Rewrites the setting from the displayed combo text, so a stored value outside "1" to "3"
        ' is replaced.
        My.Settings.BMC_Verwendungszweck = Microsoft.VisualBasic.Left(ComboBox_Verwendungszweck.Text, 1)
    End Sub

    Private Sub button_testcode_Click(sender As Object, e As EventArgs) Handles btn_testqrcode.Click

        My.Settings.BMC_IBAN = TextBox_IBAN.Text
        My.Settings.BMC_BIC = TextBox_BIC.Text
        My.Settings.BMC_Verwendungszweck = Microsoft.VisualBasic.Left(ComboBox_Verwendungszweck.Text, 1)
        My.Settings.BMC_Empfaenger = TextBox_Empfaenger.Text

        Me.Cursor = Cursors.WaitCursor
        btn_testqrcode.Enabled = False

        ' A newline-separated SEPA credit transfer payload with the entered BIC, recipient and
        ' IBAN, plus a fixed test amount of EUR 22.50.
        Dim qrcodetext As String = "BCD" & vbLf & "002" & vbLf & "2" & vbLf & "SCT" & vbLf & _
                TextBox_BIC.Text & vbLf & _
                TextBox_Empfaenger.Text & vbLf & _
                TextBox_IBAN.Text & vbLf & _
                "EUR" & "22.50" & vbLf & "" & vbLf & "" & vbLf & "Verwendungszweck" & vbLf & "Benutzerhinweis"

        ErstelleQRCode(qrcodetext)

        btn_testqrcode.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub

End Class
