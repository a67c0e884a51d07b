' Runs a cash book: it logs in an operator, lists entries from the Jet database Kassenbuch.bfp for
' a chosen day, month or year, and appends new incoming or outgoing entries with a running
' balance. zeigedatumrichtig is the hub of the view: the date arrows, radio buttons, reset, save
' and config panel all change DateTimePicker1 or the period and then call it, and it rebuilds the
' list through ZeigeKassenbuchEintraege. Saving reads the newest row for the old balance, inserts
' the new row and, when configured, passes the entry to SigniereKassenbuchDeutschland. State
' shared with other code is the global BedienerIndex/Bediener operator table and several
' My.Settings flags. The bold font of btn_eingang serves as the in/out mode flag. Option Compare
' Text makes every = and <> string comparison here case-insensitive.
Option Compare Text

Public Class frm_kassenbuch
    ''' <summary>
    ''' Each time the form becomes active, the cursor returns to the booking text so the next entry
    ''' can be typed at once.
    ''' </summary>
    Private Sub frm_kassenbuch_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ComboBox_Buchungstext.Focus()
    End Sub

    Private Sub frm_kassenbuch_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling suppresses the standard help-button behaviour, so only the form's own help,
        ' looked up by form name, appears.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Cursor = Cursors.Default
    End Sub

    Private Sub frm_kassenbuch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' BedienerIndex is global; an operator already logged in elsewhere skips the prompt, and 0
        ' means nobody is logged in.
        If BedienerIndex = 0 Then
            Dim AnmeldeCode As String = ""
            AnmeldeCode = InputboxSelf("Bitte melden Sie sich an um das Kassenbuch zu öffnen!", "Berechtigung für Kassenbuch erforderlich", "", False)

            ' An empty answer closes the form before any database access happens.
            If AnmeldeCode = "" Then
                Close()
                Exit Sub
            Else
                ' Slots 1 to 200 are scanned and the first operator with any of three matching
                ' codes wins; because of Option Compare Text the match ignores letter case.
                For i = 1 To 200
                    If Bediener(i).AnmeldeCode1 = AnmeldeCode Or Bediener(i).AnmeldeCode2 = AnmeldeCode Or Bediener(i).AnmeldeCode3 = AnmeldeCode Then
                        BedienerIndex = i
                        Exit For
                    End If
                Next
            End If
        End If

        ' When no code matched, BedienerIndex is still 0 and the form closes instead of showing
        ' data.
        If BedienerIndex = 0 Then
            Close()
        Else
            ' check, ob Kassenbuch aktiviert ist ... then go
            If My.Settings.KassenbuchAktiv Then
                ' Without the KassenbuchAktiv licence flag the checkbox is locked; the same flag
                ' later prefixes saved texts with DEMO and shrinks printouts.
                CheckBox_kassenbuchaktivieren.Enabled = True
                Me.Text = "TorleVia FlexX PRO - Kassenbuch"
            Else
                CheckBox_kassenbuchaktivieren.Enabled = False
                Me.Text = "TorleVia FlexX PRO - Kassenbuch (DEMOVERSION)"
            End If
            ' Both checkboxes mirror persisted settings; their Click handlers write changes back.
            CheckBox_kassenbuchaktivieren.Checked = My.Settings.KassenbuchInternVerbunden

            CheckBox_zusammenfassen.Checked = My.Settings.KassenbuchZusammenfassen

            ' The default view is the current month; zeigedatumrichtig also loads the entries, so
            ' it must run after the period is set.
            DateTimePicker1.Value = Now
            RadioButton_Monat.Checked = True
            zeigedatumrichtig()

            lbl_kassensaldo.Text = FormatNumber(LeseLetztesKassenbuchsaldo(), 2)
            ComboBox_Buchungstext.Items.Clear()
            ComboBox_Buchungstext.Items.Add("Tageslosung vom " & Format(Now, "dd.MM.yyyy"))
            ComboBox_Buchungstext.Items.Add("Von Bank")
            ComboBox_Buchungstext.Items.Add("Privateinlage")
            ' Calling the incoming-mode handler sets the bold font that btn_speichern_Click reads
            ' to decide between receipt and payment.
            btn_eingang_Click(sender, e)
        End If
    End Sub

    Private Sub btn_reset_Click(sender As Object, e As EventArgs) Handles btn_reset.Click
        ' Setting Checked in code does not raise the Click handlers, so the refresh is called
        ' explicitly.
        DateTimePicker1.Value = Now
        RadioButton_Monat.Checked = True
        zeigedatumrichtig()
        lbl_kassensaldo.Text = FormatNumber(LeseLetztesKassenbuchsaldo(), 2)
    End Sub

    ''' <summary>
    ''' Sets the period label in the current culture's month names and then always reloads the list,
    ''' so any change of date or period only needs this one call.
    ''' </summary>
    Private Sub zeigedatumrichtig()
        If RadioButton_Monat.Checked Then
            lbl_datum.Text = Format(DateTimePicker1.Value, "MMMM yyyy")
        End If
        If RadioButton_Tag.Checked Then
            lbl_datum.Text = Format(DateTimePicker1.Value, "dd. MMMM yyyy")
        End If
        If RadioButton_Jahr.Checked Then
            lbl_datum.Text = Format(DateTimePicker1.Value, "yyyy")
        End If
        ZeigeKassenbuchEintraege()
    End Sub

    ''' <summary>
    ''' The reload hangs on Click rather than CheckedChanged; the radio is already checked when
    ''' Click fires, so the new period is used.
    ''' </summary>
    Private Sub RadioButton_Tag_Click(sender As Object, e As EventArgs) Handles RadioButton_Tag.Click
        zeigedatumrichtig()
    End Sub

    Private Sub RadioButton_Monat_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Monat.CheckedChanged
    End Sub

    Private Sub RadioButton_Monat_Click(sender As Object, e As EventArgs) Handles RadioButton_Monat.Click
        zeigedatumrichtig()
    End Sub

    Private Sub RadioButton_Jahr_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Jahr.CheckedChanged
    End Sub

    Private Sub RadioButton_Jahr_Click(sender As Object, e As EventArgs) Handles RadioButton_Jahr.Click
        zeigedatumrichtig()
    End Sub




    ''' <summary>
    ''' Rebuilds the whole list for the selected period; with summarising enabled, consecutive
    ''' register entries of one day collapse into one "Kasse" line, while manual entries appear one
    ''' per row.
    ''' </summary>
    Private Sub ZeigeKassenbuchEintraege()

        listview_kassenbuch.Clear()

        ' Listview mit Kopfdaten und Textdaten füllen
        With listview_kassenbuch
            ' Clear drops columns as well as items, so the nine columns are recreated on every
            ' call; the Eigenbeleg menu reads sub items 0 to 8 in exactly this order.
            .Clear()

            .Columns.Add("BelegNr.", 70, HorizontalAlignment.Center)
            .Columns.Add("Belegdatum", 90, HorizontalAlignment.Center)
            .Columns.Add("Buchungstext", 260, HorizontalAlignment.Left)
            .Columns.Add("Zusatztext", 100, HorizontalAlignment.Left)
            .Columns.Add("K", 40, HorizontalAlignment.Center)
            .Columns.Add("Zugang", 90, HorizontalAlignment.Right)
            .Columns.Add("Abgang", 90, HorizontalAlignment.Right)
            .Columns.Add("Saldo", 90, HorizontalAlignment.Right)
            .Columns.Add("Benutzer", 130, HorizontalAlignment.Left)
        End With


        Dim B_Connect As OleDb.OleDbConnection
        Dim B_DBCommand As OleDb.OleDbCommand
        Dim B_DBReader As OleDb.OleDbDataReader

        Dim FromZeitPunkt As DateTime
        Dim ToZeitPunkt As DateTime

        Dim vormonat As String
        Dim monatsumme As Double
        Dim monatsanzahl As Long
        Dim divsaldo As Double
        Dim divID As Long


        'Connectionaufbau zur Datenbank
        B_Connect = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Kassenbuch.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        ' bestehende Datenbank mit Tabelle wird geöffnet
        B_DBCommand = New OleDb.OleDbCommand()
        B_DBCommand.Connection = B_Connect

        ' All three periods are turned into a first and last day; if no radio is checked both
        ' bounds keep the default DateTime value.
        If RadioButton_Tag.Checked = True Then
            FromZeitPunkt = DateTime.Parse(Format(DateTimePicker1.Value, "dd. MM. yyyy"))
            ToZeitPunkt = DateTime.Parse(Format(DateTimePicker1.Value, "dd. MM. yyyy"))
        End If
        If RadioButton_Monat.Checked = True Then
            ' For the month view the range runs from day 1 to DaysInMonth, e.g. a 29-day February
            ' gives the text "29. MM. yyyy" with month and year filled in, which DateTime.Parse
            ' then reads in the current culture.
            FromZeitPunkt = DateTime.Parse(Format(DateTimePicker1.Value, "01. MM. yyyy"))
            Dim tagezahl As Integer
            tagezahl = System.DateTime.DaysInMonth(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month)
            ToZeitPunkt = DateTime.Parse(Format(DateTimePicker1.Value, Format(tagezahl, "##") & ". MM. yyyy"))
        End If
        If RadioButton_Jahr.Checked = True Then
            FromZeitPunkt = DateTime.Parse(Format(DateTimePicker1.Value, "01. 01. yyyy"))
            ToZeitPunkt = DateTime.Parse(Format(DateTimePicker1.Value, "31. 12. yyyy"))
        End If


        ' Jet date literals go between # signs in ISO form; 00:00:00 to 23:59:59 makes the last
        ' day count in full. No ORDER BY is given, so grouping follows the reader's row order.
        B_DBCommand.CommandText = "SELECT * FROM kassenbuch WHERE Belegdatum BETWEEN #" & FromZeitPunkt.ToString("yyyy-MM-dd 00:00:00") & "# AND #" & ToZeitPunkt.ToString("yyyy-MM-dd 23:59:59") & "#"
        B_Connect.Open()

        B_DBReader = B_DBCommand.ExecuteReader


        'Zu Beginn vormonat ohne Wert
        vormonat = ""
        ' vormonat holds the first ten characters of the open group's Belegdatum text; empty means
        ' no group is open. monatsumme is its net amount, monatsanzahl its entry count, divsaldo
        ' the balance of its latest entry.
        monatsumme = 0
        monatsanzahl = 0
        divsaldo = 0
        divID = 0

        While B_DBReader.Read()
            'Für Kasse-Einträge
            If B_DBReader("VonKasse") <> "0" And My.Settings.KassenbuchZusammenfassen Then


                'Kassenbelege desselben Tages werden zusammengefasst
                If vormonat = Strings.Left(B_DBReader("Belegdatum"), 10) Then


                    divsaldo = B_DBReader("Saldo") & ""

                    monatsumme = monatsumme + (CDbl(B_DBReader("Zugang") & "") - CDbl(B_DBReader("Abgang") & ""))
                    monatsanzahl = monatsanzahl + 1
                    divID = B_DBReader("ID")
                End If

                ' Opens a group for the first register row; the same-day block above was skipped
                ' because vormonat was still empty.
                If vormonat = "" Then
                    divsaldo = B_DBReader("Saldo") & ""
                    monatsumme = monatsumme + (CDbl(B_DBReader("Zugang") & "") - CDbl(B_DBReader("Abgang") & ""))
                    monatsanzahl = monatsanzahl + 1
                    vormonat = Strings.Left(B_DBReader("Belegdatum"), 10)
                    divID = B_DBReader("ID")
                End If


                ' A new day closes the previous group; vormonat <> "" keeps a just-opened group
                ' from being flushed at once.
                If vormonat <> Strings.Left(B_DBReader("Belegdatum"), 10) And vormonat <> "" Then

                    Dim zeile = listview_kassenbuch.Items.Add("")
                    zeile.UseItemStyleForSubItems = False
                    zeile.SubItems.Add(vormonat)
                    zeile.SubItems.Add("Kassenbelege vom " + vormonat)
                    zeile.SubItems.Add(monatsanzahl.ToString + " Belege")
                    zeile.SubItems.Add("1")

                    ' The net sign picks the column: a net of -4 shows "0,00" under Zugang and
                    ' "-4,00" under Abgang.
                    If monatsumme < 0 Then
                        zeile.SubItems.Add("0,00")
                        zeile.SubItems.Add(FormatNumber(CDbl(monatsumme), 2))

                    Else
                        zeile.SubItems.Add(FormatNumber(CDbl(monatsumme), 2))
                        zeile.SubItems.Add("0,00")

                    End If


                    ' The running balance is visible only to operators with ManagerRecht; others
                    ' see "***" in every row type.
                    If Bediener(BedienerIndex).ManagerRecht = True Then
                        zeile.SubItems.Add(FormatNumber(divsaldo, 2))
                    Else
                        zeile.SubItems.Add("***")
                    End If

                    zeile.SubItems.Add("Kasse")


                    ' neuen Tag anfangen!
                    divsaldo = B_DBReader("Saldo") & ""
                    ' The current row becomes the first member of the new group, so its count
                    ' starts at 1 rather than 0.
                    monatsumme = CDbl(B_DBReader("Zugang") & "") - CDbl(B_DBReader("Abgang") & "")
                    monatsanzahl = 1
                    vormonat = Strings.Left(B_DBReader("Belegdatum"), 10)
                    divID = B_DBReader("ID")
                End If




                ' Bar-Einträge
            Else

                ' A manual entry first flushes any open register group so the summary line
                ' precedes it, then resets the group so later register rows start afresh.
                If monatsanzahl > 0 Then
                    Dim zeile = listview_kassenbuch.Items.Add("")
                    zeile.UseItemStyleForSubItems = False
                    zeile.SubItems.Add(vormonat)
                    zeile.SubItems.Add("Kassenbelege vom " + vormonat)
                    zeile.SubItems.Add(monatsanzahl.ToString + " Belege")
                    zeile.SubItems.Add("1")

                    If monatsumme < 0 Then
                        zeile.SubItems.Add("0,00")
                        zeile.SubItems.Add(FormatNumber(CDbl(monatsumme), 2))


                    Else
                        zeile.SubItems.Add(FormatNumber(CDbl(monatsumme), 2))
                        zeile.SubItems.Add("0,00")

                    End If


                    If Bediener(BedienerIndex).ManagerRecht = True Then
                        zeile.SubItems.Add(FormatNumber(divsaldo, 2))
                    Else
                        zeile.SubItems.Add("***")
                    End If

                    zeile.SubItems.Add("Kasse")

                    divsaldo = 0
                    monatsumme = 0
                    monatsanzahl = 0
                    vormonat = ""
                    divID = 0
                End If


                ' The ID is padded to seven digits, e.g. 42 becomes "0000042"; summary lines leave
                ' this first column empty.
                Dim zeile2 = listview_kassenbuch.Items.Add(Format(B_DBReader("ID"), "0000000"))

                zeile2.UseItemStyleForSubItems = False
                zeile2.SubItems.Add(Strings.Left(B_DBReader("Belegdatum"), 10))
                zeile2.SubItems.Add(B_DBReader("Buchungstext") & "")
                zeile2.SubItems.Add(B_DBReader("Zusatztext") & "")
                ' K shows "1" for register entries that appear singly, i.e. when summarising is
                ' off.
                If B_DBReader("VonKasse") = "0" Then
                    zeile2.SubItems.Add("")
                Else
                    zeile2.SubItems.Add("1")
                End If

                zeile2.SubItems.Add(FormatNumber(CDbl(B_DBReader("Zugang") & ""), 2))
                zeile2.SubItems.Add(FormatNumber(CDbl(B_DBReader("Abgang") & ""), 2))

                If Bediener(BedienerIndex).ManagerRecht = True Then
                    zeile2.SubItems.Add(FormatNumber(CDbl(B_DBReader("Saldo") & ""), 2))
                Else
                    zeile2.SubItems.Add("***")
                End If

                zeile2.SubItems.Add(B_DBReader("Benutzer") & "")
            End If

        End While

        ' am ende noch etwaige rest aufsummen....
        If monatsanzahl > 0 Then
            Dim zeile = listview_kassenbuch.Items.Add("")
            zeile.UseItemStyleForSubItems = False
            zeile.SubItems.Add(vormonat)
            zeile.SubItems.Add("Kassenbelege vom " + vormonat)
            zeile.SubItems.Add(monatsanzahl.ToString + " Belege")
            zeile.SubItems.Add("1")

            If monatsumme < 0 Then
                zeile.SubItems.Add("0,00")
                zeile.SubItems.Add(FormatNumber(CDbl(monatsumme), 2))


            Else
                zeile.SubItems.Add(FormatNumber(CDbl(monatsumme), 2))
                zeile.SubItems.Add("0,00")

            End If

            If Bediener(BedienerIndex).ManagerRecht = True Then
                zeile.SubItems.Add(FormatNumber(divsaldo, 2))
            Else
                zeile.SubItems.Add("***")
            End If
            zeile.SubItems.Add("Kasse")

        End If

        B_DBReader.Close()
        B_Connect.Close()
    End Sub


    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        ' The amount must be numeric and greater than zero; invalid input is cleared and nothing
        ' is written.
        If IsNumeric(txt_summe.Text) = False Then
            MessageboxSelf("Das Feld 'Summe' enthält keinen numerischen Wert!", "Positiver Wert erwartet", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt_summe.Text = ""
            Exit Sub
        End If
        If CDbl(txt_summe.Text) <= 0 Then
            MessageboxSelf("Das Feld 'Summe' enthält einen negativen oder keinen Wert!", "Positiver Wert erwartet", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txt_summe.Text = ""
            Exit Sub
        End If
        If txt_summe.Text = "" Then
            Exit Sub
        End If

        ' The booking text needs at least three characters before anything is saved.
        If ComboBox_Buchungstext.Text.Length < 3 Then
            MessageboxSelf("Das Feld 'Art' ist zu kurz!", "Aussagekräftige Bezeichnung eingeben!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Disabling the button plus DoEvents repaints the form at once and blocks a second click
        ' while the save runs.
        btn_speichern.Enabled = 0
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Dim SaldoAlt As Double = 0

        ' Connection-Objekt erzeugen
        Dim B_Connect As OleDb.OleDbConnection
        Dim B_DBCommand As OleDb.OleDbCommand
        Dim B_DBReader As OleDb.OleDbDataReader
        Dim id As Long



        'Connectionaufbau zur Datenbank
        B_Connect = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Kassenbuch.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        ' bestehende Datenbank mit Tabelle wird geöffnet
        B_DBCommand = New OleDb.OleDbCommand()
        B_DBCommand.Connection = B_Connect
        ' The newest row by highest ID supplies the old balance and last ID; an empty table leaves
        ' SaldoAlt 0 and id 0, so the new entry is numbered 1.
        B_DBCommand.CommandText = "SELECT Top 1 Saldo, ID FROM kassenbuch ORDER BY ID DESC"
        B_Connect.Open()
        B_DBReader = B_DBCommand.ExecuteReader

        While B_DBReader.Read
            SaldoAlt = B_DBReader("Saldo") & ""
            id = B_DBReader("ID")
        End While
        B_DBReader.Close()

        ' This predicted number is used for signing; the insert itself does not return the ID.
        id = id + 1


        Dim Einnahmen As Double = 0
        Dim Ausgaben As Double = 0
        Dim neuerSaldo As Double = 0

        ' The mode comes from the font set by the in/out buttons: with SaldoAlt 100 and 25 entered
        ' as outgoing, Ausgaben is 25 and neuerSaldo 75.
        If btn_eingang.Font.Bold = True Then
            Einnahmen = CDbl(txt_summe.Text)
            Ausgaben = 0
            neuerSaldo = SaldoAlt + CDbl(txt_summe.Text)
        Else
            Einnahmen = 0
            Ausgaben = CDbl(txt_summe.Text)
            neuerSaldo = SaldoAlt - CDbl(txt_summe.Text)
        End If


        ' In demo mode both texts get a DEMO prefix; Trim turns an empty Zusatztext into just
        ' "DEMO".
        If Not My.Settings.KassenbuchAktiv Then
            TextBox_Zusatztext.Text = Trim("DEMO " & Me.TextBox_Zusatztext.Text)
        End If

        If Not My.Settings.KassenbuchAktiv Then
            ComboBox_Buchungstext.Text = Trim("DEMO " & Me.ComboBox_Buchungstext.Text)
        End If


        Dim B_SaveString As String
        ' Amounts and the timestamp are put into the SQL text via ToString in the current culture;
        ' only the three free texts are bound as ? parameters, and OleDb binds these by position,
        ' so the AddWithValue order must match the column order.
        B_SaveString = "INSERT INTO kassenbuch (VonKasse, Belegdatum, Zugang, Abgang, Saldo, Buchungstext, Zusatztext, Benutzer) values  " & _
                    "(" &
                    "FALSE" & "," &
                    "'" & Now.ToString & "'," &
                    "'" & Einnahmen.ToString & "'," &
                    "'" & Ausgaben.ToString & "'," &
                    "'" & neuerSaldo.ToString & "'," &
                    "?," &
                    "?," &
                    "?);"

        B_DBCommand = New OleDb.OleDbCommand(B_SaveString, B_Connect)
        B_DBCommand.Parameters.AddWithValue("@Buchungstext", Me.ComboBox_Buchungstext.Text)
        B_DBCommand.Parameters.AddWithValue("@Zusatztext", Me.TextBox_Zusatztext.Text)
        B_DBCommand.Parameters.AddWithValue("@Benutzer", Bediener(BedienerIndex).Name & "")

        ' A failed insert leaves the inputs filled, re-enables the button and restores the cursor
        ' so the user can simply retry.
        Try
            B_DBCommand.ExecuteNonQuery()
        Catch
            MsgBox("200 - Kassenbuch-Datenbank beschäftigt. Bitte wiederholen Sie die Einzahlung!", MsgBoxStyle.Information, "Datenbank beschäftigt")
            B_Connect.Close()
            btn_speichern.Enabled = True
            Cursor = Cursors.Default
            Exit Sub
        End Try

        B_Connect.Close() 'Close the Connection

        ' Signing runs only when EFSTA_active is on and EFSTA_Land is 2, and only after the row
        ' has been committed.
        If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then ' Kasssenbucheinträge "Signieren bei Deutschland"
            Dim signiert As Boolean = False
            Panel_TSESignierung.Visible = True
            Application.DoEvents()
            ' The category comes from substrings of the booking text; Contains compares
            ' case-sensitively despite Option Compare Text, and every matching keyword makes its
            ' own call. Outgoing amounts are passed negated, e.g. 25 becomes -25.
            If ComboBox_Buchungstext.Text.Contains("Lieferantenrechnung") Then
                SigniereKassenbuchDeutschland(EntferneSonderzeichen(ComboBox_Buchungstext.Text & " " & TextBox_Zusatztext.Text), Ausgaben * -1.0, "PAY", CInt(id))
                signiert = True
            End If
            If ComboBox_Buchungstext.Text.Contains("An Bank") Then
                SigniereKassenbuchDeutschland(EntferneSonderzeichen(ComboBox_Buchungstext.Text & " " & TextBox_Zusatztext.Text), Ausgaben * -1.0, "TRANSFER", CInt(id))
                signiert = True
            End If
            If ComboBox_Buchungstext.Text.Contains("Privatentnahme") Then
                SigniereKassenbuchDeutschland(EntferneSonderzeichen(ComboBox_Buchungstext.Text & " " & TextBox_Zusatztext.Text), Ausgaben * -1.0, "PRIVATE", CInt(id))
                signiert = True
            End If
            If ComboBox_Buchungstext.Text.Contains("Lohn") Then
                SigniereKassenbuchDeutschland(EntferneSonderzeichen(ComboBox_Buchungstext.Text & " " & TextBox_Zusatztext.Text), Ausgaben * -1.0, "WAGE", CInt(id))
                signiert = True
            End If


            ' "Tages" matches the suggested "Tageslosung vom …" text, which is signed as PAY with
            ' the positive receipt amount.
            If ComboBox_Buchungstext.Text.Contains("Tages") Then
                SigniereKassenbuchDeutschland(EntferneSonderzeichen(ComboBox_Buchungstext.Text & " " & TextBox_Zusatztext.Text), Einnahmen, "PAY", CInt(id))
                signiert = True
            End If

            If ComboBox_Buchungstext.Text.Contains("Von Bank") Then
                SigniereKassenbuchDeutschland(EntferneSonderzeichen(ComboBox_Buchungstext.Text & " " & TextBox_Zusatztext.Text), Einnahmen, "TRANSFER", CInt(id))
                signiert = True
            End If
            If ComboBox_Buchungstext.Text.Contains("Privateinlage") Then
                SigniereKassenbuchDeutschland(EntferneSonderzeichen(ComboBox_Buchungstext.Text & " " & TextBox_Zusatztext.Text), Einnahmen, "PRIVATE", CInt(id))
                signiert = True
            End If

            ' Texts matching no keyword fall back to PAY, with the sign chosen by the save
            ' button's caption set by the in/out handlers.
            If signiert = False Then
                If btn_speichern.Text = "Kassenausgang speichern" Then
                    SigniereKassenbuchDeutschland(EntferneSonderzeichen(ComboBox_Buchungstext.Text & " " & TextBox_Zusatztext.Text), Ausgaben * -1.0, "PAY", CInt(id))
                Else
                    SigniereKassenbuchDeutschland(EntferneSonderzeichen(ComboBox_Buchungstext.Text & " " & TextBox_Zusatztext.Text), Einnahmen, "PAY", CInt(id))
                End If
            End If
        End If

        ' After saving, the form returns to the current month; the balance label takes the
        ' computed value rather than rereading the database.
        TextBox_Zusatztext.Text = ""
        txt_summe.Text = ""
        ComboBox_Buchungstext.Text = ""
        ComboBox_Buchungstext.Focus()
        DateTimePicker1.Value = Now
        RadioButton_Monat.Checked = True
        zeigedatumrichtig()
        lbl_kassensaldo.Text = FormatNumber(neuerSaldo, 2)

        btn_speichern.Enabled = 1

        Panel_TSESignierung.Visible = False
        Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns the balance stored in the row with the highest ID, or 0 when the table is empty; it
    ''' is Public, so code outside the form may call it.
    ''' </summary>
    Public Function LeseLetztesKassenbuchsaldo() As Double
        Dim saldo As Double

        saldo = 0

        ' Connection-Objekt erzeugen
        Dim B_Connect As OleDb.OleDbConnection
        Dim B_DBCommand As OleDb.OleDbCommand
        Dim B_DBReader As OleDb.OleDbDataReader

        'Connectionaufbau zur Datenbank
        B_Connect = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Kassenbuch.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        ' bestehende Datenbank mit Tabelle wird geöffnet
        B_DBCommand = New OleDb.OleDbCommand()
        B_DBCommand.Connection = B_Connect
        B_DBCommand.CommandText = "SELECT Top 1 Saldo FROM kassenbuch ORDER BY ID DESC"
        B_Connect.Open()
        B_DBReader = B_DBCommand.ExecuteReader

        While B_DBReader.Read
            saldo = B_DBReader("Saldo") & ""
        End While

        B_DBReader.Close()
        B_Connect.Close() 'Close the Connection
        Return saldo


    End Function

    Private Sub btn_eingang_Click(sender As Object, e As EventArgs) Handles btn_eingang.Click
        ' Receipt mode: the bold font here is what btn_speichern_Click tests, the green fields
        ' mark the mode, and the suggestion list is replaced with incoming texts.
        btn_eingang.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        btn_ausgang.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
        ComboBox_Buchungstext.BackColor = Color.GreenYellow
        txt_summe.BackColor = Color.GreenYellow
        TextBox_Zusatztext.BackColor = Color.GreenYellow
        lbl_einausgang.Text = "Kasseneingang"
        btn_speichern.Text = "Kasseneingang speichern"
        lbl_artdeseinganges.Text = "Art des Einganges:"
        ComboBox_Buchungstext.Items.Clear()
        ComboBox_Buchungstext.Items.Add("Tageslosung vom " & Format(Now, "dd.MM.yyyy"))
        ComboBox_Buchungstext.Items.Add("Von Bank")
        ComboBox_Buchungstext.Items.Add("Privateinlage")
    End Sub

    Private Sub btn_ausgang_Click(sender As Object, e As EventArgs) Handles btn_ausgang.Click
        ' Payment mode mirrors receipt mode; the suggestions contain the keywords the signing step
        ' looks for.
        btn_eingang.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Regular)
        btn_ausgang.Font = New System.Drawing.Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        ComboBox_Buchungstext.BackColor = Color.OrangeRed
        txt_summe.BackColor = Color.OrangeRed
        TextBox_Zusatztext.BackColor = Color.OrangeRed
        lbl_einausgang.Text = "Kassenausgang"
        btn_speichern.Text = "Kassenausgang speichern"
        lbl_artdeseinganges.Text = "Art des Ausganges:"
        ComboBox_Buchungstext.Items.Clear()
        ComboBox_Buchungstext.Items.Add("Lieferantenrechnung ")
        ComboBox_Buchungstext.Items.Add("An Bank")
        ComboBox_Buchungstext.Items.Add("Privatentnahme ")
        ComboBox_Buchungstext.Items.Add("Lohnauszahlung ")
    End Sub

    Private Sub ComboBox_Buchungstext_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_Buchungstext.LostFocus
        ' Special characters are stripped on leaving the field, so the stored text and the signed
        ' text are built from the same cleaned string.
        ComboBox_Buchungstext.Text = EntferneSonderzeichen(ComboBox_Buchungstext.Text)
    End Sub

    Private Sub TextBox_Zusatztext_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Zusatztext.LostFocus
        TextBox_Zusatztext.Text = EntferneSonderzeichen(TextBox_Zusatztext.Text)
    End Sub

    Private Sub txt_summe_LostFocus(sender As Object, e As EventArgs) Handles txt_summe.LostFocus
    End Sub

    Private Sub btn_Panelschliessen_Click(sender As Object, e As EventArgs) Handles btn_Panelschliessen.Click
        ' Closing the configuration panel reloads the current month, so a changed summarising
        ' setting takes effect immediately.
        Panel1.Visible = False
        DateTimePicker1.Value = Now
        RadioButton_Monat.Checked = True
        zeigedatumrichtig()
        lbl_kassensaldo.Text = FormatNumber(LeseLetztesKassenbuchsaldo(), 2)
    End Sub

    Private Sub txt_summe_TextChanged(sender As Object, e As EventArgs) Handles txt_summe.TextChanged

    End Sub

    Private Sub CheckBox_kassenbuchaktivieren_Click(sender As Object, e As EventArgs) Handles CheckBox_kassenbuchaktivieren.Click
        ' The setting is written on Click, not CheckedChanged, so the assignment of Checked during
        ' Load does not write back.
        My.Settings.KassenbuchInternVerbunden = CheckBox_kassenbuchaktivieren.Checked
    End Sub

    Private Sub CheckBox_kassenbuchaktivieren_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_kassenbuchaktivieren.CheckedChanged

    End Sub

    Private Sub CheckBox_zusammenfassen_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_zusammenfassen.CheckedChanged

    End Sub

    Private Sub CheckBox_zusammenfassen_Click(sender As Object, e As EventArgs) Handles CheckBox_zusammenfassen.Click
        ' ZeigeKassenbuchEintraege reads this setting directly on its next run.
        My.Settings.KassenbuchZusammenfassen = CheckBox_zusammenfassen.Checked
    End Sub

    Private Sub listview_kassenbuch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listview_kassenbuch.SelectedIndexChanged
        If listview_kassenbuch.SelectedItems.Count = 0 Then Exit Sub
    End Sub
    Private Sub KassenbguchA4QuerformatDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KassenbguchA4QuerformatDruckenToolStripMenuItem.Click
        ' Demo mode prints with other title text and other scale arguments than the licensed mode.
        If Not My.Settings.KassenbuchAktiv Then
            DruckeListeA4(listview_kassenbuch, "Kassenbuch Übersicht DEMOVERSION", "für den Zeitraum " & lbl_datum.Text & " (DEMOVERSION 50% kleiner gedruckt)", 0.014, 4)
        Else
            DruckeListeA4(listview_kassenbuch, "Kassenbuch Übersicht", "für den Zeitraum " & lbl_datum.Text, 0.027, 9)
        End If

    End Sub

    Private Sub KonfigurationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KonfigurationToolStripMenuItem.Click
        ' The panel is moved to a fixed position and toggled between shown and hidden.
        Panel1.Left = 287
        Panel1.Top = 210
        If Panel1.Visible = False Then
            Panel1.Visible = True
        Else
            Panel1.Visible = False
        End If
    End Sub

    Private Sub OnScreenTastaturToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnScreenTastaturToolStripMenuItem.Click
        ZeigeOnScreenTastatur()
    End Sub

    Private Sub ContextMenuKassenbuch_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuKassenbuch.Opening

    End Sub

    Private Sub PictureBox_ArtNrMinus_Click(sender As Object, e As EventArgs) Handles PictureBox_ArtNrMinus.Click
        ' Steps back one unit of the chosen period; AddMonths keeps a valid day, e.g. day 31
        ' becomes 30 when the target month has 30 days.
        If RadioButton_Monat.Checked = True Then
            DateTimePicker1.Value = DateTimePicker1.Value.AddMonths(-1)
        End If

        If RadioButton_Tag.Checked = True Then
            DateTimePicker1.Value = DateTimePicker1.Value.AddDays(-1)
        End If

        If RadioButton_Jahr.Checked = True Then
            DateTimePicker1.Value = DateTimePicker1.Value.AddYears(-1)
        End If

        zeigedatumrichtig()
    End Sub

    Private Sub PictureBox_ArtNrPlus_Click(sender As Object, e As EventArgs) Handles PictureBox_ArtNrPlus.Click
        ' Steps forward one unit of the period and reloads through zeigedatumrichtig.
        If RadioButton_Monat.Checked = True Then
            DateTimePicker1.Value = DateTimePicker1.Value.AddMonths(+1)
        End If

        If RadioButton_Tag.Checked = True Then
            DateTimePicker1.Value = DateTimePicker1.Value.AddDays(+1)
        End If

        If RadioButton_Jahr.Checked = True Then
            DateTimePicker1.Value = DateTimePicker1.Value.AddYears(+1)
        End If

        zeigedatumrichtig()
    End Sub

    Private Sub EigenbelegBondruckerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EigenbelegBondruckerToolStripMenuItem.Click
        ' Passes the nine visible columns of the first selected row; a summary line supplies an
        ' empty number and "Kasse" as user.
        If Me.listview_kassenbuch.SelectedItems.Count = 0 Then Exit Sub
        DruckeKassenbuchEigenbeleg(listview_kassenbuch.SelectedItems(0).SubItems(0).Text, listview_kassenbuch.SelectedItems(0).SubItems(1).Text, listview_kassenbuch.SelectedItems(0).SubItems(2).Text, listview_kassenbuch.SelectedItems(0).SubItems(3).Text, listview_kassenbuch.SelectedItems(0).SubItems(4).Text, listview_kassenbuch.SelectedItems(0).SubItems(5).Text, listview_kassenbuch.SelectedItems(0).SubItems(6).Text, listview_kassenbuch.SelectedItems(0).SubItems(7).Text, listview_kassenbuch.SelectedItems(0).SubItems(8).Text)
    End Sub

    Private Sub KassenbuchAlsCSVDateiExportierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KassenbuchAlsCSVDateiExportierenToolStripMenuItem.Click
        ' Opens the export form modally through its default instance; the list is not refreshed
        ' afterwards.
        frm_Finanzexport.ShowDialog()


    End Sub
End Class
