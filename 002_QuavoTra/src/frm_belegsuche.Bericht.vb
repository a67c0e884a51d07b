' Builds the receipt-search reports and handles the search shortcuts, panels and exports on the
' form. The PDF and print handlers share one sequence: license and demo gates, rejection of the
' single-record search fields, a rebuild of the query with
' KombiniereSQLundCasteDieAbfrageUmsaetze, then ErweiterterBelegDruck fills Report from OldSQL.
' The shared flags BerichtPerEmailVersenden, BelegsucheAbbrechen and GlobalerBerichtsabbruch
' decide afterwards whether Report is written to disk, mailed, printed or dropped. Option Compare
' Text makes the =, <> and InStr string comparisons below case-insensitive.
Option Compare Text

Imports System.IO
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports IDEALSoftware.VpeProfessional

Partial Public Class frm_belegsuche
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the report and then either writes it to PDF\Belegsuche.pdf under the data directory
    ''' and shows it, or, when Button_Mailen_Click has set BerichtPerEmailVersenden, writes a temp
    ''' file and mails it.
    ''' </summary>
    Private Sub btn_PDFBerichtErstellen_Click(sender As Object, e As EventArgs) Handles btn_PDFBerichtErstellen.Click

        ' The license keeps working for up to 30 days after expiry. For example,
        ' AnzahlVerbleibenderTage = -31 blocks the action, and the message shows 31 days because
        ' the value is negated.
        If Programmseriennummer.AnzahlVerbleibenderTage < -30 Then
            MessageboxSelf("Diese Funktion ist nur in einer aktiven Lizenz verfügbar!" & vbCrLf &
                           "Bitte erwerben Sie eine Lizenzverlängerung." & vbCrLf &
                           "Lizenz bereits seit " & (-1 * Programmseriennummer.AnzahlVerbleibenderTage).ToString & " Tagen abgelaufen.",
                           "Lizenz abgelaufen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If DemoModus Then
            MessageboxSelf("Diese Funktion ist in der Demoversion nicht freigeschaltet!", "Demoversion", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        End If

        ' The seven single-record fields are concatenated, so the result is non-empty if any one
        ' of them holds text. One filled field is enough to block the report, because only the
        ' range criteria can be reported.
        If TextBox_Rechnungsnummer.Text & TextBox_belegnummer.Text & TextBox_tischnummer.Text & TextBox_logeintrag.Text & TextBox_SRechnungsnummer.Text & TextBox_SBuchungsnummer.Text & TextBox_STisch.Text <> "" Then
            MessageboxSelf("Nur weinrot gekennzeichnete Suchkriterien können in einem Bericht gedruckt werden. Detailauswertungen können Sie als CSV-Datei exportieren oder in der Ansicht durchblättern.", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A "bis" day-close without a "von" day-close is rejected. "von" alone is accepted.
        If ComboBox_TagabBis.Text <> "" And ComboBox_Tagab.Text = "" Then
            MessageboxSelf("Bei der Auswertung von Tagesabschlüssen muss mindestens das Feld 'von:' ausgefüllt werden.", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Panel_Druckausgabe.Visible = False

        ' DoEvents lets the wait cursor and the hidden panel paint before the long-running query
        ' and report build.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' The custom query is cleared so the rebuild below uses the form criteria instead of an
        ' earlier custom SQL.
        EigeneSQLAbfrage = ""

        TextFelderLeeren()
        ' The query is rebuilt right before OldSQL is handed to ErweiterterBelegDruck, so the
        ' report follows the current criteria.
        KombiniereSQLundCasteDieAbfrageUmsaetze()

        BelegsucheTitel = TextBox_BelegsucheTitel.Text
        ' With an empty title the default is stored in BelegsucheTitel and used for the report.
        If BelegsucheTitel = "" Then
            BelegsucheTitel = "Erweiterte Belegsuche"
        End If

        ' 0 means no operator filter. Bediener is scanned from 1 to MaxBedienerAnzahlEver for a
        ' case-insensitive name match, and the first hit wins. A name with no match leaves 0.
        Dim Bed As Integer = 0
        If ComboBox_bediener.Text <> "" Then
            For i = 1 To MaxBedienerAnzahlEver
                If Bediener(i).Name.ToUpper = ComboBox_bediener.Text.ToUpper Then Bed = i : Exit For
            Next
        End If

        ' The abort flag is reset before the build and checked afterwards to decide whether Report
        ' is written.
        GlobalerBerichtsabbruch = False

        ' The printer panel is locked while the report is built and unlocked again once
        ' ErweiterterBelegDruck returns.
        Panel_Drucker.Enabled = False


        ' The printer argument is empty here because this path produces a document.
        ' btn_drucken_Click passes the selected printer instead.
        ErweiterterBelegDruck(Report, OldSQL, DateTimePicker_von.Value, DateTimePicker_bis.Value, CheckBox_Bondrucker.Checked, BelegsucheTitel,
                              ComboBox_Datenbank.Text, "", Bed, False, CheckBox_NurGutscheine.Checked)

        Panel_Drucker.Enabled = True

        ' BelegsucheAbbrechen is set by Button_BelegsucheAbbrechen_Click. When it is True, no file
        ' is written and nothing is mailed.
        If BelegsucheAbbrechen = True Then Me.Cursor = Cursors.Default : Exit Sub

        If BerichtPerEmailVersenden = False Then
            If GlobalerBerichtsabbruch = False Then
                ' The file name is fixed, so each PDF report overwrites the previous one.
                Report.WriteDoc(Path.Combine(FlexX_Datenverzeichnis, "PDF", "Belegsuche.pdf"))
                ZeigePDF(Path.Combine(FlexX_Datenverzeichnis, "PDF", "Belegsuche.pdf"), Report)
            End If
        Else
            ' Without configured email the handler stops and restores the cursor before any file
            ' is written.
            If My.Settings.EmailAktiv = False Then MessageboxSelf("Email Versand wurde nicht konfiguriert?", "Konfiguration erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Error) : Me.Cursor = Cursors.Default : Exit Sub
            Dim EmpfaengerEmail As String
            EmpfaengerEmail = My.Settings.LetzterEmailEmpfaenger
            ' The prompt is prefilled with the last recipient saved at the end of this branch.
            EmpfaengerEmail = InputboxSelf("Bitte Empfänger Email-Adresse eingeben:", "PDF per Email versenden", EmpfaengerEmail, False)
            ' An empty entry, such as a cancelled prompt, exits silently without an error message.
            If EmpfaengerEmail = "" Then Me.Cursor = Cursors.Default : Exit Sub
            ' This is only a shape check: the text needs an "@" and a "." anywhere. For example,
            ' "a@b" is rejected while "a.b@c" passes.
            If EmpfaengerEmail = "" Or InStr(EmpfaengerEmail, "@") = 0 Or InStr(EmpfaengerEmail, ".") = 0 Then MessageboxSelf("Email-Adresse ungültig!", "Email-Adresse ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Error) : Me.Cursor = Cursors.Default : Exit Sub
            ' The array has slots 0 to 10, and only slot 1 is filled below.
            Dim Anhaenge(10) As String
            ' "/" in the short date is replaced by "-" so the date cannot add path separators to
            ' the file name.
            Dim Dateipfad1 As String = Path.Combine(My.Settings.FlexX_Datenverzeichnis, "Temp", "Belegsuche_Bericht_vom_" & FormatDateTime(Now, DateFormat.ShortDate).Replace("/", "-") & ".pdf")
            Report.WriteDoc(Dateipfad1)
            ' The PDF is attached only if WriteDoc actually produced the file. Otherwise the mail
            ' is sent without an attachment.
            If System.IO.File.Exists(Dateipfad1) Then Anhaenge(1) = Dateipfad1
            NeueEmailSenden(EmpfaengerEmail, "", "", "TorleVia FlexX PRO - Belegsuche-Bericht vom " & FormatDateTime(Now, DateFormat.LongDate) & " " & My.Settings.EmailBetreffZusatz,
                            "TorleVia FlexX PRO - Belegsuche-Bericht vom " & FormatDateTime(Now, DateFormat.LongDate) & vbCrLf & My.Settings.EmailTextZusatz, Anhaenge)
            ' The recipient is stored only after sending, so a cancelled or invalid entry never
            ' replaces the saved one.
            My.Settings.LetzterEmailEmpfaenger = EmpfaengerEmail
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The "add printer ..." entry opens the printer dialog, refills the list and clears the
    ''' selection. Any other choice is stored in the TagAbDrucker setting.
    ''' </summary>
    Private Sub ComboBox_drucker_SelectedIndexChanged(sender As Object, e As EventArgs)
        If ComboBox_drucker.Text = "add printer ..." Then
            frm_drucker.ShowDialog() : BefuelleComboMitDruckern(ComboBox_drucker)
            ComboBox_drucker.Text = ""
        Else
            My.Settings.TagAbDrucker = ComboBox_drucker.Text
        End If
    End Sub

    ''' <summary>
    ''' Prints the report directly to the printer in ComboBox_drucker. It uses the same gates and
    ''' build steps as the PDF handler, plus a printer-existence check.
    ''' </summary>
    Private Sub btn_drucken_Click(sender As Object, e As EventArgs) Handles btn_drucken.Click

        If Programmseriennummer.AnzahlVerbleibenderTage < -30 Then
            MessageboxSelf("Diese Funktion ist nur in einer aktiven Lizenz verfügbar!" & vbCrLf &
                           "Bitte erwerben Sie eine Lizenzverlängerung." & vbCrLf &
                           "Lizenz bereits seit " & (-1 * Programmseriennummer.AnzahlVerbleibenderTage).ToString & " Tagen abgelaufen.",
                           "Lizenz abgelaufen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If DemoModus Then
            MessageboxSelf("Diese Funktion ist in der Demoversion nicht freigeschaltet!", "Demoversion", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        End If

        ' The printer is checked first, before any query or report work starts.
        If PrinterExists(ComboBox_drucker.Text) = False Then
            MessageboxSelf("Der gewählte Drucker '" & ComboBox_drucker.Text & "' existiert nicht. Bitte wählen Sie zuerst einen Drucker aus der Liste, welcher auf Ihrem Computer installiert ist!", "Drucker '" & ComboBox_drucker.Text & "' nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If TextBox_Rechnungsnummer.Text & TextBox_belegnummer.Text & TextBox_tischnummer.Text & TextBox_logeintrag.Text & TextBox_SRechnungsnummer.Text & TextBox_SBuchungsnummer.Text & TextBox_STisch.Text <> "" Then
            MessageboxSelf("Nur weinrot gekennzeichnete Suchkriterien können in einem Bericht gedruckt werden. Detailauswertungen können Sie als CSV-Datei exportieren oder in der Ansicht durchblättern.", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If ComboBox_TagabBis.Text <> "" And ComboBox_Tagab.Text = "" Then
            MessageboxSelf("Bei der Auswertung von Tagesabschlüssen muss mindestens das Feld 'von:' ausgefüllt werden.", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Panel_Druckausgabe.Visible = False

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        EigeneSQLAbfrage = ""

        TextFelderLeeren()
        KombiniereSQLundCasteDieAbfrageUmsaetze()

        ' The row count is read after the rebuild, so it reflects the criteria that were just
        ' applied.
        AnzahlDatensaetzeErweiterteBelegsuche = DataGridView_Umsaetze.Rows.Count
        MsgBox(AnzahlDatensaetzeErweiterteBelegsuche.ToString)
        BelegsucheTitel = TextBox_BelegsucheTitel.Text
        ' Unlike the PDF path, an empty title ends the handler here before any report is built, so
        ' printing needs a title.
        If BelegsucheTitel = "" Then
            BelegsucheTitel = "Umsatzauswertung"
            Me.Cursor = Cursors.Default : Exit Sub
        End If

        Dim Bed As Integer = 0

        If ComboBox_bediener.Text <> "" Then
            For i = 1 To MaxBedienerAnzahlEver
                If Bediener(i).Name.ToUpper = ComboBox_bediener.Text.ToUpper Then Bed = i : Exit For
            Next
        End If

        GlobalerBerichtsabbruch = False

        Panel_Drucker.Enabled = False

        ' The selected printer name is passed here, whereas the PDF path passes an empty string.
        ErweiterterBelegDruck(Report, OldSQL, DateTimePicker_von.Value, DateTimePicker_bis.Value, CheckBox_Bondrucker.Checked, BelegsucheTitel, ComboBox_Datenbank.Text, ComboBox_drucker.Text, Bed, False, CheckBox_NurGutscheine.Checked)

        ' On cancel, the printer panel is re-enabled before exiting so the form stays usable.
        If BelegsucheAbbrechen = True Then Me.Cursor = Cursors.Default : Panel_Drucker.Enabled = True : Exit Sub
        Panel_Drucker.Enabled = True
        If GlobalerBerichtsabbruch <> True Then
            ' Device is assigned before DevPhysPageHeight is read, so the height check applies to
            ' the chosen printer.
            Report.Device = ComboBox_drucker.Text
            ' For a receipt printer whose physical page height is below 100, the user is warned
            ' about truncation, but printing still goes ahead.
            If CheckBox_Bondrucker.Checked = True And Report.DevPhysPageHeight < 100 Then MessageboxSelf("Bitte stellen Sie das Papierformat Ihres Bondruckers auf die längste Länge (meist 3276mm), damit der vollständige Report gedruckt werden kann!" & vbCrLf & vbCrLf & "Möglicherweise wird dieser Report nicht vollständig gedruckt!", "Papierformat falsch", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Report.PrintDoc(False)
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Enter (key code 13) re-runs the search, and Escape clears the operator filter.
    ''' </summary>
    Private Sub ComboBox_bediener_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_bediener.KeyUp
        If e.KeyCode = 13 Then KombiniereSQLundCasteDieAbfrageUmsaetze()
        If e.KeyCode = Keys.Escape Then ComboBox_bediener.Text = ""
    End Sub

    ''' <summary>
    ''' Each quick-search icon clears the range and record criteria, copies its own S-box into the
    ''' matching criterion field, drops custom SQL and searches again. The S-box itself stays
    ''' filled, which is why the report handlers then refuse to run.
    ''' </summary>
    Private Sub PictureBox_SucheNachRechnungsnummer_Click(sender As Object, e As EventArgs) Handles PictureBox_SucheNachRechnungsnummer.Click
        ComboBox_Tagab.Text = "" : ComboBox_TagabBis.Text = "" : TextBox_Rechnungsnummer.Text = "" : TextBox_belegnummer.Text = "" : TextBox_tischnummer.Text = "" : ComboBox_bediener.Text = "" : TextBox_logeintrag.Text = ""
        TextBox_Rechnungsnummer.Text = TextBox_SRechnungsnummer.Text
        EigeneSQLAbfrage = ""
        KombiniereSQLundCasteDieAbfrageUmsaetze()
    End Sub

    Private Sub PictureBox_SucheNachBuchungsNr_Click(sender As Object, e As EventArgs) Handles PictureBox_SucheNachBuchungsNr.Click
        ComboBox_Tagab.Text = "" : ComboBox_TagabBis.Text = "" : TextBox_Rechnungsnummer.Text = "" : TextBox_belegnummer.Text = "" : TextBox_tischnummer.Text = "" : ComboBox_bediener.Text = "" : TextBox_logeintrag.Text = ""
        TextBox_belegnummer.Text = TextBox_SBuchungsnummer.Text
        EigeneSQLAbfrage = ""
        KombiniereSQLundCasteDieAbfrageUmsaetze()
    End Sub

    Private Sub PictureBox_SucheNachTischNummer_Click(sender As Object, e As EventArgs) Handles PictureBox_SucheNachTischNummer.Click
        ComboBox_Tagab.Text = "" : ComboBox_TagabBis.Text = "" : TextBox_Rechnungsnummer.Text = "" : TextBox_belegnummer.Text = "" : TextBox_tischnummer.Text = "" : ComboBox_bediener.Text = "" : TextBox_logeintrag.Text = ""
        TextBox_tischnummer.Text = TextBox_STisch.Text
        EigeneSQLAbfrage = ""
        KombiniereSQLundCasteDieAbfrageUmsaetze()
    End Sub

    ''' <summary>
    ''' After the criteria panel is hidden, the resize handler re-lays out the form.
    ''' </summary>
    Private Sub Button_SortierungClose_Click(sender As Object, e As EventArgs) Handles Button_SortierungClose.Click
        Panel_Zeitraum.Visible = False
        frm_belegsuche_Resize(sender, e)
    End Sub

    ''' <summary>
    ''' The save dialog defaults to the desktop, and cancelling exits. After the export, the CSV is
    ''' opened with its associated program.
    ''' </summary>
    Private Sub AngezeigteDatenAlsCSVDateiExportierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AngezeigteDatenAlsCSVDateiExportierenToolStripMenuItem.Click
        If Programmseriennummer.AnzahlVerbleibenderTage < -30 Then
            MessageboxSelf("Diese Funktion ist nur in einer aktiven Lizenz verfügbar!" & vbCrLf &
                           "Bitte erwerben Sie eine Lizenzverlängerung." & vbCrLf &
                           "Lizenz bereits seit " & (-1 * Programmseriennummer.AnzahlVerbleibenderTage).ToString & " Tagen abgelaufen.",
                           "Lizenz abgelaufen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If DemoModus Then
            MessageboxSelf("Diese Funktion ist in der Demoversion nicht freigeschaltet!", "Demoversion", MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        End If

        Dim dlgResult1 As DialogResult
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
        SaveFileDialog1.FileName = "ErweiterteBelegsuche.csv"
        dlgResult1 = SaveFileDialog1.ShowDialog()
        If dlgResult1 = DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            ' The form is disabled during the export to block input, then re-enabled once the file
            ' has been opened.
            Me.Enabled = False
            ExportDataGridContentToCSVFile(DataGridView_Umsaetze, SaveFileDialog1.FileName)
            System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        Else
            Exit Sub
        End If

    End Sub

    Private Sub AktuelleTabellenansicht11DruckenteilweiseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktuelleTabellenansicht11DruckenteilweiseToolStripMenuItem.Click

        If Programmseriennummer.AnzahlVerbleibenderTage < -30 Then
            MessageboxSelf("Diese Funktion ist nur in einer aktiven Lizenz verfügbar!" & vbCrLf &
                           "Bitte erwerben Sie eine Lizenzverlängerung." & vbCrLf &
                           "Lizenz bereits seit " & (-1 * Programmseriennummer.AnzahlVerbleibenderTage).ToString & " Tagen abgelaufen.",
                           "Lizenz abgelaufen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' With no printer selected, the handler returns without a message.
        If ComboBox_drucker.Text = "" Then Exit Sub
        Dim print As DataGridPrintKlasse = New DataGridPrintKlasse(DataGridView_Umsaetze, ComboBox_drucker.Text)
        print.Print()
    End Sub

    Private Sub OnScreenTastaturStartenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnScreenTastaturStartenToolStripMenuItem.Click
        ZeigeOnScreenTastatur()
    End Sub

    ''' <summary>
    ''' Shows the database selector, whose text both report handlers pass to ErweiterterBelegDruck.
    ''' </summary>
    Private Sub ArchivoptionAktivierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivoptionAktivierenToolStripMenuItem.Click
        Label_Archiv.Visible = True
        ComboBox_Datenbank.Visible = True
    End Sub

    Private Sub Button_SucheEinblenden_Click(sender As Object, e As EventArgs) Handles Button_SucheEinblenden.Click
        ' Toggles the criteria panel, then re-lays out the form.
        If Panel_Zeitraum.Visible = False Then Panel_Zeitraum.Visible = True Else Panel_Zeitraum.Visible = False
        frm_belegsuche_Resize(sender, e)
    End Sub

    Private Sub EigeneSQLAbfrageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EigeneSQLAbfrageToolStripMenuItem.Click
        TextFelderLeeren()
        EigeneSQLAbfrage = InputboxSelf("Eigene SQL Abfrage erstellen. Den Auswertungszeitraum VORHER eingrenzen/definieren:", "Eigene SQL-Abfrage", "SELECT * FROM " & Tabelle & " WHERE Tisch = 0", False)
        ' An empty entry or the unchanged template counts as cancel, and EigeneSQLAbfrage is
        ' reset.
        If EigeneSQLAbfrage = "" Or EigeneSQLAbfrage = "SELECT * FROM " & Tabelle & " WHERE Tisch = 0" Then EigeneSQLAbfrage = "" : Exit Sub
        ' The check is a plain substring test on the upper-cased text, so a match anywhere is
        ' refused. For example, LIKE '%Offset %' contains "SET " and is rejected.
        If InStr(EigeneSQLAbfrage.ToUpper, "INSERT") <> 0 Or InStr(EigeneSQLAbfrage.ToUpper, "DELETE") <> 0 Or InStr(EigeneSQLAbfrage.ToUpper, "UPDATE") <> 0 Or InStr(EigeneSQLAbfrage.ToUpper, "SET ") <> 0 Or InStr(EigeneSQLAbfrage.ToUpper, "DROP ") <> 0 Or InStr(EigeneSQLAbfrage.ToUpper, "ALTER ") <> 0 Then
            MessageboxSelf("Manipulative Abfragen sind in dieser Datenbank nicht erlaubt. Verwenden Sie nur lesende Abfragen!", "Nicht erlaubt", MessageBoxButtons.OK, MessageBoxIcon.Error)
            EigeneSQLAbfrage = "" : Exit Sub
        End If

        ComboBox_Tagab.Text = ""
        ' The first table name found decides the table, with "Rechnungen" tested before
        ' "Umsaetze". If neither appears, Tabelle stays unchanged. The bold font marks the active
        ' table button.
        If InStr(EigeneSQLAbfrage, "Rechnungen") <> 0 Then
            btn_TabelleArtikelumsaetze.Font = New Font("Microsoft YaHei UI", 9.75, FontStyle.Regular)
            btn_TabelleRechnungen.Font = New Font("Microsoft YaHei UI", 9.75, FontStyle.Bold)
            Tabelle = "Rechnungen"
        ElseIf InStr(EigeneSQLAbfrage, "Umsaetze") <> 0 Then
            btn_TabelleArtikelumsaetze.Font = New Font("Microsoft YaHei UI", 9.75, FontStyle.Bold)
            btn_TabelleRechnungen.Font = New Font("Microsoft YaHei UI", 9.75, FontStyle.Regular)
            Tabelle = "Umsaetze"
        End If

        ' SQLAbfrage is cleared, but EigeneSQLAbfrage is kept, so the rebuild runs the custom
        ' query.
        SQLAbfrage = ""
        KombiniereSQLundCasteDieAbfrageUmsaetze()

    End Sub

    Private Sub DatenexportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatenexportToolStripMenuItem.Click
        frm_Finanzexport.ShowDialog()
    End Sub

    Private Sub MonthCalendar1_DateChanged(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateChanged

    End Sub

    Private Sub RadioButton_jahr_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_jahr.CheckedChanged

    End Sub

    ''' <summary>
    ''' Checking vouchers-only clears the operator and switches to the article-sales table through
    ''' that button's handler. Unchecking changes nothing.
    ''' </summary>
    Private Sub CheckBox_NurGutscheine_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_NurGutscheine.CheckedChanged
        If CheckBox_NurGutscheine.Checked = True Then
            ComboBox_bediener.Text = ""
            btn_TabelleArtikelumsaetze_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' This is shared by both date pickers. If "von" is later than "bis", the two values are
    ''' swapped so the range is always ascending. The day-close selection is cleared because the
    ''' manual range replaces it.
    ''' </summary>
    Private Sub DateTimePicker_DateVon_LostFocus(sender As Object, e As EventArgs) Handles DateTimePicker_DateVon.LostFocus, DateTimePicker_DateBis.LostFocus
        ComboBox_Tagab.Text = "" : ComboBox_TagabBis.Text = ""
        If DateTimePicker_DateVon.Value > DateTimePicker_DateBis.Value Then
            Dim tag As Date = DateTimePicker_DateVon.Value
            DateTimePicker_DateVon.Value = DateTimePicker_DateBis.Value
            DateTimePicker_DateBis.Value = tag
        End If
        ' The corrected range is mirrored into Starttag/Endtag and the calendar selection.
        Starttag = DateTimePicker_DateVon.Value : Endtag = DateTimePicker_DateBis.Value
        MonthCalendar1.SelectionStart = DateTimePicker_DateVon.Value : MonthCalendar1.SelectionEnd = DateTimePicker_DateBis.Value
    End Sub

    Private Sub MonthCalendar1_LostFocus(sender As Object, e As EventArgs) Handles MonthCalendar1.LostFocus
        ComboBox_Tagab.Text = "" : ComboBox_TagabBis.Text = ""
    End Sub

    Private Sub TextBox_SRechnungsnummer_TextChanged(sender As Object, e As EventArgs) Handles TextBox_SRechnungsnummer.TextChanged

    End Sub

    ''' <summary>
    ''' Leaving the operator box clears the day-close range and runs the search again with the new
    ''' operator.
    ''' </summary>
    Private Sub ComboBox_bediener_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_bediener.LostFocus
        ComboBox_Tagab.Text = ""
        ComboBox_TagabBis.Text = ""
        KombiniereSQLundCasteDieAbfrageUmsaetze()
    End Sub

    ''' <summary>
    ''' Clears both queries and the "bis" day-close, then runs the search again.
    ''' </summary>
    Private Sub btn_TagabLeerenbis_Click(sender As Object, e As EventArgs) Handles btn_TagabLeerenbis.Click
        SQLAbfrage = ""
        EigeneSQLAbfrage = ""
        TextFelderLeeren()
        ComboBox_TagabBis.Text = ""
        KombiniereSQLundCasteDieAbfrageUmsaetze()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Panel_Druckausgabe.Visible = False
    End Sub

    ''' <summary>
    ''' Proposes a report title and opens the output panel, where PDF, print or mail is chosen.
    ''' </summary>
    Private Sub Button_Berichterstellen_Click(sender As Object, e As EventArgs) Handles Button_Berichterstellen.Click
        BelegsucheTitel = DateTimePicker_DateVon.Value.ToShortDateString & " - " & DateTimePicker_DateBis.Value.ToShortDateString
        If ComboBox_Tagab.Text <> "" Then
            ' Stelle is the position of "|" minus 2, which is the length of the number before "
            ' |". For example, "123 | x" gives InStr 5 and Stelle 3, so Left returns "123".
            ' Without a "|", InStr 0 clamps to 0, Left returns "", IsNumeric fails and the title
            ' stays unchanged.
            Dim Stelle As Integer = Math.Max(InStr(ComboBox_Tagab.Text, "|") - 2, 0)
            If IsNumeric(Microsoft.VisualBasic.Left(ComboBox_Tagab.Text, Stelle)) = False Then
            Else
                BelegsucheTitel = "Tagab-Nr.: " & Microsoft.VisualBasic.Left(ComboBox_Tagab.Text, Stelle)
            End If
        End If

        ' The "bis" number is appended to whatever title exists, either the day-close title or the
        ' date range.
        If ComboBox_TagabBis.Text <> "" Then
            Dim Stelle As Integer = Math.Max(InStr(ComboBox_TagabBis.Text, "|") - 2, 0)
            If IsNumeric(Microsoft.VisualBasic.Left(ComboBox_TagabBis.Text, Stelle)) = False Then
            Else
                BelegsucheTitel = BelegsucheTitel & " - " & Microsoft.VisualBasic.Left(ComboBox_TagabBis.Text, Stelle)
            End If
        End If

        ' The operator name is always appended last.
        If ComboBox_bediener.Text <> "" Then BelegsucheTitel = BelegsucheTitel & " " & ComboBox_bediener.Text

        TextBox_BelegsucheTitel.Text = BelegsucheTitel
        Panel_Druckausgabe.Visible = True
    End Sub

    Private Sub Button_CloseDetails_Click(sender As Object, e As EventArgs) Handles Button_CloseDetails.Click
        Panel_Druckausgabe.Visible = False
    End Sub

    ''' <summary>
    ''' The flag routes the PDF handler into its mail branch and is reset afterwards, so a direct
    ''' PDF click shows the file instead.
    ''' </summary>
    Private Sub Button_Mailen_Click(sender As Object, e As EventArgs) Handles Button_Mailen.Click
        BerichtPerEmailVersenden = True
        btn_PDFBerichtErstellen_Click(sender, e)
        BerichtPerEmailVersenden = False
    End Sub

    Private Sub CheckBox_Artikeldetails_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Artikeldetails.CheckedChanged

    End Sub

    Private Sub CheckBox_RennerPenner_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_RennerPenner.CheckedChanged

    End Sub

    ''' <summary>
    ''' The setting is saved in Click rather than CheckedChanged, so only user clicks persist it.
    ''' </summary>
    Private Sub CheckBox_RennerPenner_Click(sender As Object, e As EventArgs) Handles CheckBox_RennerPenner.Click
        My.Settings.RennerPenner = CheckBox_RennerPenner.Checked
    End Sub

    ''' <summary>
    ''' This only sets the flag. The PDF and print handlers check it after ErweiterterBelegDruck
    ''' returns.
    ''' </summary>
    Private Sub Button_BelegsucheAbbrechen_Click(sender As Object, e As EventArgs) Handles Button_BelegsucheAbbrechen.Click
        BelegsucheAbbrechen = True
    End Sub
End Class
