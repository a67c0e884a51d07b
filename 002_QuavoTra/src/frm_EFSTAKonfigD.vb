Option Compare Text

Imports System.IO

''' <summary>
''' TSE über das EFSTA Register für Deutschland (KassenSichV): Verbindung, Kassen-ID (TL/TT) und Belegoptionen;
''' TSE-Status, Registerkonfiguration und die ELSTER Meldung. Einschalten setzt EFSTA_Land = 2.
''' </summary>
Public Class frm_EFSTAKonfigD

    Private Sub frm_EFSTAKonfigD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CheckBox_aktiv.Checked = My.Settings.EFSTA_active
        TextBox_IP.Text = My.Settings.EFSTA_IP
        TextBox_TL.Text = My.Settings.EFSTAD_KassennummerTL
        TextBox_TT.Text = My.Settings.EFSTAD_KassennummerTT
        CheckBox_CompactBon.Checked = My.Settings.EFSTAD_CompactBon
        CheckBox_DruckeQR.Checked = My.Settings.EFSTAD_DruckeQR
        CheckBox_Fiscaltext.Checked = My.Settings.EFSTAD_Fiscaltext
        CheckBox_TSEDatenSichern.Checked = My.Settings.TSEDatenSichern
        CheckBox_Statusfenster.Checked = My.Settings.EFSTA_StatusFensterAnzeigen
        TextBox_Ausgabe.Text = ""
    End Sub

    ''' <summary>
    ''' Die Abfragen lesen Adresse und Kassen-ID aus den Einstellungen, daher werden diese vorher übernommen.
    ''' </summary>
    Private Sub VerbindungUebernehmen()
        My.Settings.EFSTA_IP = Trim(TextBox_IP.Text)
        My.Settings.EFSTAD_KassennummerTL = Trim(TextBox_TL.Text)
        My.Settings.EFSTAD_KassennummerTT = Trim(TextBox_TT.Text)
    End Sub

    Private Sub btn_testen_Click(sender As Object, e As EventArgs) Handles btn_testen.Click
        VerbindungUebernehmen()
        Cursor = Cursors.WaitCursor
        TextBox_Ausgabe.Text = GetTSE_STATE()
        Cursor = Cursors.Default
    End Sub

    Private Sub btn_Konfiguration_Click(sender As Object, e As EventArgs) Handles btn_Konfiguration.Click
        VerbindungUebernehmen()
        Cursor = Cursors.WaitCursor
        TextBox_Ausgabe.Text = EFR_CFG_Auslesen()
        Cursor = Cursors.Default
    End Sub

    Private Sub btn_Elster_Click(sender As Object, e As EventArgs) Handles btn_Elster.Click
        VerbindungUebernehmen()
        ELSTERMELDUNG()
    End Sub

    ''' <summary>
    ''' Stellt die Angaben für die Meldung des Aufzeichnungssystems an das Finanzamt (ELSTER) zusammen, legt sie als
    ''' Textdatei im Datenordner ab und zeigt sie an. Die TSE-Angaben kommen aus der Statusabfrage des Registers.
    ''' </summary>
    Public Sub ELSTERMELDUNG()
        Cursor = Cursors.WaitCursor
        GetTSE_STATE()
        Cursor = Cursors.Default
        Dim Meldung As String = "Meldung elektronischer Aufzeichnungssysteme (§ 146a Abs. 4 AO)" & vbNewLine & vbNewLine &
            "Steuerpflichtiger:" & vbNewLine & Trim(RTFTexteFuerRechnungen(0)) & vbNewLine & vbNewLine &
            "Art des Aufzeichnungssystems: Computergestütztes Kassensystem" & vbNewLine &
            "Software: " & My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString & vbNewLine &
            "Seriennummer: " & Programmseriennummer.Seriennummer & vbNewLine &
            "Kassen-ID: " & My.Settings.EFSTAD_KassennummerTL & "_" & My.Settings.EFSTAD_KassennummerTT & " (Station " & My.Settings.Stationskennung & ")" & vbNewLine &
            "TSE Seriennummer: " & EFSTA_D_TSESerial & vbNewLine &
            "TSE Zertifikat gültig bis: " & EFSTA_D_EXPIRY & vbNewLine &
            "Erstellt am: " & Now.ToString
        Dim Datei As String = Path.Combine(FlexX_Datenverzeichnis, "ELSTER_Meldung_" & My.Settings.EFSTAD_KassennummerTL & "_" & My.Settings.EFSTAD_KassennummerTT & ".txt")
        File.WriteAllText(Datei, Meldung)
        MessageboxSelf(Meldung & vbNewLine & vbNewLine & "Gespeichert unter: " & Datei, "ELSTER Meldung", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        VerbindungUebernehmen()
        ' Wer die Signatureinheit hier einschaltet, wählt damit das Land; eine schon aktive behält ihr Land.
        If CheckBox_aktiv.Checked And Not My.Settings.EFSTA_active Then My.Settings.EFSTA_Land = 2
        My.Settings.EFSTA_active = CheckBox_aktiv.Checked
        My.Settings.EFSTAD_CompactBon = CheckBox_CompactBon.Checked
        My.Settings.EFSTAD_DruckeQR = CheckBox_DruckeQR.Checked
        My.Settings.EFSTAD_Fiscaltext = CheckBox_Fiscaltext.Checked
        My.Settings.TSEDatenSichern = CheckBox_TSEDatenSichern.Checked
        My.Settings.EFSTA_StatusFensterAnzeigen = CheckBox_Statusfenster.Checked
        My.Settings.Save()
        Close()
    End Sub

    Private Sub btn_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        Close()
    End Sub

End Class
