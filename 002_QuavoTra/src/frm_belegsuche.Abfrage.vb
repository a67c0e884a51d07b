' Searches sales rows or invoices in a database chosen from a combo box and shows the result in
' DataGridView_Umsaetze. Each handler first updates shared form state (Tabelle, Starttag, Endtag,
' StartZeit, EndZeit, SQLAbfrage, EigeneSQLAbfrage, OldSQL) and then calls
' KombiniereSQLundCasteDieAbfrageUmsaetze. That method turns the state and the filter controls
' into one SQL string and hands it to PutSQLAbfrageInDataGridView. A day-closing selection goes
' through ComboBox_Tagab_TextChanged, which builds EigeneSQLAbfrage; while that is set it replaces
' the table, text and operator filters. Option Compare Text makes the string comparisons and InStr
' calls here case-insensitive.
Option Compare Text

Partial Public Class frm_belegsuche
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the logo, the toggle button and the exit button 10 pixels from the right edge. For
    ''' example, a client width of 1000 and a logo width of 120 give Left = 870. The cancel button
    ''' takes the exit button's exact bounds, so the two share one spot.
    ''' </summary>
    Private Sub frm_belegsuche_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        PictureBox_Logo.Left = Me.ClientSize.Width - PictureBox_Logo.Width - 10
        Button_SucheEinblenden.Left = Me.ClientSize.Width - Button_SucheEinblenden.Width - 10
        btn_verlassen.Left = Me.ClientSize.Width - btn_verlassen.Width - 10
        btn_verlassen.Top = Me.ClientSize.Height - btn_verlassen.Height - 16
        Button_BelegsucheAbbrechen.Bounds = btn_verlassen.Bounds

        Panel_Tabelle.Height = Me.ClientSize.Height - Panel_Tabelle.Top - 60
        Panel_Drucker.Top = Me.ClientSize.Height - Panel_Drucker.Height - 10
        ' With the period panel hidden the table uses almost the full width. Otherwise the table
        ' gives up the panel's width plus 30 pixels, and the panel is docked at the right and
        ' matched to the table's top and height.
        If Panel_Zeitraum.Visible = False Then
            Panel_Tabelle.Width = Me.ClientSize.Width - 24
        Else
            Panel_Tabelle.Width = Me.ClientSize.Width - Panel_Zeitraum.Width - 30
            Panel_Zeitraum.Left = Me.ClientSize.Width - Panel_Zeitraum.Width - 10
            Panel_Zeitraum.Height = Panel_Tabelle.Height
            Panel_Zeitraum.Top = Panel_Tabelle.Top

            Panel_Zeitraum.BringToFront()
        End If
        ' The "/" yields a Double, which is rounded when it is stored in the Integer Left. For
        ' example, (1000 - 301) / 2 = 349.5 becomes 350.
        Panel_Druckausgabe.Left = (Me.ClientSize.Width - Panel_Druckausgabe.Width) / 2
        Panel_Druckausgabe.Top = 150
        Panel_Druckausgabe.BringToFront()
    End Sub

    Private Sub btn_TabelleArtikelumsaetze_Click(sender As Object, e As EventArgs) Handles btn_TabelleArtikelumsaetze.Click

        ' Clearing OldSQL forces a reload even if the built SQL equals the last one.
        OldSQL = ""
        lbl_bedienername.Text = "MitarbeiterNummer"
        btn_TabelleArtikelumsaetze.Font = New Font("Microsoft YaHei UI", 9.75F, FontStyle.Bold)
        btn_TabelleRechnungen.Font = New Font("Microsoft YaHei UI", 9.75F, FontStyle.Regular)
        Tabelle = "Umsaetze"


        ' If a day closing is selected, its handler is rerun so that EigeneSQLAbfrage is rebuilt
        ' with the new Tabelle. That is why Tabelle must be assigned before this call.
        If ComboBox_Tagab.Text <> "" Then
            ComboBox_Tagab_TextChanged(sender, e)
            Exit Sub
        End If

        SQLAbfrage = ""
        EigeneSQLAbfrage = ""
        ComboBox_Tagab.Text = ""

        KombiniereSQLundCasteDieAbfrageUmsaetze()

    End Sub

    Private Sub MonthCalendar1_MouseUp(sender As Object, e As MouseEventArgs) Handles MonthCalendar1.MouseUp

        Starttag = MonthCalendar1.SelectionStart
        Endtag = MonthCalendar1.SelectionEnd

        ' The selection counts as a single day when the first eight characters of the two
        ' culture-formatted date strings match. The outcome therefore depends on the current date
        ' format.
        If Microsoft.VisualBasic.Left(Starttag.ToString, 8) = Microsoft.VisualBasic.Left(Endtag.ToString, 8) Then
            RadioButton_einzelner.Checked = True
            DateTimePicker_DateVon.Enabled = False
            DateTimePicker_DateBis.Enabled = False
        Else
            RadioButton_mehrere.Checked = True
            DateTimePicker_DateVon.Enabled = True
            DateTimePicker_DateBis.Enabled = True
        End If

        ' DoEvents lets the wait cursor repaint before the blocking query. It also processes any
        ' input that is already waiting.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        KombiniereSQLundCasteDieAbfrageUmsaetze()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ComboBox_Jahr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Jahr.SelectedIndexChanged

        ' While IstInLaden is True the handler returns at once, so filling the year list does not
        ' start a query.
        If IstInLaden = True Then
            Exit Sub
        End If

        ComboBox_Tagab.Text = ""
        ComboBox_TagabBis.Text = ""

        RadioButton_jahr.Checked = True

        ' Year text that is not exactly four characters long is replaced by the current year. Four
        ' non-digit characters still reach Date.Parse and make it throw.
        If ComboBox_Jahr.Text.Length <> 4 Then
            ComboBox_Jahr.Text = Now.Year.ToString
        End If
        ' Unlike RadioButton_jahr_Click, this keeps the current StartZeit and EndZeit. For
        ' example, year 2023 with StartZeit " 06:00:00" gives "01.01.2023 06:00:00", which is
        ' parsed with the current culture.
        Starttag = Date.Parse("01.01." & ComboBox_Jahr.Text & StartZeit)
        Endtag = Date.Parse("31.12." & ComboBox_Jahr.Text & EndZeit)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        KombiniereSQLundCasteDieAbfrageUmsaetze()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub RadioButton_komplett_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_komplett.Click

        ComboBox_Tagab.Text = ""
        ComboBox_TagabBis.Text = ""

        DateTimePicker_DateVon.Enabled = False
        DateTimePicker_DateBis.Enabled = False

        ' "Complete" is a fixed span, so rows dated outside 2014 to 2034 never appear.
        Starttag = Date.Parse("01.01.2014 00:00:00")
        Endtag = Date.Parse("31.12.2034 23:59:59")

        ' Resets both times to whole days so that the SQL range and the pickers cover full days.
        StartZeit = " 00:00:00"
        EndZeit = " 23:59:59"

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        KombiniereSQLundCasteDieAbfrageUmsaetze()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub RadioButton_jahr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_jahr.Click

        ComboBox_Tagab.Text = ""
        ComboBox_TagabBis.Text = ""

        DateTimePicker_DateVon.Enabled = False
        DateTimePicker_DateBis.Enabled = False

        If ComboBox_Jahr.Text.Length <> 4 Then
            ComboBox_Jahr.Text = Now.Year.ToString
        End If

        Starttag = Date.Parse("01.01." & ComboBox_Jahr.Text & " 00:00:00")
        Endtag = Date.Parse("31.12." & ComboBox_Jahr.Text & " 23:59:59")

        StartZeit = " 00:00:00"
        EndZeit = " 23:59:59"

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        KombiniereSQLundCasteDieAbfrageUmsaetze()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RadioButton_einzelner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_einzelner.Click

        ComboBox_Tagab.Text = ""
        ComboBox_TagabBis.Text = ""


        DateTimePicker_DateVon.Enabled = False
        DateTimePicker_DateBis.Enabled = False

        ' Both day modes take the calendar's current selection as the range. The calendar handler
        ' has already chosen the radio button for it.
        MonthCalendar1.TodayDate = Now()
        Starttag = MonthCalendar1.SelectionStart
        Endtag = MonthCalendar1.SelectionEnd
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        KombiniereSQLundCasteDieAbfrageUmsaetze()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RadioButton_mehrere_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_mehrere.Click

        ComboBox_Tagab.Text = ""
        ComboBox_TagabBis.Text = ""


        DateTimePicker_DateVon.Enabled = True
        DateTimePicker_DateBis.Enabled = True

        MonthCalendar1.TodayDate = Now()
        Starttag = MonthCalendar1.SelectionStart
        Endtag = MonthCalendar1.SelectionEnd
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        KombiniereSQLundCasteDieAbfrageUmsaetze()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_suchen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_suchen.Click

        ' Clearing both combo boxes raises ComboBox_Tagab_TextChanged, which stops at its length
        ' check, so no query runs from here.
        ComboBox_Tagab.Text = ""
        ComboBox_TagabBis.Text = ""

        ' Clearing EigeneSQLAbfrage brings the text, operator and voucher filters back into
        ' effect. Clearing OldSQL makes a repeated search reload.
        OldSQL = ""
        EigeneSQLAbfrage = ""

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        KombiniereSQLundCasteDieAbfrageUmsaetze()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_loeschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_loeschen.Click


        SQLAbfrage = ""
        EigeneSQLAbfrage = ""
        ComboBox_bediener.Text = ""
        TextFelderLeeren()

        ComboBox_Tagab.Text = ""
        ComboBox_TagabBis.Text = ""

        RadioButton_einzelner.Checked = True
        ' Resets the search to today: the calendar, both picker pairs and the range become today
        ' from 00:00:00 to 23:59:59.
        MonthCalendar1.SelectionStart = Now()

        MonthCalendar1.SelectionEnd = Now()

        StartZeit = " 00:00:00"
        EndZeit = " 23:59:59"
        ' Both bounds come from SelectionStart, joined to the fixed times through the culture's
        ' short date format.
        Starttag = Date.Parse(MonthCalendar1.SelectionStart.ToShortDateString & StartZeit)
        Endtag = Date.Parse(MonthCalendar1.SelectionStart.ToShortDateString & EndZeit)
        DateTimePicker_DateVon.Value = Starttag
        DateTimePicker_DateBis.Value = Endtag

        DateTimePicker_von.Value = Starttag
        DateTimePicker_bis.Value = Endtag

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        KombiniereSQLundCasteDieAbfrageUmsaetze()
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Clears the filter boxes and the boxes filled from a clicked row. It also drops
    ''' EigeneSQLAbfrage, so a day-closing query no longer overrides the filters.
    ''' </summary>
    Sub TextFelderLeeren()

        TextBox_Rechnungsnummer.Text = ""
        TextBox_belegnummer.Text = ""
        TextBox_tischnummer.Text = ""
        TextBox_logeintrag.Text = ""

        TextBox_SBuchungsnummer.Text = ""
        TextBox_SRechnungsnummer.Text = ""
        TextBox_STisch.Text = ""

        EigeneSQLAbfrage = ""

    End Sub


    Private Sub TextBox_Rechnungsnummer_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Rechnungsnummer.KeyUp
        ' Enter runs the search. Escape only empties the box, and the grid keeps its rows until
        ' the next search.
        If e.KeyCode = Keys.Enter Then
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            KombiniereSQLundCasteDieAbfrageUmsaetze()
            Me.Cursor = Cursors.Default
        ElseIf e.KeyCode = Keys.Escape Then
            TextBox_Rechnungsnummer.Text = ""
        End If
    End Sub

    Private Sub TextBox_belegnummer_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_belegnummer.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            KombiniereSQLundCasteDieAbfrageUmsaetze()
            Me.Cursor = Cursors.Default
        ElseIf e.KeyCode = Keys.Escape Then
            TextBox_belegnummer.Text = ""
        End If
    End Sub

    Private Sub TextBox_tischnummer_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_tischnummer.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            KombiniereSQLundCasteDieAbfrageUmsaetze()
            Me.Cursor = Cursors.Default
        ElseIf e.KeyCode = Keys.Escape Then
            TextBox_tischnummer.Text = ""
        End If
    End Sub

    Private Sub TextBox_logeintrag_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_logeintrag.KeyUp
        If e.KeyCode = Keys.Enter Then
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            KombiniereSQLundCasteDieAbfrageUmsaetze()
            Me.Cursor = Cursors.Default
        ElseIf e.KeyCode = Keys.Escape Then
            TextBox_logeintrag.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The picker values are rebuilt from the date part of Starttag or Endtag plus StartZeit or
    ''' EndZeit. For example, Starttag 2024-03-05 14:30 with StartZeit " 06:00:00" becomes "05. 03.
    ''' 2024 06:00:00", so the time shown always comes from StartZeit.
    ''' </summary>
    Sub KombiniereSQLundCasteDieAbfrageUmsaetze()
        'Datumsbereich hinzufügen

        DateTimePicker_von.Value = Date.Parse(Format(Starttag, "dd. MM. yyyy") & StartZeit)
        DateTimePicker_bis.Value = Date.Parse(Format(Endtag, "dd. MM. yyyy") & EndZeit)
        DateTimePicker_DateVon.Value = DateTimePicker_von.Value
        DateTimePicker_DateBis.Value = DateTimePicker_bis.Value

        Dim fSQLANFANG As String
        ' With a day-closing query only the #-delimited date range is appended, for example
        ' "#2024-03-05 00:00:00# AND #2024-03-05 23:59:59#". All other filters are skipped.
        If EigeneSQLAbfrage <> "" Then
            fSQLANFANG = EigeneSQLAbfrage & " AND Datum BETWEEN #" & Starttag.ToString("yyyy-MM-dd") & StartZeit & "# AND #" & Endtag.ToString("yyyy-MM-dd") & EndZeit & "#"
        Else


            ' TOP caps the result at one million rows.
            fSQLANFANG = "SELECT TOP 1000000 * FROM " & Tabelle & " WHERE Datum BETWEEN #" & Starttag.ToString("yyyy-MM-dd") & StartZeit & "# AND #" & Endtag.ToString("yyyy-MM-dd") & EndZeit & "#"


            ' SQLAbfrage is appended word for word as a complete condition.
            If SQLAbfrage <> "" Then
                fSQLANFANG = fSQLANFANG & " AND " & SQLAbfrage
            End If
            If TextBox_Rechnungsnummer.Text <> "" Then
                ' Val reads only the leading numeric part, so "12a" gives 12 and "abc" gives 0.
                ' CLng then rounds, so "12.7" gives 13.
                fSQLANFANG = fSQLANFANG & " AND Rechnungsnummer = " & CLng(Val(TextBox_Rechnungsnummer.Text)).ToString
            End If
            If TextBox_belegnummer.Text <> "" Then
                ' SqlText doubles single quotes, so O'Neil becomes O''Neil inside the string
                ' literal.
                fSQLANFANG = fSQLANFANG & " AND Buchungsnummer ='" & SqlText(TextBox_belegnummer.Text) & "'"
            End If
            If TextBox_tischnummer.Text <> "" Then
                fSQLANFANG = fSQLANFANG & " AND Tisch = " & CLng(Val(TextBox_tischnummer.Text)).ToString
            End If
            If CheckBox_NurGutscheine.Checked = True Then
                fSQLANFANG = fSQLANFANG & " AND Bezeichnung LIKE '%#GUTSCHEIN#%'"
            End If


            ' For invoices, a numeric operator entry filters on BedienerNummer exactly as typed.
            ' Any other text filters on BedienerName as a substring.
            If Tabelle = "Rechnungen" Then
                If IsNumeric(ComboBox_bediener.Text) Then

                    If ComboBox_bediener.Text <> "" Then
                        fSQLANFANG = fSQLANFANG & " AND BedienerNummer = " & ComboBox_bediener.Text
                    End If

                Else
                    If ComboBox_bediener.Text <> "" Then
                        fSQLANFANG = fSQLANFANG & " AND BedienerName LIKE '%" & SqlText(ComboBox_bediener.Text) & "%'"
                    End If

                End If

                If TextBox_logeintrag.Text <> "" Then
                    Dim suchtext As String = SqlText(TextBox_logeintrag.Text)
                    ' One search term is matched as a substring against four invoice columns,
                    ' joined by OR.
                    fSQLANFANG = fSQLANFANG & " AND (Info_memo LIKE '%" & suchtext & "%' OR Gast LIKE '%" & suchtext & "%' OR Kassenstation LIKE '%" & suchtext & "%' OR Zahlart LIKE '%" & suchtext & "%')"
                End If
            Else ' Tabelle = Umsätze
                ' For sales rows, a name is turned into a number by a case-insensitive scan of
                ' Bediener from 1 to MaxBedienerAnzahlEver, and the first match wins. A number of
                ' 0, from no match or an entry of "0", adds no operator filter.
                Dim kellner As Integer = 0
                If IsNumeric(ComboBox_bediener.Text) Then
                    ' CInt rounds numeric text, so "3.6" becomes operator 4.
                    kellner = CInt(ComboBox_bediener.Text)
                Else
                    If ComboBox_bediener.Text <> "" Then
                        For i As Integer = 1 To MaxBedienerAnzahlEver
                            If Bediener(i).Name.ToUpper = ComboBox_bediener.Text.ToUpper Then
                                kellner = i
                                Exit For
                            End If
                        Next
                    End If
                End If
                If kellner <> 0 Then
                    fSQLANFANG = fSQLANFANG & " AND BedienerNummer = " & kellner.ToString
                End If
                If TextBox_logeintrag.Text <> "" Then
                    Dim suchtext As String = SqlText(TextBox_logeintrag.Text)
                    fSQLANFANG = fSQLANFANG & " AND (Bezeichnung LIKE '%" & suchtext & "%' OR PLU LIKE '%" & suchtext & "%')"
                End If
            End If

        End If
        ' Both branches end with newest first by ID.
        fSQLANFANG = fSQLANFANG & " ORDER by ID DESC"

        ' Skips the reload when the SQL matches the previous query. Under Option Compare Text this
        ' comparison ignores case, so a search differing only in letter case does not reload.
        ' Handlers that must reload clear OldSQL first.
        If OldSQL = fSQLANFANG Then Exit Sub Else OldSQL = fSQLANFANG

        PutSQLAbfrageInDataGridView(ComboBox_Datenbank.Text, Trim(fSQLANFANG), DataGridView_Umsaetze)
    End Sub

    ''' <summary>
    ''' Returns "" for Nothing. Otherwise it doubles each single quote for use inside an SQL string
    ''' literal.
    ''' </summary>
    Private Shared Function SqlText(ByVal wert As String) As String
        If wert Is Nothing Then Return ""
        Return wert.Replace("'", "''")
    End Function

    Private Sub btn_TabelleRechnungen_Click(sender As Object, e As EventArgs) Handles btn_TabelleRechnungen.Click

        ' The voucher box is unchecked when switching to invoices, so that filter is not carried
        ' over.
        CheckBox_NurGutscheine.Checked = False

        OldSQL = ""


        lbl_bedienername.Text = "MitarbeiterName/Nr"

        btn_TabelleArtikelumsaetze.Font = New Font("Microsoft YaHei UI", 9.75F, FontStyle.Regular)
        btn_TabelleRechnungen.Font = New Font("Microsoft YaHei UI", 9.75F, FontStyle.Bold)
        Tabelle = "Rechnungen"

        If ComboBox_Tagab.Text <> "" Then
            ComboBox_Tagab_TextChanged(sender, e)
            Exit Sub
        End If

        SQLAbfrage = ""
        EigeneSQLAbfrage = ""
        ComboBox_Tagab.Text = ""

        KombiniereSQLundCasteDieAbfrageUmsaetze()

    End Sub


    Private Sub DataGridView_Umsaetze_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Umsaetze.CellClick
        ' Copies columns 2, 3 and 4 of the current row into the detail boxes, which relies on the
        ' grid's column order.
        TextBox_SRechnungsnummer.Text = DataGridView_Umsaetze.Item(2, DataGridView_Umsaetze.CurrentRow.Index).Value.ToString
        TextBox_SBuchungsnummer.Text = DataGridView_Umsaetze.Item(3, DataGridView_Umsaetze.CurrentRow.Index).Value.ToString
        TextBox_STisch.Text = DataGridView_Umsaetze.Item(4, DataGridView_Umsaetze.CurrentRow.Index).Value.ToString

    End Sub

    Private Sub DataGridView_Protokoll_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_Umsaetze.CellContentClick

    End Sub


    Private Sub DateTimePicker_von_LostFocus(sender As Object, e As EventArgs) Handles DateTimePicker_von.LostFocus
        ' The time of day is kept as " HH:mm:ss"-style text in the culture's long time format. It
        ' is later joined to dates for Date.Parse and to the SQL literals.
        StartZeit = " " & DateTimePicker_von.Value.ToLongTimeString
    End Sub

    Private Sub DateTimePicker_bis_LostFocus(sender As Object, e As EventArgs) Handles DateTimePicker_bis.LostFocus
        EndZeit = " " & DateTimePicker_bis.Value.ToLongTimeString
    End Sub

    Private Sub ComboBox_Tagab_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_Tagab.KeyUp
        ' Every key released in the combo empties its text, so a value can only come from the
        ' list. The emptying also raises the TextChanged handler.
        ComboBox_Tagab.Text = ""
    End Sub

    Private Sub ComboBox_Tagab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Tagab.SelectedIndexChanged

    End Sub

    Private Sub btn_TagabLeeren_Click(sender As Object, e As EventArgs) Handles btn_TagabLeeren.Click

        ' Works exactly like the clear button.
        btn_loeschen_Click(sender, e)

    End Sub

    Private Sub ComboBox_Datenbank_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Datenbank.SelectionChangeCommitted
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ComboBox_Datenbank.Text = ComboBox_Datenbank.SelectedItem.ToString
        ' Clearing OldSQL makes the grid reload from the newly chosen database even if the SQL
        ' text is the same.
        OldSQL = ""
        KombiniereSQLundCasteDieAbfrageUmsaetze()
        BefuelleComboMitTagesabschluessen(ComboBox_Tagab, ComboBox_Datenbank.Text, False, False)
        BefuelleComboMitTagesabschluessen(ComboBox_TagabBis, ComboBox_Datenbank.Text, False, False)

        ' The extra entry parses as closing 0. InStr finds "|" at position 3, so I = 1 and Left
        ' gives "0".
        ComboBox_Tagab.Items.Add("0 | noch offen")
        ComboBox_TagabBis.Items.Add("0 | noch offen")
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub TextBox_SBuchungsnummer_TextChanged(sender As Object, e As EventArgs) Handles TextBox_SBuchungsnummer.TextChanged

    End Sub

    Private Sub TextBox_STisch_TextChanged(sender As Object, e As EventArgs) Handles TextBox_STisch.TextChanged

    End Sub

    ''' <summary>
    ''' Fill stretches the columns to the grid width, while DisplayedCells sizes them to their
    ''' content. The choice is kept in My.Settings.ListModusFill.
    ''' </summary>
    Private Sub CheckBox_Listmodus_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Listmodus.CheckedChanged
        If CheckBox_Listmodus.Checked = True Then
            DataGridView_Umsaetze.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Else
            DataGridView_Umsaetze.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        End If
        My.Settings.ListModusFill = CheckBox_Listmodus.Checked
    End Sub

    ''' <summary>
    ''' Handles both combo boxes. An entry like "12 | ..." is parsed by taking the text up to two
    ''' characters before "|": InStr gives 4, so I = 2 and the number is "12". This needs exactly
    ''' one character, normally a space, before the bar.
    ''' </summary>
    Private Sub ComboBox_Tagab_TextChanged(sender As Object, e As EventArgs) Handles ComboBox_Tagab.TextChanged, ComboBox_TagabBis.TextChanged

        ' Copying into the "to" combo raises this same handler in a nested call. The outer call
        ' then builds the same SQL again, which the OldSQL check skips.
        If ComboBox_TagabBis.Text = "" Then
            ComboBox_TagabBis.Text = ComboBox_Tagab.Text
        End If

        Dim TaganVon As Long = 0
        Dim TaganBis As Long = 0

        If ComboBox_Tagab.Text.Length < 3 Then
            Exit Sub
        End If

        Dim I As Integer = InStr(ComboBox_Tagab.Text, "|") - 2

        If I < 0 OrElse Not IsNumeric(Microsoft.VisualBasic.Left(ComboBox_Tagab.Text, I)) Then
            Exit Sub
        End If
        TaganVon = CLng(Microsoft.VisualBasic.Left(ComboBox_Tagab.Text, I))

        Dim J As Integer = InStr(ComboBox_TagabBis.Text, "|") - 2

        ' An empty or unreadable "to" entry falls back to the "from" closing, which gives a
        ' single-closing range.
        If J < 0 OrElse Not IsNumeric(Microsoft.VisualBasic.Left(ComboBox_TagabBis.Text, J)) Then
            TaganBis = TaganVon
        Else
            TaganBis = CLng(Microsoft.VisualBasic.Left(ComboBox_TagabBis.Text, J))
        End If

        ' Swaps reversed choices, so selecting closing 7 then 5 still gives the range 5 to 7.
        If TaganBis < TaganVon Then
            Dim temp As Integer = CInt(TaganVon)
            TaganVon = TaganBis
            TaganBis = temp
        End If

        ' TextFelderLeeren also clears EigeneSQLAbfrage, which is why it runs before the new query
        ' is set below.
        SQLAbfrage = ""
        TextFelderLeeren()

        ' The period runs from the start of the first closing in Tagabliste to the end of the last
        ' one, including their times of day.
        Starttag = Tagabliste(CInt(TaganVon)).von
        Endtag = Tagabliste(CInt(TaganBis)).bis
        StartZeit = " " & Tagabliste(CInt(TaganVon)).von.ToString("HH:mm:ss")
        EndZeit = " " & Tagabliste(CInt(TaganBis)).bis.ToString("HH:mm:ss")
        RadioButton_mehrere.Checked = True
        MonthCalendar1.SelectionStart = Starttag
        DateTimePicker_DateVon.Value = Starttag
        DateTimePicker_von.Value = Starttag
        MonthCalendar1.SelectionEnd = Endtag
        DateTimePicker_DateBis.Value = Endtag
        DateTimePicker_bis.Value = Endtag
        ' Makes the closing range inclusive. For closings 5 and 7 this gives "TagabNr > 4 AND
        ' TagabNr < 8". The date range is then appended by the builder.
        EigeneSQLAbfrage = "SELECT * FROM " & Tabelle & " WHERE TagabNr > " & (TaganVon - 1).ToString & " AND TagabNr < " & (TaganBis + 1).ToString
        KombiniereSQLundCasteDieAbfrageUmsaetze()
    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label_Archiv.Click

    End Sub

    Private Sub frm_belegsuche_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

    End Sub

    Private Sub CheckBox_Bondrucker_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CheckBox_Bondrucker_Click(sender As Object, e As EventArgs)
        ' Stores the receipt-printer choice in My.Settings.BerichtIstBonDrucker.
        My.Settings.BerichtIstBonDrucker = CheckBox_Bondrucker.Checked
    End Sub
End Class
