' Builds the remote display's list view from a shared OLE DB database file and handles the
' operator's actions on that list. A timer counts ticks and then refreshes either the receipt view
' or this list view. ZeigeListe reads this display's visible rows and sums price times quantity
' into age buckets, and it skips the redraw while those sums stay the same. Clicking a row crosses
' it out in the database, and the undo button restores the last clicked ID. Form-wide fields tie
' these steps together: the IstInschleife guard, the Old* sums (setting OldGesPreis to -1 forces a
' redraw), the page number and the selected ID. Text comparison is case-insensitive in this file,
' so the button captions and booking numbers match regardless of letter case.
Option Compare Text

Imports System.Data.OleDb
Imports System.IO

Partial Public Class frm_FerndisplayHauptForm
    Inherits System.Windows.Forms.Form

    Dim Datum As DateTime


    ''' <summary>
    ''' Reads up to 1000 visible rows for this display, then rebuilds the list as header rows, each
    ''' followed by its child rows. It redraws only when the age-bucket sums differ from the
    ''' previous run.
    ''' </summary>
    Public Sub ZeigeListe()
        'Aktualisierung der Bonliste des Ferndisplays

        If IstInschleife = True Then Exit Sub
        ' Re-entry guard shared with the other refresh paths; each exit path below clears it again
        ' and hides the activity icon.
        IstInschleife = True
        ' Refresh paints the icon immediately, because the method runs on the UI thread and blocks
        ' until the database work is done.
        PictureBox_Communication.Visible = True
        PictureBox_Communication.Refresh()

        ' An unreachable data folder counts as the till being offline; the list is left as it is
        ' and only the labels change.
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            lbl_seite.Text = "Kasse offline"
            Label_AnzahlBons.BackColor = Color.OrangeRed
            Label_AnzahlBons.ForeColor = Color.White
            Label_AnzahlBons.Text = "KASSE OFFLINE"
            PictureBox_Communication.Visible = False
            IstInschleife = False
            Exit Sub
        Else
            Label_AnzahlBons.BackColor = Color.Transparent
            Label_AnzahlBons.ForeColor = Color.Black
        End If

        ' Hides rows whose Datum is more than four hours before now, as a date literal in the SQL.
        ' For example, at 14:30 the cutoff is 10:30 on the same day.
        If My.Settings.FerndisplayZweiStunden = True Then
            'hier löschen aller Einträge, die länger als 4 Stunden alt sind
            Dim myOleDbConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
            Dim Sqlstring = "UPDATE Ferndisplay SET NichtMehrSichtbar=True WHERE Datum < #" & Now.AddHours(-4).ToString("yyyy-MM-dd HH:mm:ss") & "#;"
            Dim mySqlCommand As New OleDbCommand(Sqlstring, myOleDbConnection)
            Try
            mySqlCommand.Connection.Open()
            Dim AnzahlGelesen As Integer = mySqlCommand.ExecuteScalar
            Catch
                ' A failed cleanup abandons the whole refresh; the Finally block still closes the
                ' connection.
                IstInschleife = False : PictureBox_Communication.Visible = False : Exit Sub
            Finally
                mySqlCommand.Connection.Close()
            End Try
            mySqlCommand.Dispose()
        End If

        '---------------------------- LESEN DER DATENBANK

        Dim Ferndisplay(1002) As FerndisplayStructure
        Dim i As Integer
        i = 1
        Dim myOleDbConnection2 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
        Dim myOleDbCommand2 As New OleDbCommand()
        myOleDbCommand2.Connection = myOleDbConnection2

        Dim Sortierung As String = ""
        ' Blank separator rows are inserted wherever two consecutive rows differ in
        ' Buchungsnummer. Sort 0 keeps a booking's rows adjacent, while other orders can split one
        ' booking across several separators. A value outside 0 to 4 leaves the order unspecified.
        Select Case My.Settings.FerndisplaySortierung
            Case 0
                Sortierung = "ORDER by Buchungsnummer, CheckinDatum"
            Case 1
                Sortierung = "ORDER by ID"
            Case 2
                Sortierung = "ORDER by Datum"
            Case 3
                Sortierung = "ORDER by Tisch"
            Case 4
                Sortierung = "ORDER by ID DESC"
        End Select
        myOleDbCommand2.CommandText = "SELECT TOP 1000 * FROM Ferndisplay WHERE NichtMehrSichtbar=False and Ferndisplaykennung=? " & Sortierung
        ' The OLE DB parameter binds by position to the single "?". A missing identifier setting
        ' becomes an empty string.
        myOleDbCommand2.Parameters.AddWithValue("@Ferndisplaykennung", If(My.Settings.FerndisplayKennung, ""))
        Dim myOleDbDataReader2 As OleDbDataReader = Nothing
        Try
        myOleDbConnection2.Open()
        myOleDbDataReader2 = myOleDbCommand2.ExecuteReader()

        ' The totals are reset before accumulating, because they serve as the change fingerprint
        ' checked after reading.
        GesPreis = 0
        Gespreis1 = 0
        Gespreis2 = 0
        GesAbruf = 0

        Do While myOleDbDataReader2.Read()
            ' Columns read without ToString must not be DBNull, or the conversion throws and the
            ' Catch block abandons the refresh. String columns read with ToString turn DBNull into
            ' an empty string.
            Ferndisplay(i).ReserveID = myOleDbDataReader2.Item("id")
            Ferndisplay(i).Datum = myOleDbDataReader2.Item("Datum")
            Ferndisplay(i).Checkindatum = myOleDbDataReader2.Item("Checkindatum")
            Ferndisplay(i).FertigDatum = myOleDbDataReader2.Item("FertigDatum")
            Ferndisplay(i).PLU = myOleDbDataReader2.Item("PLU").ToString
            Ferndisplay(i).Bezeichnung = myOleDbDataReader2.Item("Bezeichnung").ToString()
            Ferndisplay(i).Menge = myOleDbDataReader2.Item("Menge")
            Ferndisplay(i).Preis = myOleDbDataReader2.Item("Preis")
            Ferndisplay(i).Speisenfolge = myOleDbDataReader2.Item("Speisenfolge").ToString
            Ferndisplay(i).InterneID = myOleDbDataReader2.Item("InterneID")
            Ferndisplay(i).InterneSubID = myOleDbDataReader2.Item("InterneSubID")
            Ferndisplay(i).Tisch = myOleDbDataReader2.Item("Tisch")
            Ferndisplay(i).Untertisch = myOleDbDataReader2.Item("Untertisch")
            Ferndisplay(i).Bediener = myOleDbDataReader2.Item("Bediener").ToString()
            Ferndisplay(i).Logeintrag = myOleDbDataReader2.Item("Logeintrag").ToString()
            Ferndisplay(i).Buchungsnummer = myOleDbDataReader2.Item("Buchungsnummer").ToString
            Ferndisplay(i).FerndisplayKennung = myOleDbDataReader2.Item("FerndisplayKennung").ToString()
            Ferndisplay(i).Ausgestrichen = myOleDbDataReader2.Item("Ausgestrichen")
            Ferndisplay(i).NichtMehrSichtbar = myOleDbDataReader2.Item("NichtMehrSichtbar")
            Ferndisplay(i).Abruf = myOleDbDataReader2.Item("Abruf")
            Ferndisplay(i).AusgabeNummer = myOleDbDataReader2.Item("AusgabeNummer")

            ' The Abruf total is summed separately from the age buckets, so toggling Abruf alone
            ' also triggers a redraw.
            If Ferndisplay(i).Abruf = True Then GesAbruf += Ferndisplay(i).Preis * Ferndisplay(i).Menge
            Ferndisplay(i).WurdeSchonAngezeigt = False
            Dim Zeitstempel As DateTime = Ferndisplay(i).Datum
            ' The Zeitspanne1 test runs first, and crossed-out rows always land in GesPreis. With
            ' Zeitspanne1 = 20 and Zeitspanne2 = 10, a row 25 minutes old goes to Gespreis1, one
            ' 15 minutes old to Gespreis2 and one 5 minutes old to GesPreis. Rows crossing a
            ' threshold therefore change the sums and force a recolouring.
            If Now > CDate(Zeitstempel).AddMinutes(My.Settings.FerndisplayZeitspanne1) And Ferndisplay(i).Ausgestrichen = False Then
                Gespreis1 += Ferndisplay(i).Preis * Ferndisplay(i).Menge
            ElseIf Now > CDate(Zeitstempel).AddMinutes(My.Settings.FerndisplayZeitspanne2) And Ferndisplay(i).Ausgestrichen = False Then
                Gespreis2 += Ferndisplay(i).Preis * Ferndisplay(i).Menge
            Else
                GesPreis += Ferndisplay(i).Preis * Ferndisplay(i).Menge
            End If
            i += 1
        Loop
        Catch
            IstInschleife = False
            PictureBox_Communication.Visible = False
            Exit Sub
        Finally
            If myOleDbDataReader2 IsNot Nothing Then myOleDbDataReader2.Close()
            myOleDbConnection2.Close()
        End Try
        ' The loop leaves i one past the last row, so after this line i is the number of rows read
        ' (0 when none match).
        i -= 1
        '---------------------------- LESEN DER DATENBANK

        If OldGesPreis = GesPreis And OldGesPreis1 = Gespreis1 And OldGesPreis2 = Gespreis2 And OldGesAbruf = GesAbruf Then
            IstInschleife = False
            PictureBox_Communication.Visible = False
            Exit Sub
        Else
            OldGesPreis = GesPreis
            OldGesPreis1 = Gespreis1
            OldGesPreis2 = Gespreis2
            OldGesAbruf = GesAbruf
        End If

        'Listview initialisieren
        With ListView_Listenansicht
            .Clear()
            ' The zero-width ID column hides the database id, but the item text still holds it for
            ' the click handler.
            .Columns.Add("ID", 0, HorizontalAlignment.Left)
            .Columns.Add("Zeit", 120, HorizontalAlignment.Left)
            .Columns.Add("Tisch", 110, HorizontalAlignment.Center)
            .Columns.Add("Menge", 120, HorizontalAlignment.Center)
            ' The other visible columns take 470 pixels, so the article column gets the rest minus
            ' a 30-pixel margin. For example, a width of 1280 gives 780.
            .Columns.Add("Artikel", ListView_Listenansicht.Width - 500, HorizontalAlignment.Left)
            .Columns.Add("Dauer", 120, HorizontalAlignment.Center)
        End With
        ListView_Listenansicht.Items.Clear()
        ListView_Listenansicht.Font = New System.Drawing.Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Regular)

        'Bon ausfüllen
        For z = 1 To i
            ' Rows whose InterneSubID is -1 or 0 are headers. Any other row appears only if a
            ' header in this batch claims it in the inner loop.
            If (Ferndisplay(z).InterneSubID = -1 Or Ferndisplay(z).InterneSubID = 0) And Ferndisplay(z).WurdeSchonAngezeigt = False Then

                'Bonheader eintragen
                Ferndisplay(z).WurdeSchonAngezeigt = True
                With ListView_Listenansicht.Items.Add(Ferndisplay(z).ReserveID.ToString)
                    .UseItemStyleForSubItems = False

                    Dim Zeitstempel As DateTime = Ferndisplay(z).Datum
                    .SubItems.Add(Zeitstempel.ToString("HH:mm"))

                    Dim Tischuntertisch As String = ""
                    If Ferndisplay(z).Untertisch <> 0 Then
                        Tischuntertisch = " [" & Ferndisplay(z).Untertisch.ToString & "]"
                    Else
                        Tischuntertisch = ""
                    End If

                    .SubItems.Add("T" & Ferndisplay(z).Tisch.ToString & Tischuntertisch)
                    .SubItems.Add(Ferndisplay(z).Menge.ToString)
                    .SubItems.Add(Ferndisplay(z).Bezeichnung)
                    ' TimeSpan text is "hh:mm:ss" under one day, so the first five characters give
                    ' hours and minutes. For example, 1 h 5 min 30 s gives "01:05".
                    .SubItems.Add(Strings.Left((Now - Zeitstempel).ToString, 5))

                    ' Crossed-out rows get grey strikeout. Called-up (Abruf) rows get bold text on
                    ' colour 3, and all others get bold black text.
                    If Ferndisplay(z).Ausgestrichen Then
                        For zz = 0 To .SubItems.Count - 1
                            .SubItems(zz).Font = New System.Drawing.Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Strikeout)
                            .SubItems(zz).ForeColor = Color.Gray
                        Next
                    Else
                        If Ferndisplay(z).Abruf = True Then
                            For zz = 0 To .SubItems.Count - 1
                                .SubItems(zz).Font = New System.Drawing.Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Bold)
                                .SubItems(zz).ForeColor = Color.Black
                                .SubItems(zz).BackColor = My.Settings.FerndisplayFarbe3
                            Next
                        Else
                            For zz = 0 To .SubItems.Count - 1
                                .SubItems(zz).Font = New System.Drawing.Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Bold)
                                .SubItems(zz).ForeColor = Color.Black
                            Next
                        End If
                    End If
                    ' Both age tests can hit; colour 2 is applied second and wins. With
                    ' Zeitspanne1 = 10 and Zeitspanne2 = 20, a row 25 minutes old ends up in
                    ' colour 2.
                    If Now > CDate(Zeitstempel).AddMinutes(My.Settings.FerndisplayZeitspanne1) And Ferndisplay(z).Ausgestrichen = False And Ferndisplay(z).Abruf = False Then
                        For zz = 0 To .SubItems.Count - 1
                            .SubItems(zz).BackColor = My.Settings.FerndisplayFarbe1
                        Next
                    End If
                    If Now > CDate(Zeitstempel).AddMinutes(My.Settings.FerndisplayZeitspanne2) And Ferndisplay(z).Ausgestrichen = False And Ferndisplay(z).Abruf = False Then
                        For zz = 0 To .SubItems.Count - 1
                            .SubItems(zz).BackColor = My.Settings.FerndisplayFarbe2
                        Next
                    End If

                    ' A negative quantity turns the text red after all other styling, so it
                    ' overrides grey or black text.
                    If Ferndisplay(z).Menge < 0 Then
                        'Bei Storno einer Absendung
                        For zz = 0 To .SubItems.Count - 1
                            .SubItems(zz).ForeColor = Color.Red
                        Next
                    End If
                End With

                ' Scans every row for children of this header, matching on InterneID and
                ' Buchungsnummer. Children are therefore listed directly under their header
                ' wherever the sort put them.
                For x = 1 To i
                    'Alle Subs eintragen
                    If Ferndisplay(z).InterneID = Ferndisplay(x).InterneSubID And Ferndisplay(z).Buchungsnummer = Ferndisplay(x).Buchungsnummer And Ferndisplay(x).WurdeSchonAngezeigt = False Then
                        ' Changes only the in-memory copy. Together with the header's InterneID
                        ' being set to its ReserveID after the loop, the child keeps matching its
                        ' header.
                        Ferndisplay(x).InterneSubID = Ferndisplay(z).ReserveID
                        ' Marking the child as shown keeps it from being listed again under
                        ' another header.
                        Ferndisplay(x).WurdeSchonAngezeigt = True
                        With ListView_Listenansicht.Items.Add(Ferndisplay(x).ReserveID.ToString)
                            .UseItemStyleForSubItems = False
                            Dim Zeitstempel As DateTime = Ferndisplay(x).Datum
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .SubItems.Add("")
                            ' Children show quantity and name in one cell; for example, Menge 2
                            ' with "Salat" gives "2x Salat".
                            .SubItems.Add(Ferndisplay(x).Menge.ToString & "x " & Ferndisplay(x).Bezeichnung)
                            .SubItems.Add("")
                            If Ferndisplay(x).Ausgestrichen Then
                                For zz = 0 To .SubItems.Count - 1
                                    .SubItems(zz).Font = New System.Drawing.Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Strikeout)
                                    .SubItems(zz).ForeColor = Color.Gray
                                Next
                            Else
                                If Ferndisplay(x).Abruf = True Then
                                    For zz = 0 To .SubItems.Count - 1
                                        .SubItems(zz).Font = New System.Drawing.Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Regular)
                                        .SubItems(zz).ForeColor = Color.DarkSlateGray
                                        .SubItems(zz).BackColor = My.Settings.FerndisplayFarbe3
                                    Next
                                Else
                                    For zz = 0 To .SubItems.Count - 1
                                        .SubItems(zz).Font = New System.Drawing.Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Regular)
                                        .SubItems(zz).ForeColor = Color.DarkSlateGray
                                    Next
                                End If
                            End If
                            If Now > CDate(Zeitstempel).AddMinutes(My.Settings.FerndisplayZeitspanne1) And Ferndisplay(x).Ausgestrichen = False And Ferndisplay(x).Abruf = False Then
                                For zz = 0 To .SubItems.Count - 1
                                    .SubItems(zz).BackColor = My.Settings.FerndisplayFarbe1
                                Next
                            End If
                            If Now > CDate(Zeitstempel).AddMinutes(My.Settings.FerndisplayZeitspanne2) And Ferndisplay(x).Ausgestrichen = False And Ferndisplay(x).Abruf = False Then
                                For zz = 0 To .SubItems.Count - 1
                                    .SubItems(zz).BackColor = My.Settings.FerndisplayFarbe2
                                Next
                            End If
                        End With
                    End If
                Next
                Ferndisplay(z).InterneID = Ferndisplay(z).ReserveID
            End If

            'Nach jedem Bon eine Leerzeile einfügen
            If Ferndisplay(z).Buchungsnummer <> Ferndisplay(z + 1).Buchungsnummer And My.Settings.FerndisplayLeerzeile = True Then
                ' The separator's item text is a single space, which the click handler trims to
                ' empty and ignores.
                With ListView_Listenansicht.Items.Add(" ")
                    .UseItemStyleForSubItems = False
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    .SubItems.Add("")
                    For zz = 0 To .SubItems.Count - 1
                        .SubItems(zz).BackColor = Color.White
                    Next
                End With
            End If
        Next

        ListView_Listenansicht.Focus()
        PictureBox_Communication.Visible = False
        IstInschleife = False
    End Sub


    ''' <summary>
    ''' The button has three modes chosen by its caption. The two announce captions toggle back and
    ''' forth, and any other caption hides every crossed-out row for all display identifiers.
    ''' </summary>
    Private Sub btn_loeschen_Click(sender As Object, e As EventArgs) Handles btn_loeschen.Click
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            Call MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If
        If btn_loeschen.Text = "annoncieren" Then
            btn_loeschen.BackColor = My.Settings.FerndisplayFarbe3
            btn_loeschen.Text = "fertig annonciert"
        ElseIf btn_loeschen.Text = "fertig annonciert" Then
            btn_loeschen.BackColor = Color.OrangeRed
            btn_loeschen.Text = "annoncieren"
        Else

            Dim myOleDbConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
            Dim Sqlstring = "UPDATE Ferndisplay SET NichtMehrSichtbar=True WHERE Ausgestrichen=True;"
            Dim mySqlCommand As New OleDbCommand(Sqlstring, myOleDbConnection)
            ' There is no Catch here, so a database error propagates after the connection is
            ' closed.
            Try
            mySqlCommand.Connection.Open()
            Dim AnzahlGelesen As Integer = mySqlCommand.ExecuteScalar
            Finally
            mySqlCommand.Connection.Close()
            mySqlCommand.Dispose()
            End Try
            ' Resets to page 1 and forces the next refresh to redraw even if the sums match.
            OldGesPreis = -1
            AktuelleSeite = 1
            Call ZeigeFerndisplayGrundModus(My.Settings.FerndisplayBonansicht)
        End If
    End Sub

    ''' <summary>
    ''' Wired to Click, SelectedIndexChanged and DoubleClick, so one click can run the update more
    ''' than once. Setting Ausgestrichen again has no further effect.
    ''' </summary>
    Private Sub ListView_Listenansicht_Click(sender As Object, e As EventArgs) Handles ListView_Listenansicht.Click, ListView_Listenansicht.SelectedIndexChanged, ListView_Listenansicht.DoubleClick

        ' Restarts the tick count, so the automatic refresh waits a full interval after each
        ' touch.
        Aktualisierungszaehler = 0

        ' If nothing is selected, ID keeps its previous value and that row is crossed out again.
        If ListView_Listenansicht.SelectedItems.Count > 0 Then
            If Trim(ListView_Listenansicht.SelectedItems(0).Text) <> "" Then
                ' ID is a form-wide field that the undo button later reuses.
                ID = CInt(ListView_Listenansicht.SelectedItems(0).Text)
            Else
                Exit Sub
            End If
        End If
        If ID = 0 Then Exit Sub
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If
        btn_Rueckgaengig.Enabled = True

        Dim myOleDbConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
        Dim Sqlstring = "UPDATE Ferndisplay SET Ausgestrichen=True WHERE ID=" & ID.ToString & ";"
        Dim mySqlCommand As New OleDbCommand(Sqlstring, myOleDbConnection)
        mySqlCommand.Connection.Open()
        Dim AnzahlGelesen As Integer = mySqlCommand.ExecuteScalar
        mySqlCommand.Connection.Close()
        mySqlCommand.Dispose()

        ' The selected row is restyled in place, without a reload. Its sums change on the next
        ' read, because crossed-out rows move into GesPreis.
        If ListView_Listenansicht.SelectedItems.Count > 0 Then
            For zz = 0 To ListView_Listenansicht.SelectedItems(0).SubItems.Count - 1
                ListView_Listenansicht.SelectedItems(0).SubItems(zz).Font = New System.Drawing.Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Strikeout)
                ListView_Listenansicht.SelectedItems(0).SubItems(zz).ForeColor = Color.Gray
                ListView_Listenansicht.SelectedItems(0).SubItems(zz).BackColor = Color.White
            Next
        End If

        btn_Rueckgaengig.Focus()

    End Sub

    ''' <summary>
    ''' A single undo step restores both flags of the last clicked ID. The button stays disabled
    ''' until another row is clicked.
    ''' </summary>
    Private Sub btn_Rueckgaengig_Click(sender As Object, e As EventArgs) Handles btn_Rueckgaengig.Click
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            Call MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If
        btn_Rueckgaengig.Enabled = False
        Dim myOleDbConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
        Dim Sqlstring = "UPDATE Ferndisplay SET Ausgestrichen=False, NichtMehrSichtbar=False  WHERE ID=" & ID.ToString & ";"
        Dim mySqlCommand As New OleDbCommand(Sqlstring, myOleDbConnection)
        mySqlCommand.Connection.Open()
        Dim AnzahlGelesen As Integer = mySqlCommand.ExecuteScalar
        mySqlCommand.Connection.Close()
        mySqlCommand.Dispose()

        ' When a booking number is stored, every row of that booking becomes visible again. The
        ' value is then cleared so this happens only once.
        If LetzteEntfernteBuchungsnummer <> "" Then
            Dim myOleDbConnection2 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
            Dim Sqlstring2 = "UPDATE Ferndisplay SET NichtMehrSichtbar=False  WHERE Buchungsnummer=?;"
            Dim mySqlCommand2 As New OleDbCommand(Sqlstring2, myOleDbConnection2)
            mySqlCommand2.Parameters.AddWithValue("@Buchungsnummer", LetzteEntfernteBuchungsnummer)
            mySqlCommand2.Connection.Open()
            Dim AnzahlGelesen2 As Integer = mySqlCommand2.ExecuteScalar
            mySqlCommand2.Connection.Close()
            mySqlCommand2.Dispose()
            LetzteEntfernteBuchungsnummer = ""
        End If

        Aktualisierungszaehler = 0
        OldGesPreis = -1

        Call ZeigeFerndisplayGrundModus(My.Settings.FerndisplayBonansicht)

    End Sub

    ''' <summary>
    ''' The timer is stopped while it works, so slow database access cannot overlap with the next
    ''' tick. A refresh runs once the tick count reaches the configured setting; for example, with a
    ''' setting of 5 it runs on the fifth tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        oldMaxFerndisplayBuchungen = MaxFerndisplayBuchungen
        Timer1.Enabled = False
        Label_Uhrzeit.Text = Now.ToString("HH:mm:ss")
        Aktualisierungszaehler += 1
        AktualisierungszaehlerGlobal += 1

        ' On every sixteenth tick the sums are invalidated, forcing a full redraw regardless.
        If AktualisierungszaehlerGlobal > 15 Then
            'Global wird regelmäßig neu gezeichnet, da der Grundzustand sich verschoben haben kann
            OldGesPreis = -1
            AktualisierungszaehlerGlobal = 0
        End If

        If Aktualisierungszaehler < My.Settings.FerndisplayAktualisierungSekunden Then
            Timer1.Enabled = True
            Exit Sub
        End If

        Select Case My.Settings.FerndisplayBonansicht
            Case 0
                Call ZeigeBons()
                Label_AnzahlBons.Visible = True
                If Panel_Mengenliste.Visible = True Then ListeArtikelMengen()
            Case 1
                Label_AnzahlBons.Visible = False
                Call ZeigeListe()
        End Select
        Aktualisierungszaehler = 0
        Timer1.Enabled = True

        ' The value captured at the start of the tick is compared after the refresh, and a change
        ' plays the sound.
        If MaxFerndisplayBuchungen <> oldMaxFerndisplayBuchungen Then
            Call PlayFerndisplaySound()
        End If
    End Sub

    Private Sub btn_rechts_Click(sender As Object, e As EventArgs) Handles btn_rechts.Click
        AktuelleSeite += 1
        ' The page number is kept between 1 and 20. Setting OldGesPreis to -1 ensures the new page
        ' is drawn.
        If AktuelleSeite > 20 Then AktuelleSeite = 20
        lbl_seite.Text = ("Seite " & AktuelleSeite.ToString)
        OldGesPreis = -1
        ZeigeBons()
    End Sub

    Private Sub btn_links_Click(sender As Object, e As EventArgs) Handles btn_links.Click
        AktuelleSeite -= 1
        If AktuelleSeite < 1 Then AktuelleSeite = 1
        lbl_seite.Text = ("Seite " & AktuelleSeite.ToString)
        OldGesPreis = -1
        ZeigeBons()
    End Sub

    Private Sub ZeigeAufBildschirm()

        ' A negative screen number turns off screen placement.
        If My.Settings.FerndisplayBildschirmNummer < 0 Then Exit Sub

        Dim myAllScreens As Screen
        Dim iScreenCount As Integer
        Dim iScreenNumber As Integer

        iScreenCount = Screen.AllScreens.Count
        iScreenNumber = My.Settings.FerndisplayBildschirmNummer
        ' An index beyond the connected screens leaves the form where it is.
        If iScreenNumber > iScreenCount - 1 Then Exit Sub
        myAllScreens = Screen.AllScreens(iScreenNumber)
        Me.StartPosition = FormStartPosition.Manual
        ' The form is moved 20 pixels inside the chosen screen before maximizing, so it maximizes
        ' on that screen.
        Me.Location = New Point(myAllScreens.Bounds.X + 20, myAllScreens.Bounds.Y + 20)
        Me.WindowState = FormWindowState.Maximized

    End Sub

    ''' <summary>
    ''' Sets up a compact two-column list with hidden headers. For example, a width of 400 gives 56
    ''' and 340, a total of 396.
    ''' </summary>
    Public Sub ListViewInitialisieren(LV As ListView)
        With LV
            .Clear()
            .Columns.Add("ID", 0, HorizontalAlignment.Left)
            .Columns.Add("Stk.", CInt(.Width * 0.15) - 4, HorizontalAlignment.Center)
            .Columns.Add("Artikel", CInt(.Width * 0.85), HorizontalAlignment.Left)
        End With
        LV.Items.Clear()
        LV.HeaderStyle = ColumnHeaderStyle.None
        LV.Font = New System.Drawing.Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Regular)
    End Sub

End Class
