Option Compare Text

''' <summary>
''' EFSTA Register für Österreich (RKSV): Verbindung, Kassen-ID und Belegoptionen; Prüfen, SmartCard, Registersicherung.
''' Einschalten setzt EFSTA_Land = 0.
''' </summary>
Public Class frm_EFSTAKonfig

    Private FolderBrowserDialog1 As New FolderBrowserDialog

    Private Sub frm_EFSTAKonfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CheckBox_aktiv.Checked = My.Settings.EFSTA_active
        TextBox_IP.Text = My.Settings.EFSTA_IP
        TextBox_Port.Text = My.Settings.EFSTA_Port
        TextBox_Kassennummer.Text = My.Settings.EFSTA_Kassennummer
        CheckBox_QRCode.Checked = My.Settings.EFSTA_QRCode
        CheckBox_Testsignatur.Checked = My.Settings.TestSignaturBeiProgrammstart
        CheckBox_Statusfenster.Checked = My.Settings.EFSTA_StatusFensterAnzeigen
        TextBox_Ausgabe.Text = ""
    End Sub

    ''' <summary>
    ''' Die Abfragen lesen Adresse und Kassen-ID aus den Einstellungen, daher werden diese vorher übernommen.
    ''' </summary>
    Private Sub VerbindungUebernehmen()
        My.Settings.EFSTA_IP = Trim(TextBox_IP.Text)
        My.Settings.EFSTA_Port = Trim(TextBox_Port.Text)
        My.Settings.EFSTA_Kassennummer = Trim(TextBox_Kassennummer.Text)
    End Sub

    Private Sub btn_testen_Click(sender As Object, e As EventArgs) Handles btn_testen.Click
        VerbindungUebernehmen()
        Cursor = Cursors.WaitCursor
        TextBox_Ausgabe.Text = GetEFSTA_STATE_V2()
        Cursor = Cursors.Default
    End Sub

    Private Sub btn_SmartCard_Click(sender As Object, e As EventArgs) Handles btn_SmartCard.Click
        PruefeSmartCard()
    End Sub

    Private Sub btn_Sicherung_Click(sender As Object, e As EventArgs) Handles btn_Sicherung.Click
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        VerbindungUebernehmen()
        Cursor = Cursors.WaitCursor
        ' Der Dateiname der Sicherung braucht die Registerkennung aus dem Status.
        If GetEFSTA_STATE_V2() <> "NOEFSTA" Then
            EFSTABackupV2(FolderBrowserDialog1.SelectedPath)
            TextBox_Ausgabe.Text = "Registersicherung nach '" & FolderBrowserDialog1.SelectedPath & "' ausgeführt."
        End If
        Cursor = Cursors.Default
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        VerbindungUebernehmen()
        ' Wer die Signatureinheit hier einschaltet, wählt damit das Land; eine schon aktive behält ihr Land.
        If CheckBox_aktiv.Checked And Not My.Settings.EFSTA_active Then My.Settings.EFSTA_Land = 0
        My.Settings.EFSTA_active = CheckBox_aktiv.Checked
        My.Settings.EFSTA_QRCode = CheckBox_QRCode.Checked
        My.Settings.TestSignaturBeiProgrammstart = CheckBox_Testsignatur.Checked
        My.Settings.EFSTA_StatusFensterAnzeigen = CheckBox_Statusfenster.Checked
        My.Settings.Save()
        Close()
    End Sub

    Private Sub btn_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        Close()
    End Sub

End Class
