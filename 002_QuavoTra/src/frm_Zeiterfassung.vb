' Lists the login and logout records of one month from the Zeiterfassung table of a Jet database
' file, optionally filtered by operator, and totals the worked time. A selected record can be
' corrected with a mandatory reason, the whole table can be exported to CSV, and a monthly report
' can be printed through the VPE report control. ZeigeZeiterfassungsZeiten is the hub: Load, the
' month and operator controls and the edit button all call it to refill the list view. Its hidden
' columns are later read by position in the selection handler and the report. Option Compare Text
' makes the string comparisons here case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports System.Security.Permissions
Imports IDEALSoftware.VpeProfessional


Public Class frm_Zeiterfassung

    ''' <summary>
    ''' Position of the selected row in the list view, not a database key; it is used only to read
    ''' that row's sub-items.
    ''' </summary>
    Dim AktuelleZeitID As Integer
    ''' <summary>
    ''' ID of the selected record, taken from the hidden first column; the UPDATE in
    ''' btn_aendern_Click targets this row, so it must be set by a selection first.
    ''' </summary>
    Dim DatenbankID As Integer
    ''' <summary>
    ''' Set while Load initialises the controls so their change events skip reloading; Load reloads
    ''' once itself at the end.
    ''' </summary>
    Dim InFormLaden As Boolean = False
    ''' <summary>
    ''' One report control for the form's lifetime; each print closes any open document before
    ''' building a new one.
    ''' </summary>
    Dim VPEReport As New VpeControl
    ''' <summary>
    ''' Running total of closed entries' minutes, reset and refilled by both the list load and the
    ''' report.
    ''' </summary>
    Dim GesamtMinuten As Integer = 0
    Dim Zeitspanne As Long
    Dim Stunden As Integer = 0
    ''' <summary>
    ''' Stunden and RestMinuten are shared scratch values for splitting minutes into hours and
    ''' remaining minutes.
    ''' </summary>
    Dim RestMinuten As Integer = 0


    ''' <summary>
    ''' Persists the auto-login checkbox before closing, so the setting survives a restart.
    ''' </summary>
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        My.Settings.AutomatischZeiterfassunganmeldung = CheckBox_AutoAnmelden.Checked
        My.Settings.Save()
        Me.Close()

    End Sub

    Private Sub frm_Zeiterfassung_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked

        ' Cancelling the event keeps the title-bar help button from switching the cursor into help
        ' mode; the custom help is shown instead.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_Zeiterfassung_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Setting the picker values and combo text below raises change events; the flag keeps
        ' those from each querying the database.
        InFormLaden = True
        BefuelleComboMitBediener(Me.ComboBox_bediener)

        ' An empty operator text means "all operators" both in the query and on the printed
        ' report.
        Me.ComboBox_bediener.Text = ""

        Me.DateTimePicker_bis.Value = Now

        Me.DateTimePicker_von.Value = Now
        Me.CheckBox_AutoAnmelden.Checked = My.Settings.AutomatischZeiterfassunganmeldung
        Me.DateTimePicker_MonatJahr.Value = Now
        InFormLaden = False
        ZeigeZeiterfassungsZeiten()
    End Sub
    ''' <summary>
    ''' Rebuilds the list for the month in DateTimePicker_MonatJahr and the operator in
    ''' ComboBox_bediener, and updates the total label. Columns of width 0 (ID, Nr, An, Minuten)
    ''' hold data for the other methods, so column order must not change without updating every
    ''' index used elsewhere.
    ''' </summary>
    Sub ZeigeZeiterfassungsZeiten()
        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor appear before the blocking database read.
        Application.DoEvents()
        With listview_Zeiterfassung
            .Clear()
            .Columns.Add("ID", 0, HorizontalAlignment.Center)
            .Columns.Add("angemeldet", 140, HorizontalAlignment.Center)
            .Columns.Add("abgemeldet", 140, HorizontalAlignment.Center)
            .Columns.Add("Bediener", 130, HorizontalAlignment.Left)
            .Columns.Add("Nr", 0, HorizontalAlignment.Left)
            .Columns.Add("geändert am", 120, HorizontalAlignment.Left)
            .Columns.Add("Änderungsgrund", 125, HorizontalAlignment.Left)
            .Columns.Add("Zeit", 70, HorizontalAlignment.Center)
            .Columns.Add("An", 0, HorizontalAlignment.Center)
            .Columns.Add("Minuten", 0, HorizontalAlignment.Center)
        End With
        ' Only the items need clearing here, because .Clear() above already removed columns and
        ' items.
        Me.listview_Zeiterfassung.Items.Clear()

        Dim cnDB As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Zeiterfassung.bfp; Jet OLEDB:Database Password=;")

        Dim DBCommand As New OleDb.OleDbCommand
        DBCommand.Connection = cnDB

        Dim __readerDB As OleDb.OleDbDataReader

        ' The query window runs from the last second of the previous month to midnight of the
        ' first day of the next month. For month 05 of year Y, for example, it spans the last day
        ' of 04 at 23:59:59 to Y-06-01 00:00:00.
        Dim YearCurrent As String = Me.DateTimePicker_MonatJahr.Value.Year.ToString
        Dim mCuryyyy As String = Me.DateTimePicker_MonatJahr.Value.Month.ToString("00")

        Dim yyyy As String = YearCurrent
        Dim yyyyplus1 As String = YearCurrent
        Dim mMinus1yyyy As String = Me.DateTimePicker_MonatJahr.Value.AddMonths(-1).Month.ToString("00")
        Dim mplus1yyyy As String = Me.DateTimePicker_MonatJahr.Value.AddMonths(1).Month.ToString("00")
        ' December: the upper bound moves into January of the following year.
        If CInt(mCuryyyy) = 12 Then
            mMinus1yyyy = "11"
            mplus1yyyy = "01"
            yyyyplus1 = CStr(CInt(YearCurrent) + 1)
        End If
        ' January: the previous month is December of the prior year, so the lower bound's year
        ' drops by one. mCuryyyy is not used after this point.
        If CInt(mCuryyyy) = 1 Then
            yyyy = CStr(CInt(YearCurrent) - 1)
            mplus1yyyy = "02"
            mCuryyyy = "12"
        End If
        ' Day count of the previous month gives the last-day part of the lower bound, e.g. 30 for
        ' month 04 or 28/29 for 02.
        Dim Tage As Integer = Date.DaysInMonth(CInt(yyyy), CInt(mMinus1yyyy))
        Dim command As String
        If Me.ComboBox_bediener.Text = "" Then
            ' Dates are Jet literals in #yyyy-MM-dd hh:mm:ss# form; at most 1500 rows are
            ' returned.
            command = "SELECT TOP 1500 * FROM Zeiterfassung WHERE DatumAngemeldet BETWEEN #" & yyyy & "-" & mMinus1yyyy & "-" & Tage.ToString("00") & " 23:59:59# AND #" & yyyyplus1 & "-" & mplus1yyyy & "-01 00:00:00#;"
        Else
            command = "SELECT TOP 1500 * FROM Zeiterfassung WHERE DatumAngemeldet BETWEEN #" & yyyy & "-" & mMinus1yyyy & "-" & Tage.ToString("00") & " 23:59:59# AND #" & yyyyplus1 & "-" & mplus1yyyy & "-01 00:00:00# and BedienerName=?;"
            ' OleDb binds "?" placeholders by position, so the parameter name is only a label;
            ' this single parameter fills the one placeholder.
            DBCommand.Parameters.AddWithValue("@BedienerName", Me.ComboBox_bediener.Text)
        End If

        DBCommand.CommandText = command

        cnDB.Open()
        __readerDB = DBCommand.ExecuteReader

        GesamtMinuten = 0
        Dim ListviewelementZeiterfassung As ListViewItem
        While __readerDB.Read = True
            ' The first column gets the record ID; sub-items follow in the column order defined
            ' above.
            ListviewelementZeiterfassung = listview_Zeiterfassung.Items.Add(__readerDB("id").ToString)
            ' Required so the red colour applied per sub-item below is shown instead of the item's
            ' style.
            ListviewelementZeiterfassung.UseItemStyleForSubItems = False

            ListviewelementZeiterfassung.SubItems.Add(__readerDB("DatumAngemeldet").ToString)
            ListviewelementZeiterfassung.SubItems.Add(__readerDB("DatumAbgemeldet").ToString)

            ListviewelementZeiterfassung.SubItems.Add(__readerDB("BedienerName").ToString)
            ListviewelementZeiterfassung.SubItems.Add(__readerDB("BedienerNummer").ToString)
            ListviewelementZeiterfassung.SubItems.Add(__readerDB("ManuellGeaendertam").ToString)
            ListviewelementZeiterfassung.SubItems.Add(__readerDB("Aenderungsgrund").ToString)

            ' Angemeldet "0" means the entry is closed and has a logout time, so a duration can be
            ' computed.
            If __readerDB("Angemeldet").ToString = "0" Then

                ' Whole minutes between login and logout. For example, 08:00 to 16:45 gives 525,
                ' shown as "8h 45m" (525 \ 60 = 8, 525 - 480 = 45).
                Zeitspanne = DateDiff(DateInterval.Minute, CType(__readerDB("DatumAngemeldet"), Date), CType(__readerDB("DatumAbgemeldet"), Date), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

                GesamtMinuten += Zeitspanne
                Stunden = CInt(Zeitspanne \ 60)
                RestMinuten = CInt(Zeitspanne - (Stunden * 60))
                ListviewelementZeiterfassung.SubItems.Add(Stunden.ToString("0") & "h " & RestMinuten.ToString("0") & "m")

            Else
                ' Open entries count as 0 minutes, so the hidden Minuten column sums cleanly in
                ' the report.
                Zeitspanne = 0
                ListviewelementZeiterfassung.SubItems.Add("")

            End If
            ListviewelementZeiterfassung.SubItems.Add(__readerDB("Angemeldet").ToString)
            ListviewelementZeiterfassung.SubItems.Add(Zeitspanne.ToString)
            ' Entries still logged in are drawn entirely in red.
            If __readerDB("Angemeldet").ToString <> "0" Then
                For index As Integer = 0 To ListviewelementZeiterfassung.SubItems.Count - 1

                    ListviewelementZeiterfassung.SubItems(index).ForeColor = Color.Red
                Next
            End If
        End While
        __readerDB.Close()
        cnDB.Close()
        ' The total is split the same way. For example, 1000 minutes gives 16h 40m.
        Stunden = GesamtMinuten \ 60
        RestMinuten = CInt(GesamtMinuten - (Stunden * 60))
        Me.lbl_Zeitspanne.Text = "Zeitspanne gesamt: " & Stunden.ToString & "h " & RestMinuten.ToString & "m"
        ' After a reload no row is selected, so editing stays disabled until the selection handler
        ' enables it.
        Me.btn_aendern.Enabled = False
        Me.Cursor = Cursors.Default
    End Sub
    Sub listview_Zeiterfassung_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listview_Zeiterfassung.SelectedIndexChanged
        ' Wenn etwas auf der Liste ausgewählt ist:
        If listview_Zeiterfassung.SelectedItems.Count > 0 Then
            ' Welcher wird ausgewählt?
            AktuelleZeitID = listview_Zeiterfassung.SelectedItems(0).Index
            ' Sub-item 0 is the hidden ID column; its text is the record key for a later UPDATE.
            DatenbankID = CInt(listview_Zeiterfassung.Items.Item(AktuelleZeitID).SubItems(0).Text.ToString)
            Me.lbl_id.Text = "Änderungsgrund zu ID " & DatenbankID.ToString & ":"

            ' Login time is expected to parse. The logout text is empty for open entries, so
            ' TryParse falls back to the current time.
            Me.DateTimePicker_von.Value = Date.Parse(Me.listview_Zeiterfassung.Items.Item(AktuelleZeitID).SubItems(1).Text)
            Dim Abmeldezeitpunkt As DateTime
            If Date.TryParse(Me.listview_Zeiterfassung.Items.Item(AktuelleZeitID).SubItems(2).Text, Abmeldezeitpunkt) = True Then
                Me.DateTimePicker_bis.Value = Date.Parse(Me.listview_Zeiterfassung.Items.Item(AktuelleZeitID).SubItems(2).Text)
            Else
                Me.DateTimePicker_bis.Value = Now
            End If
            Me.TextBox_Aenderungsgrund.Text = Me.listview_Zeiterfassung.Items.Item(AktuelleZeitID).SubItems(6).Text
            ' Sub-item 4 is the hidden operator number column.
            Me.TextBox_Bediener.Text = Me.listview_Zeiterfassung.Items.Item(AktuelleZeitID).SubItems(4).Text

            ' Sub-item 8 holds the Angemeldet value, used directly as the combo's item index, so
            ' it must be 0 or 1 within the combo's items.
            Me.ComboBox_angemeldet.SelectedIndex = CInt(Me.listview_Zeiterfassung.Items.Item(AktuelleZeitID).SubItems(8).Text)
            Me.btn_aendern.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Rewrites the selected record with the picker times, closes it (Angemeldet=0), marks it as
    ''' manually changed and stores the reason, the change time and the current operator. It then
    ''' reloads the list.
    ''' </summary>
    Sub btn_aendern_Click(sender As Object, e As EventArgs) Handles btn_aendern.Click
        Dim result As DialogResult
        ' A reason is mandatory; it is stored with the change and shown on the printed report.
        If Me.TextBox_Aenderungsgrund.Text = "" Then
            MessageboxSelf("Die Angabe des Änderungsgrundes ist zwingend erforderlicht!", "Grund erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        result = MessageboxSelf("Möchten Sie diese Änderung wirklich vornehmen? Sie können diesen Eintrag nicht mehr rückgängig machen!", "Zeiteintrag verändern", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If result = DialogResult.No Then
            Exit Sub
        End If

        Dim cnDB As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Zeiterfassung.bfp; Jet OLEDB:Database Password=;")

        Dim DBCommand As OleDb.OleDbCommand
        Dim command As String
        Dim result1 As Integer

        ' The five "?" placeholders are bound by position, so the AddWithValue calls below must
        ' stay in this exact order. The ID is an Integer and is appended directly.
        command = "UPDATE Zeiterfassung SET Angemeldet=0, ManuellGeaendert=True, DatumAbgemeldet=? ,DatumAngemeldet=? ,ManuellGeaendertam=?, Aenderungsgrund=?, ManuellGeaendertvon=? WHERE ID=" & DatenbankID.ToString & ";"

        DBCommand = New OleDb.OleDbCommand(command, cnDB)
        ' Date and time values are passed as strings formatted by the current culture.
        DBCommand.Parameters.AddWithValue("@DatumAbgemeldet", Me.DateTimePicker_bis.Value.ToString)
        DBCommand.Parameters.AddWithValue("@DatumAngemeldet", Me.DateTimePicker_von.Value.ToString)
        DBCommand.Parameters.AddWithValue("@ManuellGeaendertam", Now.ToString)
        DBCommand.Parameters.AddWithValue("@Aenderungsgrund", Me.TextBox_Aenderungsgrund.Text)
        DBCommand.Parameters.AddWithValue("@ManuellGeaendertvon", Bediener(BedienerIndex).Name)
        DBCommand.Connection.Open()
        ' The statement is an UPDATE, so the scalar result carries no data that the code uses
        ' afterwards.
        result1 = CInt(DBCommand.ExecuteScalar)
        DBCommand.Connection.Close()
        DBCommand.Dispose()
        ' Reloading shows the edited row and disables the edit button again.
        ZeigeZeiterfassungsZeiten()
    End Sub

    Private Sub btn_export_Click(sender As Object, e As EventArgs) Handles btn_export.Click
        Me.FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        Me.FolderBrowserDialog1.ShowNewFolderButton = True
        If Me.FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Creates a folder named after the machine and the current day inside the chosen
            ' folder. Exporting again on the same day reuses the folder.
            Dim pfad As String = Path.Combine(Me.FolderBrowserDialog1.SelectedPath, "FlexX_Zeiterfassung_" & My.Computer.Name & "_" & Now.ToString("dd.MM.yyyy"))
            Directory.CreateDirectory(pfad)
            Me.Cursor = Cursors.WaitCursor
            ' The form is disabled during the export so no other action starts meanwhile.
            Me.Enabled = False
            ' Exports the whole table regardless of the month or operator filter.
            ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, "Zeiterfassung.bfp"), "SELECT * FROM Zeiterfassung", Path.Combine(pfad, "Zeiterfassung.csv"), "", "Zeiterfassung")
            ' Opens the export folder in the Windows shell.
            Process.Start(pfad)
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Reloads when the month changes, except during Load.
    ''' </summary>
    Private Sub DateTimePicker_MonatJahr_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker_MonatJahr.ValueChanged
        If InFormLaden = True Then Exit Sub
        ZeigeZeiterfassungsZeiten()
    End Sub

    Private Sub ComboBox_bediener_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_bediener.SelectedIndexChanged
        If InFormLaden = True Then Exit Sub
        ZeigeZeiterfassungsZeiten()
    End Sub
    ''' <summary>
    ''' Builds the monthly report from the rows currently in the list view, writes it to a temporary
    ''' PDF and displays it. Positions are in centimetres. Hcm serves as the left x-coordinate and
    ''' PageMaxCm as the right edge, while currentRow is the y-position and advances by nHeight, the
    ''' height of the last written box.
    ''' </summary>
    Sub ZeitauswertungDrucken()
        Dim currentRow As Double
        Dim Hcm As Double     'Seitenkopfhöhe
        Dim PageMaxCm As Double     'größter 

        Hcm = 2
        PageMaxCm = 19.5
        currentRow = 1.5


        ' Closes a document left from a previous print so OpenDoc starts fresh.
        If VPEReport.IsOpen Then VPEReport.CloseDoc()

        VPEReport.ExternalWindow = False
        VPEReport.Left = 1 'cm
        VPEReport.Top = 1 'cm
        VPEReport.Rulers = False
        VPEReport.ToolBar = True
        VPEReport.tbClose = False
        VPEReport.tbGrid = False
        VPEReport.tbOpen = False
        VPEReport.tbPrintSetup = True
        VPEReport.tbPrint = False
        VPEReport.tbScale = True
        VPEReport.tbSave = True
        VPEReport.tbHelp = False
        VPEReport.tbNavigate = False
        VPEReport.tbAbout = False
        VPEReport.StatusBar = True
        VPEReport.PageScroller = True
        VPEReport.GridVisible = False
        VPEReport.BorderStyle = System.Windows.Forms.BorderStyle.None
        VPEReport.Text = "Zeiterfassung.pdf"
        ' nur einmal pro Sec report öffnen
        If VPEReport.IsOpen = True Then
            'debugdaten
            ErrorLog(" VPE Dokument noch offen Tagab (Doppelklick)", False)
            MsgBox("Debug-Info: zu schnell hintereinander, vpe dokument noch offen")

            Exit Sub
        End If
        VPEReport.OpenDoc()

        VPEReport.SaveFileName = "Zeiterfassung.pdf"
        VPEReport.DevCopies = 1

        currentRow = 1.5
        VPEReport.PageFormat = PageFormat.A4
        VPEReport.StatusText = "A4"

        VPEReport.PrintOptions = CType(20, PrintOptions)
        VPEReport.PerformAutoScale()
        VPEReport.SetPrintOffset(0, 0)

        VPEReport.PenSize = 0

        'LOGO
        Dim picPath As String = Path.Combine(FlexX_Datenverzeichnis, "xXlogo.jpg")
        If File.Exists(picPath) = False Then
            ' The logo is written from the embedded resource on first use, so later prints read it
            ' from disk.
            File.WriteAllBytes(picPath, My.Resources.xXlogo)
        End If
        If File.Exists(picPath) = True Then VPEReport.Picture(17, currentRow, 19, VpeControl.VFREE, picPath)


        VPEReport.SetFont("Arial", 16)
        VPEReport.TextBold = True
        VPEReport.TextItalic = False
        VPEReport.TextAlignment = TextAlignment.Left


        If Me.ComboBox_bediener.Text = "" Then
            VPEReport.WriteBox(Hcm, currentRow, 19, VpeControl.VFREE, "Zeiterfassung Auswertung" & vbCrLf & "für alle Mitarbeiter")
        Else
            VPEReport.WriteBox(Hcm, currentRow, 19, VpeControl.VFREE, "Zeiterfassung Auswertung" & vbCrLf & "für " & Me.ComboBox_bediener.Text)
        End If

        ' nHeight is the height of the two-line title just written, so the next block starts below
        ' it.
        currentRow += VPEReport.nHeight + 0.4

        VPEReport.SetFont("Arial", 12)
        VPEReport.TextBold = False
        VPEReport.TextItalic = False
        currentRow += 0.4

        'TEXTBLOCK
        currentRow += 0.1
        VPEReport.Line(Hcm, currentRow, PageMaxCm, currentRow)
        currentRow += 0.1


        VPEReport.WriteBox(Hcm, currentRow, 19, VpeControl.VFREE, RTFTexteFuerRechnungen(0))
        currentRow += VPEReport.nHeight
        currentRow += 0.5


        VPEReport.SetFont("Arial", 10)
        VPEReport.TextBold = False
        VPEReport.WriteBox(Hcm, currentRow, 19, VpeControl.VFREE, "Für Mitarbeiter:")
        If Me.ComboBox_bediener.Text = "" Then
            VPEReport.WriteBox(Hcm + 5, currentRow, 19, VpeControl.VFREE, "alle")
        Else
            VPEReport.WriteBox(Hcm + 5, currentRow, 19, VpeControl.VFREE, Me.ComboBox_bediener.Text)
        End If
        currentRow += VPEReport.nHeight + 0.1
        VPEReport.WriteBox(Hcm, currentRow, 19, VpeControl.VFREE, "Zeitraum:")
        VPEReport.WriteBox(Hcm + 5, currentRow, 19, VpeControl.VFREE, Me.DateTimePicker_MonatJahr.Value.ToString("MMMM yyyy"))
        currentRow += VPEReport.nHeight + 0.1

        VPEReport.WriteBox(Hcm, currentRow, 19, VpeControl.VFREE, "Druckdatum:")
        VPEReport.WriteBox(Hcm + 5, currentRow, 19, VpeControl.VFREE, Now.ToString)
        currentRow += VPEReport.nHeight + 0.5

        VPEReport.SetFont("Arial", 8)
        ' Rows whose change date is filled are marked with "*" followed by their reason.
        VPEReport.WriteBox(Hcm, currentRow, 19, VpeControl.VFREE, "[[Mit * gekennzeichnete Zeiten wurden nachträglich geändert.]")
        currentRow += (VPEReport.nHeight) + 0.5

        VPEReport.SetFont("Arial", 10)
        VPEReport.TextAlignment = TextAlignment.Left
        VPEReport.WriteBox(Hcm, currentRow, 19, VpeControl.VFREE, "Anmeldung")
        VPEReport.WriteBox(Hcm + 4, currentRow, 19, VpeControl.VFREE, "Abmeldung")

        VPEReport.WriteBox(Hcm + 8, currentRow, PageMaxCm, VpeControl.VFREE, "*")
        VPEReport.TextAlignment = TextAlignment.Right
        ' Right-aligned boxes span from Hcm to PageMaxCm, so they line up with the right edge.
        VPEReport.WriteBox(Hcm, currentRow, PageMaxCm, VpeControl.VFREE, "Arbeitszeit")
        currentRow += (VPEReport.nHeight) + 0.2
        currentRow += 0.1
        VPEReport.Line(Hcm, currentRow, PageMaxCm, currentRow)
        currentRow += 0.1
        GesamtMinuten = 0
        ' Iterates the list in display order; the report therefore always reflects the last loaded
        ' month and filter.
        For XX As Integer = 0 To Me.listview_Zeiterfassung.Items.Count - 1

            ' Rows without a logout (still logged in) are not printed. Their minutes are still
            ' added below, but they are 0.
            If listview_Zeiterfassung.Items.Item(XX).SubItems(2).Text <> "" Then
                VPEReport.TextAlignment = TextAlignment.Left
                VPEReport.WriteBox(Hcm, currentRow, 19, VpeControl.VFREE, listview_Zeiterfassung.Items.Item(XX).SubItems(1).Text)
                VPEReport.WriteBox(Hcm + 4, currentRow, 19, VpeControl.VFREE, listview_Zeiterfassung.Items.Item(XX).SubItems(2).Text)
                VPEReport.TextAlignment = TextAlignment.Right
                ' Sub-item 7 is the formatted "Xh Ym" duration.
                VPEReport.WriteBox(Hcm, currentRow, PageMaxCm, VpeControl.VFREE, listview_Zeiterfassung.Items.Item(XX).SubItems(7).Text)


                ' Sub-item 5 is the change date; if it is set, the reason from sub-item 6 is
                ' printed with a "*" prefix.
                If listview_Zeiterfassung.Items.Item(XX).SubItems(5).Text <> "" Then

                    VPEReport.TextAlignment = TextAlignment.Left
                    VPEReport.WriteBox(Hcm + 8, currentRow, PageMaxCm - 2, VpeControl.VFREE, "* " & listview_Zeiterfassung.Items.Item(XX).SubItems(6).Text)
                End If
                currentRow += VPEReport.nHeight + 0.2
            End If
            ' Sub-item 9 is the hidden minute count, so the report total matches the list's total
            ' label.
            GesamtMinuten += CInt(listview_Zeiterfassung.Items.Item(XX).SubItems(9).Text)
            ' Past 24 cm a continuation note is printed, the page breaks, and the y-position
            ' restarts at the top.
            If currentRow > 24 Then
                VPEReport.WriteBox(Hcm, currentRow + 0.4, 19, VpeControl.VFREE, "Fortsetzung nächste Seite >>>>")
                currentRow = 1.5
                VPEReport.PageBreak()
            End If

        Next
        currentRow += (VPEReport.nHeight) + 0.2
        currentRow += 0.1
        VPEReport.Line(Hcm, currentRow, PageMaxCm, currentRow)
        currentRow += 0.1
        currentRow += (VPEReport.nHeight) + 0.2

        ' Total minutes are split into hours and remaining minutes, e.g. 2500 gives 41 Stunden 40
        ' Minuten.
        Stunden = GesamtMinuten \ 60
        RestMinuten = CInt(GesamtMinuten - (Stunden * 60))
        VPEReport.TextAlignment = TextAlignment.Right
        VPEReport.WriteBox(Hcm, currentRow, PageMaxCm, VpeControl.VFREE, Stunden.ToString & " Stunden " & RestMinuten.ToString & " Minuten")
        VPEReport.TextAlignment = TextAlignment.Left
        VPEReport.WriteBox(Hcm + 8, currentRow, PageMaxCm, VpeControl.VFREE, "Arbeitszeit gesamt:")

        ' The footer is placed at a fixed 27 cm on the last page only.
        currentRow = 27
        VPEReport.TextBold = False
        VPEReport.SetFont("Arial", 8)
        VPEReport.TextAlignment = TextAlignment.Center
        VPEReport.WriteBox(Hcm, currentRow, PageMaxCm, VpeControl.VFREE, "TorleVia FlexX PRO ©" & Now.Year.ToString & " torlevia.at Software OG")
        ' Dokument schreiben
        VPEReport.WriteDoc(Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"))

        ZeigePDF(Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"), VPEReport)
    End Sub

    Private Sub btn_RechnungDrucken_Click(sender As Object, e As EventArgs) Handles btn_RechnungDrucken.Click
        ZeitauswertungDrucken()
    End Sub

    ''' <summary>
    ''' Moving the month raises ValueChanged, which already reloads; the explicit call reloads once
    ''' more. Double clicks are handled as well.
    ''' </summary>
    Private Sub PictureBox_ArtNrMinus_Click(sender As Object, e As EventArgs) Handles PictureBox_ArtNrMinus.Click, PictureBox_ArtNrMinus.DoubleClick
        Me.DateTimePicker_MonatJahr.Value = Me.DateTimePicker_MonatJahr.Value.AddMonths(-1)
        ZeigeZeiterfassungsZeiten()
    End Sub

    Private Sub PictureBox_ArtNrPlus_Click(sender As Object, e As EventArgs) Handles PictureBox_ArtNrPlus.Click, PictureBox_ArtNrPlus.DoubleClick
        Me.DateTimePicker_MonatJahr.Value = Me.DateTimePicker_MonatJahr.Value.AddMonths(1)
        ZeigeZeiterfassungsZeiten()
    End Sub

    Private Sub btn_reset_Click(sender As Object, e As EventArgs) Handles btn_reset.Click
        ' Returns to the current month and reloads.
        Me.DateTimePicker_MonatJahr.Value = Now()
        ZeigeZeiterfassungsZeiten()
    End Sub
End Class
