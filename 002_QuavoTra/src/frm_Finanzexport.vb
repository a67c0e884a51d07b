Option Compare Text

Imports System.IO

''' <summary>
''' Datenexport (GDPdU, §131 BAO): wählt Tabellen, Umsatzdatenbank und Zielordner (Einstellungen Export_*, ExportPfad,
''' ExportModus) und schreibt die CSV-Dateien über ExportiereAusgewaehlteDatenCSVXML (mdl_CSVExport.vb) in einen neuen
''' Unterordner. ExportModus 2 wiederholt den Export bei jedem Programmende (mdl_Hauptmodul.vb).
''' </summary>
Public Class frm_Finanzexport

    ''' <summary>
    ''' Fills the export form's controls from saved settings and writes them back on export and on
    ''' close. An export checks the target folder, saves the settings, creates a time-stamped
    ''' subfolder, runs the export call with a progress form shown, and then writes a log entry. The
    ''' subfolder path is kept in LetzterExportOrdner so it stays readable after the export.
    ''' </summary>
    Public LetzterExportOrdner As String = ""

    Private Sub frm_Finanzexport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BefuelleComboMitUmsatzDatenbanken(ComboBox_Datenbank, False)
        ' The combo's Text, not its selected item, is what the export receives, so a typed name is
        ' passed on as it stands.
        ComboBox_Datenbank.Text = "Umsaetze.bfp"
        ' Appending "" turns a Nothing setting into an empty string.
        TextBox_Zielordner.Text = My.Settings.ExportPfad & ""
        CheckBox_Rechnungen.Checked = My.Settings.Export_Rechnungen
        CheckBox_Artikelumsaetze.Checked = My.Settings.Export_Artikelumsaetze
        CheckBox_Tagab.Checked = My.Settings.Export_Tagab
        CheckBox_Protokoll.Checked = My.Settings.Export_Protokoll
        CheckBox_Artikelstamm.Checked = My.Settings.Export_Artikelstamm
        CheckBox_Kundendatenbank.Checked = My.Settings.Export_Kundendatenbank
        CheckBox_Zeiterfassung.Checked = My.Settings.Export_Zeiterfassung
        CheckBox_Kassenbuch.Checked = My.Settings.Export_Kassenbuch
        CheckBox_Lagerzugaenge.Checked = My.Settings.Export_Lagerzugaenge
        CheckBox_Efsta.Checked = My.Settings.Export_Efsta
        CheckBox_XML.Checked = My.Settings.AutomatischerXMLExport
        ' Only mode 2 checks the box. Saving writes back 2 or 0, so any other stored mode becomes
        ' 0 after the next save.
        CheckBox_Periodisch.Checked = (My.Settings.ExportModus = 2)
        Label_Status.Text = ""
    End Sub

    Sub SpeichereExportEinstellungen()
        My.Settings.ExportPfad = TextBox_Zielordner.Text
        My.Settings.Export_Rechnungen = CheckBox_Rechnungen.Checked
        My.Settings.Export_Artikelumsaetze = CheckBox_Artikelumsaetze.Checked
        My.Settings.Export_Tagab = CheckBox_Tagab.Checked
        My.Settings.Export_Protokoll = CheckBox_Protokoll.Checked
        My.Settings.Export_Artikelstamm = CheckBox_Artikelstamm.Checked
        My.Settings.Export_Kundendatenbank = CheckBox_Kundendatenbank.Checked
        My.Settings.Export_Zeiterfassung = CheckBox_Zeiterfassung.Checked
        My.Settings.Export_Kassenbuch = CheckBox_Kassenbuch.Checked
        My.Settings.Export_Lagerzugaenge = CheckBox_Lagerzugaenge.Checked
        My.Settings.Export_Efsta = CheckBox_Efsta.Checked
        My.Settings.AutomatischerXMLExport = CheckBox_XML.Checked
        My.Settings.ExportModus = If(CheckBox_Periodisch.Checked, 2, 0)
        My.Settings.Save()
    End Sub

    Private Sub btn_Ordner_Click(sender As Object, e As EventArgs) Handles btn_Ordner.Click
        FolderBrowserDialog1.SelectedPath = TextBox_Zielordner.Text
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then TextBox_Zielordner.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub btn_export_Click(sender As Object, e As EventArgs) Handles btn_export.Click
        If TextBox_Zielordner.Text = "" OrElse Not Directory.Exists(TextBox_Zielordner.Text) Then
            MessageboxSelf("Bitte wählen Sie einen vorhandenen Zielordner!", "Zielordner fehlt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Saving first keeps the stored choices in line with the boxes shown while the export
        ' runs.
        SpeichereExportEinstellungen()
        Me.Cursor = Cursors.WaitCursor
        ' The stamp has one-second resolution, so two exports in the same second share one folder.
        ' CreateDirectory does not fail on a folder that already exists.
        LetzterExportOrdner = Path.Combine(TextBox_Zielordner.Text, "Finanzexport_" & Now.ToString("yyyy-MM-dd_HH-mm-ss"))
        Directory.CreateDirectory(LetzterExportOrdner)
        Label_Status.Text = "Export nach " & LetzterExportOrdner & " ..."
        ' There is no Try block. If the export throws, the lines below are skipped, so the
        ' progress form stays shown and the cursor stays busy.
        FRM_DateiExportFortschritt.Show()
        ExportiereAusgewaehlteDatenCSVXML(LetzterExportOrdner, "", ComboBox_Datenbank.Text, "Protokoll.bfp")
        FRM_DateiExportFortschritt.Hide()
        SchreibeAenderungsProtokollEintrag(1, 0, BedienerIndex, 0, "Datenexport " & LetzterExportOrdner, "", 0)
        Label_Status.Text = "Export abgeschlossen: " & LetzterExportOrdner
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        ' Closing also saves the choices, even when nothing was exported.
        SpeichereExportEinstellungen()
        Me.Close()
    End Sub

End Class
