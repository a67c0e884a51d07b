' Shows revenue charts for the invoice table of a Jet database chosen in ComboBox_Datenbank. The
' year and month views compare the period around the date in DateTimePicker1 with the same period
' one year earlier, and a third view shows a top-10 article statistic for a single day. The year
' and month handlers each open one OleDb connection and run one SUM query per month or per day on
' SummeBar and SummeUnbar. They fill two arrays, then rebuild Chart_Umsatz from scratch with a
' black previous-year series and an orange-red selected-year series. The arrow picture boxes shift
' the picker and re-run the matching view, and the picker's ValueChanged handler rewrites the
' button captions that later become legend titles.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting

Public Class frm_GrafischeAuswertung

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a 12-month comparison of the picker's year against the year before. The progress
    ''' counter climbs by 4 per query and reaches 96 after 24 queries before being set to 100 at the
    ''' end.
    ''' </summary>
    Private Sub btn_Jahresuebersicht_Click(sender As Object, e As EventArgs) Handles btn_Jahresuebersicht.Click
        ' All three result views are hidden first, so a stale chart or article panel is not shown
        ' while new figures load.
        Panel_Artikelstatistik.Visible = False
        Chart_Umsatz.Visible = False
        Label_NochNichtsGebucht.Visible = False

        ' DoEvents runs before the form is disabled, so the wait cursor and the hidden controls
        ' are painted before the blocking queries start.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Me.Enabled = False

        Dim intZaehler As Integer = 0

        Panel_Progressbar.Visible = True
        Call BODrawProgress(Panel_Progressbar, intZaehler, Nothing, Nothing, 0, 0, "")

        ' Index 0 of both arrays is never used; months 1 to 12 map directly to their index, and
        ' unfilled entries keep the Double default of 0.
        Dim Umsatz(12) As Double
        Dim Umsatz_letzteJahr(12) As Double
        Dim aktuellerMonat As Integer
        Dim intJahr_aktuell, intJahr_lastYear As Integer
        Dim dblGesamtUmsatz_aktuell As Double = 0
        Dim dblGesamtUmsatz_lastYear As Double = 0

        'Monat und Jahr der Auswahl aus Datepicker
        intJahr_aktuell = CInt(DateTimePicker1.Value.ToString("yyyy"))
        ' Only the year of the picker matters here, e.g. any date in 2024 compares 2024 with 2023.
        intJahr_lastYear = intJahr_aktuell - 1

        ' The file path is the combo text appended to FlexX_Datenverzeichnis, so the combo must
        ' hold a file name relative to that folder.
        Dim ConLiefern As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & ComboBox_Datenbank.Text & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim CMDLiefern As New OleDbCommand
        Dim RSLiefern As OleDbDataReader = Nothing
        Dim strSQL_Lieferung As String = ""
        Dim CountDays As Integer = 0

        ' Try/Finally closes the reader and the connection and re-enables the form even when a
        ' query throws; the exception then propagates and the chart code below is not reached.
        Try
        ConLiefern.Open()

        For aktuellerMonat = 1 To 12

            intZaehler += 4
            Call BODrawProgress(Panel_Progressbar, intZaehler, Nothing, Nothing, 0, 0, "")

            'Zählen der Tage im Ausgewählten Monat
            CountDays = System.DateTime.DaysInMonth(intJahr_aktuell, aktuellerMonat)

            ' The range runs from the first day at 00:00:00 to the last day at 23:59:59, written
            ' as Jet # date literals in yyyy-MM-dd form. For example, February 2024 gives
            ' #2024-02-01 00:00:00# to #2024-02-29 23:59:59#, because DaysInMonth accounts for
            ' leap years.
            strSQL_Lieferung = "SELECT SUM(SummeUnbar) as SummeUnbarX, SUM(SummeBar) as SummeBarX FROM Rechnungen WHERE Datum BETWEEN #" & intJahr_aktuell.ToString & "-" & aktuellerMonat.ToString("00") & "-" & "01" & " 00:00:00# AND #" & intJahr_aktuell.ToString & "-" & aktuellerMonat.ToString("00") & "-" & CountDays.ToString("00") & " 23:59:59#"
            CMDLiefern.Connection = ConLiefern
            CMDLiefern.CommandText = strSQL_Lieferung
            ' One command object is reused for all queries, and each reader is closed before the
            ' next ExecuteReader on the same connection.
            RSLiefern = CMDLiefern.ExecuteReader
            Dim summeUmsatz As Double = 0

            ' An aggregate query without GROUP BY returns one row, so this loop runs once. When no
            ' invoices fall in the range, both SUMs are NULL and the month stays 0.
            While RSLiefern.Read

                ' The cash sum is assigned first and the non-cash sum added to it, so a month with
                ' only one kind of payment still gets its full total.
                Umsatz(aktuellerMonat) = 0
                If Not IsDBNull(RSLiefern("SummeBarX")) Then
                    Umsatz(aktuellerMonat) = CDbl(RSLiefern("SummeBarX"))
                End If

                If Not IsDBNull(RSLiefern("SummeUnbarX")) Then
                    Umsatz(aktuellerMonat) += CDbl(RSLiefern("SummeUnbarX"))
                End If

            End While
            RSLiefern.Close()

            ' The year total is accumulated from unrounded monthly values, so the legend total can
            ' differ slightly from the sum of the rounded bar labels.
            dblGesamtUmsatz_aktuell += Umsatz(aktuellerMonat)

        Next

        ' Same loop for the previous year. The separate DaysInMonth call matters because February
        ' can have 29 days in one year and 28 in the other.
        For aktuellerMonat = 1 To 12

            intZaehler += 4
            Call BODrawProgress(Panel_Progressbar, intZaehler, Nothing, Nothing, 0, 0, "")

            'Zählen der Tage im Ausgewählten Monat
            CountDays = System.DateTime.DaysInMonth(intJahr_lastYear, aktuellerMonat)

            strSQL_Lieferung = "SELECT SUM(SummeUnbar) as SummeUnbarX, SUM(SummeBar) as SummeBarX FROM Rechnungen WHERE Datum BETWEEN #" & intJahr_lastYear.ToString & "-" & aktuellerMonat.ToString("00") & "-" & "01" & " 00:00:00# AND #" & intJahr_lastYear.ToString & "-" & aktuellerMonat.ToString("00") & "-" & CountDays.ToString("00") & " 23:59:59#"
            CMDLiefern.Connection = ConLiefern
            CMDLiefern.CommandText = strSQL_Lieferung
            RSLiefern = CMDLiefern.ExecuteReader
            Dim summeUmsatz As Double = 0

            While RSLiefern.Read

                Umsatz_letzteJahr(aktuellerMonat) = 0
                If Not IsDBNull(RSLiefern("SummeBarX")) Then
                    Umsatz_letzteJahr(aktuellerMonat) = CDbl(RSLiefern("SummeBarX"))
                End If

                If Not IsDBNull(RSLiefern("SummeUnbarX")) Then
                    Umsatz_letzteJahr(aktuellerMonat) += CDbl(RSLiefern("SummeUnbarX"))
                End If

            End While
            RSLiefern.Close()

            dblGesamtUmsatz_lastYear += Umsatz_letzteJahr(aktuellerMonat)

        Next
        Finally
            ' Closes the last reader if an exception left it open; on the normal path it was
            ' already closed inside the loop.
            If RSLiefern IsNot Nothing Then RSLiefern.Close()
            ConLiefern.Close()
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try

        'anzeigen im Chart
        With Chart_Umsatz
            ' Areas and series are cleared and recreated on every run, so switching between views
            ' leaves no old points behind.
            .ChartAreas.Clear()
            .Series.Clear()

            Dim CA As ChartArea = New ChartArea
            .ChartAreas.Add(CA)

            ' create series
            Dim s1 As Series = New Series
            Dim s2 As Series = New Series

            ' add series
            .Series.Add(s1)
            ' After clearing, the chart gives the unnamed series the names Series1 and Series2,
            ' and the new area the name ChartArea1, in the order they are added. The lookups by
            ' name below depend on that: Series1 is the previous year and Series2 the selected
            ' year.
            .Series.Add(s2)

            ' The legend title reuses the button caption written in DateTimePicker1_ValueChanged,
            ' so it names both compared years.
            Chart_Umsatz.Legends(0).Title = btn_Jahresuebersicht.Text
            Chart_Umsatz.Legends(0).Font = New Font("Microsoft YaHei UI", 9.75, FontStyle.Regular)

            .Series("Series1").LabelForeColor = Color.Black
            .Series("Series1").Color = Color.Black
            .Series("Series1").BorderColor = Color.WhiteSmoke
            ' The legend text is the year, the currency abbreviation from settings and the total
            ' rounded to whole units. For example, 12345.6 appears as 12346 with the culture's
            ' group separator.
            .Series("Series1").LegendText = intJahr_lastYear.ToString & ":  " & My.Settings.Waehrungskuerzel & " " & FormatNumber(dblGesamtUmsatz_lastYear, 0) & " "
            .Series("Series1").IsValueShownAsLabel = True
            ' Smart labels are off, so each value label stays at its bar instead of being moved to
            ' avoid overlaps.
            .Series("Series1").SmartLabelStyle.Enabled = False
            .Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Column

            .Series("Series2").LabelForeColor = Color.OrangeRed
            .Series("Series2").Color = Color.OrangeRed
            .Series("Series2").BorderColor = Color.WhiteSmoke
            .Series("Series2").LegendText = intJahr_aktuell.ToString & ":  " & My.Settings.Waehrungskuerzel & " " & FormatNumber(dblGesamtUmsatz_aktuell, 0) & " "
            .Series("Series2").IsValueShownAsLabel = True
            .Series("Series2").SmartLabelStyle.Enabled = False
            .Series("Series2").ChartType = DataVisualization.Charting.SeriesChartType.Column

            .ChartAreas("ChartArea1").AxisX.MajorGrid.LineColor = Color.WhiteSmoke
            .ChartAreas("ChartArea1").AxisY.MajorGrid.LineColor = Color.WhiteSmoke
            ' An interval of 1 puts a label on every category, so all twelve month names appear.
            .ChartAreas("ChartArea1").AxisX.Interval = 1

            Dim monat As Integer = 0
            For monat = 1 To 12
                ' X values are short month names from MonthName and follow the current culture. Y
                ' values are rounded to whole units for display only.
                .Series("Series1").Points.AddXY(MonthName(monat, True), Math.Round(Umsatz_letzteJahr(monat), 0))
                .Series("Series2").Points.AddXY(MonthName(monat, True), Math.Round(Umsatz(monat), 0))
            Next

            .Visible = True
        End With

        ' Progress is forced to 100 once the chart is built, covering the last 4 steps after 96.
        intZaehler = 100
        Call BODrawProgress(Panel_Progressbar, intZaehler, Nothing, Nothing, 0, 0, "")

        Me.Cursor = Cursors.Default
        Label_NochNichtsGebucht.Visible = True
        Me.Enabled = True
    End Sub

    Private Sub frm_GrafischeAuswertung_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    Private Sub frm_GrafischeAuswertung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Chart_Umsatz.Visible = False
    End Sub

    Private Sub frm_GrafischeAuswertung_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops WinForms from entering its help-cursor mode; help is shown through
        ' ZeigeHilfe with the form's Name instead.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the database list, locks the combo when only one entry is offered, sets the picker to
    ''' now and opens on today's article statistics.
    ''' </summary>
    Private Sub frm_GrafischeAuswertung_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call BefuelleComboMitUmsatzDatenbanken(ComboBox_Datenbank, False)
        If ComboBox_Datenbank.Items.Count = 1 Then
            ComboBox_Datenbank.Enabled = False
        Else
            ComboBox_Datenbank.Enabled = True
        End If
        ' When this changes the value, ValueChanged runs and writes the button captions before any
        ' chart uses them.
        DateTimePicker1.Value = Now
        Call Button_Artikelstatistik_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Keeps the three button captions in step with the picker. Year and month captions show the
    ''' previous and the selected year, e.g. 10 November 2021 gives "Jahresübersicht 2020 - 2021"
    ''' and "Monatsübersicht November 2020 - 2021".
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        'Umrechnen von November 2021 auf November 2020
        Dim intJahrAktuell As Integer = CInt(DateTimePicker1.Value.ToString("yyyy"))      'Jahr extrahieren
        Dim intJahrLetzes As Integer = intJahrAktuell - 1                           'Jahr Letztes finden

        btn_Jahresuebersicht.Text = "Jahresübersicht " & intJahrLetzes.ToString & " - " & intJahrAktuell.ToString

        btn_Monatsuebersicht.Text = "Monatsübersicht " & DateTimePicker1.Value.ToString("MMMM") & " " & intJahrLetzes.ToString & " - " & intJahrAktuell.ToString

        Button_Artikelstatistik.Text = "Artikelstatistik " & DateTimePicker1.Value.ToString("dd. MMMM yyyy")
    End Sub
    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        ' Saving is skipped while Chart_Umsatz is hidden.
        If Chart_Umsatz.Visible = False Then
            Exit Sub
        End If

        With Chart_Umsatz
            SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            SaveFileDialog1.FileName = "GrafischeAuswertung.png"
            SaveFileDialog1.Filter = "Grafikdateien (*.jpg)|*.jpg|Bitmap (*.bmp)|*.bmp|GIF (*.gif)|*.gif|PNG (*.png)|*.png"

            Dim xer As DialogResult = SaveFileDialog1.ShowDialog

            Select Case xer
                Case System.Windows.Forms.DialogResult.OK
                    ' The format is chosen from the end of the file name, and the last matching
                    ' test wins. PNG stays the fallback for names without any of the four endings.
                    ' For example, "Auswertung.JPG" saves as JPEG because case is ignored.
                    Dim format As ChartImageFormat = ChartImageFormat.Png
                    If SaveFileDialog1.FileName.EndsWith("png", StringComparison.CurrentCultureIgnoreCase) Then format = ChartImageFormat.Png
                    If SaveFileDialog1.FileName.EndsWith("gif", StringComparison.CurrentCultureIgnoreCase) Then format = ChartImageFormat.Gif
                    If SaveFileDialog1.FileName.EndsWith("jpg", StringComparison.CurrentCultureIgnoreCase) Then format = ChartImageFormat.Jpeg
                    If SaveFileDialog1.FileName.EndsWith("bmp", StringComparison.CurrentCultureIgnoreCase) Then format = ChartImageFormat.Bmp
                    .SaveImage(SaveFileDialog1.FileName, format)
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Builds a day-by-day comparison of the picker's month in the selected year against the same
    ''' month one year earlier, with one query per day.
    ''' </summary>
    Private Sub btn_Monatsuebersicht_Click(sender As Object, e As EventArgs) Handles btn_Monatsuebersicht.Click
        Label_NochNichtsGebucht.Visible = False
        Panel_Artikelstatistik.Visible = False
        Chart_Umsatz.Visible = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Me.Enabled = False
        Dim intZaehler As Integer = 0

        Panel_Progressbar.Visible = True
        Call BODrawProgress(Panel_Progressbar, intZaehler, Nothing, Nothing, 0, 0, "")

        ' Indexes 1 to 31 hold the day values; days that the month lacks stay 0.
        Dim Umsatz(31) As Double
        Dim Umsatz_letzteJahr(31) As Double
        Dim aktuellerTag As Integer
        Dim monat As Integer = DateTimePicker1.Value.Month                          'Monat extrahieren
        Dim intJahr_aktuell, intJahr_lastYear As Integer
        Dim dblGesamtUmsatz_aktuell As Double = 0
        Dim dblGesamtUmsatz_lastYear As Double = 0

        'Monat und Jahr der Auswahl aus Datepicker
        intJahr_aktuell = CInt(DateTimePicker1.Value.ToString("yyyy"))
        intJahr_lastYear = intJahr_aktuell - 1

        Dim ConLiefern As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & ComboBox_Datenbank.Text & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim CMDLiefern As New OleDbCommand
        Dim RSLiefern As OleDbDataReader = Nothing
        Dim strSQL_Lieferung As String = ""
        Dim CountDays As Integer = 0

        'Zählen der Tage im Ausgewählten Monat
        CountDays = System.DateTime.DaysInMonth(intJahr_aktuell, monat)

        ' The counter adds 2 per day for the selected year and 1 per day for the previous year. A
        ' 31-day month reaches 62 + 31 = 93, and a 28-day month reaches 56 + 28 = 84, before the
        ' counter is set to 100.
        Try
        ConLiefern.Open()
        For aktuellerTag = 1 To CountDays

            intZaehler += 2
            Call BODrawProgress(Panel_Progressbar, intZaehler, Nothing, Nothing, 0, 0, "")

            ' Each query covers one whole day from 00:00:00 to 23:59:59 as Jet # literals, e.g.
            ' #2024-03-05 00:00:00# to #2024-03-05 23:59:59#.
            strSQL_Lieferung = "SELECT SUM(SummeUnbar) as SummeUnbarX, SUM(SummeBar) as SummeBarX FROM Rechnungen WHERE Datum BETWEEN #" & intJahr_aktuell.ToString & "-" & monat.ToString("00") & "-" & aktuellerTag.ToString("00") & " 00:00:00# AND #" & intJahr_aktuell.ToString & "-" & monat.ToString("00") & "-" & aktuellerTag.ToString("00") & " 23:59:59#"
            CMDLiefern.Connection = ConLiefern
            CMDLiefern.CommandText = strSQL_Lieferung
            RSLiefern = CMDLiefern.ExecuteReader
            Dim summeUmsatz As Double = 0

            ' There is one aggregate row per day. NULL sums for a day without invoices leave that
            ' day at 0.
            While RSLiefern.Read

                Umsatz(aktuellerTag) = 0
                If Not IsDBNull(RSLiefern("SummeBarX")) Then
                    Umsatz(aktuellerTag) = CDbl(RSLiefern("SummeBarX"))
                End If

                If Not IsDBNull(RSLiefern("SummeUnbarX")) Then
                    Umsatz(aktuellerTag) += CDbl(RSLiefern("SummeUnbarX"))
                End If

            End While
            RSLiefern.Close()
            dblGesamtUmsatz_aktuell += Umsatz(aktuellerTag)

        Next

        ' The day count is recomputed for the previous year. February 2024 queries 29 days but
        ' February 2023 only 28, which leaves day 29 of the previous year at 0.
        CountDays = System.DateTime.DaysInMonth(intJahr_lastYear, monat)
        For aktuellerTag = 1 To CountDays

            intZaehler += 1
            Call BODrawProgress(Panel_Progressbar, intZaehler, Nothing, Nothing, 0, 0, "")

            strSQL_Lieferung = "SELECT SUM(SummeUnbar) as SummeUnbarX, SUM(SummeBar) as SummeBarX FROM Rechnungen WHERE Datum BETWEEN #" & intJahr_lastYear.ToString & "-" & monat.ToString("00") & "-" & aktuellerTag.ToString("00") & " 00:00:00# AND #" & intJahr_lastYear.ToString & "-" & monat.ToString("00") & "-" & aktuellerTag.ToString("00") & " 23:59:59#"
            CMDLiefern.Connection = ConLiefern
            CMDLiefern.CommandText = strSQL_Lieferung
            RSLiefern = CMDLiefern.ExecuteReader
            Dim summeUmsatz As Double = 0

            While RSLiefern.Read

                Umsatz_letzteJahr(aktuellerTag) = 0
                If Not IsDBNull(RSLiefern("SummeBarX")) Then

                    Umsatz_letzteJahr(aktuellerTag) = CDbl(RSLiefern("SummeBarX"))
                End If

                If Not IsDBNull(RSLiefern("SummeUnbarX")) Then
                    Umsatz_letzteJahr(aktuellerTag) += CDbl(RSLiefern("SummeUnbarX"))
                End If

            End While
            RSLiefern.Close()
            dblGesamtUmsatz_lastYear += Umsatz_letzteJahr(aktuellerTag)
        Next
        Finally
            ' Runs on success and on failure; a thrown exception still propagates after the form
            ' is re-enabled, so no chart is drawn.
            If RSLiefern IsNot Nothing Then RSLiefern.Close()
            ConLiefern.Close()
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try

        'anzeigen im Chart
        With Chart_Umsatz
            ' The chart is rebuilt exactly as in the year view, with Series1 for the previous year
            ' and Series2 for the selected year.
            .ChartAreas.Clear()
            .Series.Clear()

            Dim CA As ChartArea = New ChartArea
            .ChartAreas.Add(CA)

            ' create series
            Dim s1 As Series = New Series
            Dim s2 As Series = New Series

            ' add series
            .Series.Add(s1)
            .Series.Add(s2)

            Chart_Umsatz.Legends(0).Title = btn_Monatsuebersicht.Text
            Chart_Umsatz.Legends(0).Font = New Font("Microsoft YaHei UI", 9.75, FontStyle.Regular)

            .Series("Series1").LabelForeColor = Color.Black
            .Series("Series1").Color = Color.Black
            .Series("Series1").BorderColor = Color.WhiteSmoke
            .Series("Series1").LegendText = intJahr_lastYear.ToString & ":  " & My.Settings.Waehrungskuerzel & " " & FormatNumber(dblGesamtUmsatz_lastYear, 0) & " "
            .Series("Series1").IsValueShownAsLabel = True
            .Series("Series1").SmartLabelStyle.Enabled = False
            .Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Column

            .Series("Series2").LabelForeColor = Color.OrangeRed
            .Series("Series2").Color = Color.OrangeRed
            .Series("Series2").BorderColor = Color.WhiteSmoke
            .Series("Series2").LegendText = intJahr_aktuell.ToString & ":  " & My.Settings.Waehrungskuerzel & " " & FormatNumber(dblGesamtUmsatz_aktuell, 0) & " "
            .Series("Series2").IsValueShownAsLabel = True
            .Series("Series2").SmartLabelStyle.Enabled = False
            .Series("Series2").ChartType = DataVisualization.Charting.SeriesChartType.Column

            .ChartAreas("ChartArea1").AxisX.MajorGrid.LineColor = Color.WhiteSmoke
            .ChartAreas("ChartArea1").AxisY.MajorGrid.LineColor = Color.WhiteSmoke
            .ChartAreas("ChartArea1").AxisX.Interval = 1

            Dim tag As Integer = 0
            ' All 31 days are plotted whatever the month length, so short months end in zero bars.
            ' X values are numeric day numbers, unlike the month names in the year view.
            For tag = 1 To 31
                .Series("Series1").Points.AddXY(CDbl(tag), Math.Round(Umsatz_letzteJahr(tag), 0))
                .Series("Series2").Points.AddXY(CDbl(tag), Math.Round(Umsatz(tag), 0))
            Next

            .Visible = True
        End With

        intZaehler = 100
        Call BODrawProgress(Panel_Progressbar, intZaehler, Nothing, Nothing, 0, 0, "")

        Me.Cursor = Cursors.Default
        Label_NochNichtsGebucht.Visible = True
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the article statistics for the picker's day. It passes the day's start and end, a
    ''' count of 10, the two result labels and the chosen database file to ZeigeArtikelChart.
    ''' </summary>
    Private Sub Button_Artikelstatistik_Click(sender As Object, e As EventArgs) Handles Button_Artikelstatistik.Click
        Chart_Umsatz.Visible = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' The date is formatted as text and parsed back with CDate to drop the time of day, giving
        ' 00:00:00 and 23:59:59 of the same day. The parse relies on the current culture reading
        ' dd.MM.yyyy.
        Call ZeigeArtikelChart(Chart_Umsatz, CDate(DateTimePicker1.Value.ToString("dd.MM.yyyy 00:00:00")), CDate(DateTimePicker1.Value.ToString("dd.MM.yyyy 23:59:59")), 10, Label_AuswertungsUmsatz, Label_AuswertungsErloes, ComboBox_Datenbank.Text)

        lbl_firmenuebersichttitel.Text = "TOP 10 " & DateTimePicker1.Value.ToString("dd.MM.yyyy")
        Panel_Artikelstatistik.Visible = True

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Chart_Umsatz_Click(sender As Object, e As EventArgs) Handles Chart_Umsatz.Click

    End Sub

    ''' <summary>
    ''' Each arrow moves the picker by one unit and re-runs the matching view. ValueChanged fires
    ''' first, so the captions and the legend title already show the new date.
    ''' </summary>
    Private Sub PictureBox_ArtikelMinus_Click(sender As Object, e As EventArgs) Handles PictureBox_ArtikelMinus.Click
        DateTimePicker1.Value = DateTimePicker1.Value.AddDays(-1)
        Call Button_Artikelstatistik_Click(sender, e)
    End Sub

    Private Sub PictureBox_ArtikelPlus_Click(sender As Object, e As EventArgs) Handles PictureBox_ArtikelPlus.Click
        DateTimePicker1.Value = DateTimePicker1.Value.AddDays(1)
        Call Button_Artikelstatistik_Click(sender, e)
    End Sub

    ''' <summary>
    ''' AddMonths clamps the day, e.g. 31 March minus one month gives 28 or 29 February.
    ''' </summary>
    Private Sub PictureBox_MonatMinus_Click(sender As Object, e As EventArgs) Handles PictureBox_MonatMinus.Click
        DateTimePicker1.Value = DateTimePicker1.Value.AddMonths(-1)
        Call btn_Monatsuebersicht_Click(sender, e)
    End Sub

    Private Sub PictureBox_MonatPlus_Click(sender As Object, e As EventArgs) Handles PictureBox_MonatPlus.Click
        DateTimePicker1.Value = DateTimePicker1.Value.AddMonths(1)
        Call btn_Monatsuebersicht_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Year steps shift both compared years by one, e.g. 2024 vs 2023 becomes 2023 vs 2022. A date
    ''' of 29 February becomes 28 February in a non-leap year.
    ''' </summary>
    Private Sub PictureBox_JahrMinus_Click(sender As Object, e As EventArgs) Handles PictureBox_JahrMinus.Click
        DateTimePicker1.Value = DateTimePicker1.Value.AddYears(-1)
        Call btn_Jahresuebersicht_Click(sender, e)
    End Sub

    Private Sub PictureBox_JahrPlus_Click(sender As Object, e As EventArgs) Handles PictureBox_JahrPlus.Click
        DateTimePicker1.Value = DateTimePicker1.Value.AddYears(1)
        Call btn_Jahresuebersicht_Click(sender, e)
    End Sub
End Class
