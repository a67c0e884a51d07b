' Renders one order receipt into a tile on the remote display and turns clicks on its rows into
' database updates. BefuelleDisplayContainer walks the shared FerndisplayBuchungen array for one
' booking number and fills the tile's labels and ListView with a header, course separators, main
' rows and follow-up rows. It records the booking number in the delete button's Tag. Each
' ListViewN_MouseClick handler reads that Tag and passes it with its ListView to
' KlickInBonListview. That method reads the row ID from the item text, toggles the row's Abruf or
' Ausgestrichen field in Ferndisplay.bfp, and hides the whole booking once every quantity row is
' crossed out. The row layout written by the fill step decides which rows the click step acts on:
' text "0" for course rows, " " for filler rows, and an empty quantity column for everything
' except main rows.
Option Compare Text

Imports System.IO

Partial Public Class frm_FerndisplayHauptForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Height of the first ListView filled, captured once and then used as the upper limit for
    ''' every tile in simple view, so all tiles are assumed to share one designed height.
    ''' </summary>
    Private StandardListViewhoehe As Integer

#Region "Form Funktionen"
    ''' <summary>
    ''' Fills one tile for BuchungsNr from the in-memory FerndisplayBuchungen array. The header
    ''' comes from the first matching entry; each unshown main entry and its unshown follow-ups
    ''' become list rows. It sets WurdeSchonAngezeigt on every entry it lists and rewrites some link
    ''' IDs, so calling it changes the shared array as well as the tile.
    ''' </summary>
    Public Sub BefuelleDisplayContainer(PanelBon As Panel, LBLTischnummer As Label, LBLRechtsOben As Label, LV As ListView, LBLMinuten As Label, LBLRechtsUnten As Label, BuchungsNr As String, BTNLoeschen As Button, BTNDetails As Button, PanelOben As Panel, PanelUnten As Panel)
        Dim AlteFre As Boolean
        Dim Speisenfolge As String ' letzte Speisenfolge
        Dim Anzahl As Double
        Dim i As Integer
        Dim DoWasser As Boolean
        Dim Erster As Boolean
        Dim Minuten As Integer
        Dim Zeitspanne As TimeSpan
        Dim Zeit As String
        Dim j As Integer
        Dim ZeilenIndex As Integer

        ' An empty booking number means the tile slot is unused, so every label is blanked and the
        ' list, panels and buttons are hidden, the same as LeereDisplayContainer does.
        If BuchungsNr = "" Then
            LBLTischnummer.Text = ""
            LBLRechtsOben.Text = ""
            LBLMinuten.Text = ""
            LBLRechtsUnten.Text = ""
            LV.Visible = False
            PanelOben.Visible = False
            PanelUnten.Visible = False
            BTNLoeschen.Visible = False
            BTNDetails.Visible = False
        Else
            AlteFre = False
            Speisenfolge = ""
            Anzahl = 0
            Erster = True
            DoWasser = False
            ' The list is rebuilt from scratch on each call; Speisenfolge starts empty so the
            ' first main row always gets a course header when course headers are enabled.
            LV.Items.Clear()

            ' The array is scanned from index 1 up to MaxFerndisplayBuchungen, and entries are
            ' shown in array order, so the order of entries for a booking decides row order and
            ' course grouping.
            For i = 1 To MaxFerndisplayBuchungen
                If FerndisplayBuchungen(i).Buchungsnummer = BuchungsNr Then
                    ' Erster makes the header, buttons and shortcut be set only from the first
                    ' matching entry, whatever later entries of the same booking hold.
                    If Erster = True Then
                        If Tischliste(FerndisplayBuchungen(i).Tisch).NameBildschirm <> "" Then
                            LBLTischnummer.Text = Trim(Tischliste(FerndisplayBuchungen(i).Tisch).NameBildschirm & " (T" & FerndisplayBuchungen(i).Tisch.ToString & ")")
                        Else
                            LBLTischnummer.Text = "T " & FerndisplayBuchungen(i).Tisch.ToString
                        End If

                        ' A non-zero pickup number replaces the table text entirely, e.g.
                        ' AusgabeNummer 42 shows "Abholnummer: 42" instead of "T 5".
                        If FerndisplayBuchungen(i).AusgabeNummer <> 0 Then
                            LBLTischnummer.Text = "Abholnummer: " & FerndisplayBuchungen(i).AusgabeNummer.ToString
                        End If

                        'Name und Uhrzeit am Bonkopf
                        Dim BonDatum As DateTime = FerndisplayBuchungen(i).Datum
                        LBLRechtsOben.Text = FerndisplayBuchungen(i).Bediener & vbCrLf & BonDatum.ToString("HH:mm")

                        'Stunden und Minuten im Bon anzeigen
                        Minuten = CInt((Now - BonDatum).TotalMinutes)
                        Zeitspanne = Now - BonDatum
                        Zeit = String.Format("{0:0}:{1:0}", Zeitspanne.TotalHours, Zeitspanne.Minutes)
                        ' Minutes since the first entry's Datum, rounded by CInt to the nearest
                        ' whole minute, e.g. 12.6 minutes shows "13 min".
                        LBLMinuten.Text = Minuten.ToString & " min"
                        LV.Visible = True
                        PanelOben.Visible = True
                        PanelUnten.Visible = True

                        BTNLoeschen.Visible = True
                        ' The booking number stored here is what the ListViewN_MouseClick handlers
                        ' read back and hand to KlickInBonListview as BuNr.
                        BTNLoeschen.Tag = BuchungsNr
                        ' Each tile that finds a matching entry takes the next shortcut character
                        ' and advances the shared TastaturShortcutIndex, so tiles filled in
                        ' sequence get consecutive access keys.
                        BTNLoeschen.Text = "&" & TastaturShortcut(TastaturShortcutIndex)
                        TastaturShortcutIndex += 1
                        BTNDetails.Visible = True
                        ' The Details button carries the table number, not the booking number.
                        BTNDetails.Tag = FerndisplayBuchungen(i).Tisch.ToString

                        Erster = False
                    End If

                    'ListView gleich beim ersten Element formatieren
                    If StandardListViewhoehe = 0 Then
                        ' Only the first call that reaches this point with a zero field sets the
                        ' reference height; later tiles reuse it.
                        StandardListViewhoehe = LV.Height
                    End If

                    ' Only main entries (InterneSubID -1 or 0) not yet shown start a row here;
                    ' follow-up entries are listed only beneath their main entry by the inner loop
                    ' below.
                    If (FerndisplayBuchungen(i).InterneSubID = -1 Or FerndisplayBuchungen(i).InterneSubID = 0) And FerndisplayBuchungen(i).WurdeSchonAngezeigt = False Then


                        '********** SPEISENFOLGE ************************************************************
                        'Neue Speisenfolge hinzufügen
                        If My.Settings.FerndisplaySpeisenfolgen = True And Speisenfolge <> FerndisplayBuchungen(i).Speisenfolge Then
                            ' Course separator row with text "0": KlickInBonListview parses that
                            ' as ID 0 and ignores the click, and its empty quantity column keeps
                            ' it out of the all-crossed-out check.
                            With LV.Items.Add("0")
                                .UseItemStyleForSubItems = False
                                .SubItems.Add("")
                                .SubItems.Add(FerndisplayBuchungen(i).Speisenfolge & ":")
                                For j = 0 To .SubItems.Count - 1
                                    .SubItems(j).Font = New Font(My.Settings.FerndisplayFontName, 8, FontStyle.Regular)
                                    .SubItems(j).ForeColor = Color.Green
                                Next
                            End With
                            ' A header is added whenever the course differs from the previous main
                            ' row of this booking, so courses A, B, A in array order produce three
                            ' headers.
                            Speisenfolge = FerndisplayBuchungen(i).Speisenfolge
                        End If

                        '********** ARTIKELAUSGABE BEI EINER ÄNDERUNG ************************************************************
                        FerndisplayBuchungen(i).WurdeSchonAngezeigt = True
                        ' The item text is the entry's ReserveID; KlickInBonListview parses it
                        ' back as the database ID for its UPDATE statements.
                        With LV.Items.Add(FerndisplayBuchungen(i).ReserveID.ToString)
                            .UseItemStyleForSubItems = False
                            ' Datum is held outside this method and is overwritten for every row,
                            ' so the age checks below always use the timestamp of the row being
                            ' built.
                            Datum = FerndisplayBuchungen(i).Datum
                            .SubItems.Add(FerndisplayBuchungen(i).Menge.ToString)
                            ' Anzahl sums quantities of main and follow-up rows, including
                            ' negative ones, e.g. 2 + 1 + (-1) gives 2.
                            Anzahl += FerndisplayBuchungen(i).Menge

                            '*********** Normale Artikelausgabe **************************************************
                            Dim UntertischText As String = ""
                            ' A sub-table number is appended in brackets, e.g. Untertisch 3 turns
                            ' "Salat" into "Salat [3]"; zero adds nothing.
                            If FerndisplayBuchungen(i).Untertisch <> 0 Then
                                UntertischText = " [" & FerndisplayBuchungen(i).Untertisch.ToString & "]"
                            Else
                                UntertischText = ""
                            End If
                            .SubItems.Add(FerndisplayBuchungen(i).Bezeichnung & UntertischText)
                            '*********** Artikelausgabe Ende *****************************************************

                            '************ Logeinträge wie Fotos und Videos ermöglichen *******************************
                            If Strings.Left(FerndisplayBuchungen(i).Logeintrag, 2) = "#!" And FerndisplayBuchungen(i).Ausgestrichen = False Then
                                ' A log entry starting with "#!" names an image: the two marker
                                ' characters are dropped and ".jpg" added under the data folder's
                                ' Temp directory, e.g. "#!A7" gives Temp\A7.jpg, stored in the
                                ' description column's Tag.
                                .SubItems(2).Tag = Path.Combine(FlexX_Datenverzeichnis, "Temp", Strings.Right(FerndisplayBuchungen(i).Logeintrag, FerndisplayBuchungen(i).Logeintrag.Length - 2)) & ".jpg"
                                ' Crossed-out rows never get the image path or the filler rows.
                                DoWasser = True
                            End If

                            '*********** steht ein Artikel auf der Streichliste, wird er **************************
                            '*********** ausgestrichen dargestellt **************************
                            If FerndisplayBuchungen(i).Ausgestrichen = True Then
                                ' Crossed-out rows are struck through and grey in every column;
                                ' KlickInBonListview tests this font to decide which way to
                                ' toggle.
                                For j = 0 To .SubItems.Count - 1
                                    .SubItems(j).Font = New Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Strikeout)
                                    .SubItems(j).ForeColor = Color.Gray
                                Next
                            Else
                                ' A called-up row is painted with FerndisplayFarbe3, the same
                                ' colour KlickInBonListview compares against when it toggles
                                ' Abruf.
                                If FerndisplayBuchungen(i).Abruf = True Then
                                    For j = 0 To .SubItems.Count - 1
                                        .SubItems(j).Font = New Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Bold)
                                        .SubItems(j).ForeColor = Color.Black
                                        .SubItems(j).BackColor = My.Settings.FerndisplayFarbe3
                                    Next
                                Else
                                    For j = 0 To .SubItems.Count - 1
                                        .SubItems(j).Font = New Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Bold)
                                        .SubItems(j).ForeColor = Color.Black
                                    Next
                                End If
                            End If

                            ' Age colouring applies only to rows that are neither crossed out nor
                            ' called up. With FerndisplayZeitspanne1 = 10 and
                            ' FerndisplayZeitspanne2 = 20, a 15-minute-old row gets Farbe1.
                            If Now() > Datum.AddMinutes(My.Settings.FerndisplayZeitspanne1) And FerndisplayBuchungen(i).Ausgestrichen = False And FerndisplayBuchungen(i).Abruf = False Then
                                For j = 0 To .SubItems.Count - 1
                                    .SubItems(j).BackColor = My.Settings.FerndisplayFarbe1
                                Next
                            End If

                            ' Runs after the first check, so a row older than both limits (25
                            ' minutes in that example) ends with Farbe2.
                            If Now() > Datum.AddMinutes(My.Settings.FerndisplayZeitspanne2) And FerndisplayBuchungen(i).Ausgestrichen = False And FerndisplayBuchungen(i).Abruf = False Then
                                For j = 0 To .SubItems.Count - 1
                                    .SubItems(j).BackColor = My.Settings.FerndisplayFarbe2
                                Next
                            End If

                            ' Negative quantities are shown red over whatever foreground colour
                            ' the styling above chose, including the grey of crossed-out rows.
                            If FerndisplayBuchungen(i).Menge < 0 Then
                                For j = 0 To .SubItems.Count - 1
                                    .SubItems(j).ForeColor = Color.Red
                                Next
                            End If
                        End With

                        ' An image row is followed by five blank rows whose text " " makes
                        ' KlickInBonListview ignore clicks on them.
                        If DoWasser Then
                            For j = 1 To 5
                                With LV.Items.Add(" ")
                                    .UseItemStyleForSubItems = False
                                    .SubItems.Add(" ")
                                    .SubItems.Add(" ")
                                    For ZeilenIndex = 0 To .SubItems.Count - 1
                                        ' Every cell of a filler row is tagged "*" so it can be
                                        ' told apart from real rows.
                                        .SubItems(ZeilenIndex).Tag = "*"
                                    Next
                                End With
                            Next
                            ' Cleared so the next main row starts without filler unless it has its
                            ' own image.
                            DoWasser = False
                        End If


                        '############# Weitere Änderungen unter derselben Positions 1 könnten kommen ##########################################
                        AlteFre = False

                        ' Finds every unshown entry of the same booking whose InterneSubID points
                        ' at this main entry's InterneID and lists it directly below.
                        For j = 1 To MaxFerndisplayBuchungen
                            If FerndisplayBuchungen(i).InterneID = FerndisplayBuchungen(j).InterneSubID And BuchungsNr = FerndisplayBuchungen(j).Buchungsnummer And FerndisplayBuchungen(j).WurdeSchonAngezeigt = False Then

                                '################ Gab es Änderungen zu einer Bestellung mit einer Positions 1 (kein Untertischartikel) ##################
                                AlteFre = True

                                ' The follow-up is relinked to the main entry's ReserveID, which
                                ' matches the value InterneID is set to after this loop, so parent
                                ' and child keep the same link value.
                                FerndisplayBuchungen(j).InterneSubID = FerndisplayBuchungen(i).ReserveID
                                FerndisplayBuchungen(j).WurdeSchonAngezeigt = True

                                '########################## Änderungen sind Nachbestellungen ####################################################
                                With LV.Items.Add(FerndisplayBuchungen(j).ReserveID.ToString)
                                    .UseItemStyleForSubItems = False
                                    Datum = FerndisplayBuchungen(j).Datum
                                    ' The quantity column stays empty and the quantity moves into
                                    ' the text, e.g. "2x Pommes". An empty quantity column keeps
                                    ' follow-up rows out of the completion check in
                                    ' KlickInBonListview.
                                    .SubItems.Add("")
                                    .SubItems.Add(FerndisplayBuchungen(j).Menge.ToString & "x " & FerndisplayBuchungen(j).Bezeichnung)
                                    ' Follow-up quantities count towards the footer total like
                                    ' main rows.
                                    Anzahl += FerndisplayBuchungen(j).Menge

                                    ' Follow-up rows use regular weight instead of bold, and an
                                    ' open one is DarkSlateGray, which sets them apart from their
                                    ' main row.
                                    If FerndisplayBuchungen(j).Ausgestrichen = True Then
                                        For ZeilenIndex = 0 To .SubItems.Count - 1
                                            .SubItems(ZeilenIndex).Font = New Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Strikeout)
                                            .SubItems(ZeilenIndex).ForeColor = Color.Gray
                                        Next
                                    Else
                                        If FerndisplayBuchungen(j).Abruf = True Then
                                            For ZeilenIndex = 0 To .SubItems.Count - 1
                                                .SubItems(ZeilenIndex).Font = New Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Regular)
                                                .SubItems(ZeilenIndex).ForeColor = Color.Black
                                                .SubItems(ZeilenIndex).BackColor = My.Settings.FerndisplayFarbe3
                                            Next
                                        Else
                                            For ZeilenIndex = 0 To .SubItems.Count - 1
                                                .SubItems(ZeilenIndex).Font = New Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Regular)
                                                .SubItems(ZeilenIndex).ForeColor = Color.DarkSlateGray
                                            Next
                                        End If
                                    End If

                                    ' Same age rules as for main rows, using the follow-up's own
                                    ' Datum.
                                    If Now() > Datum.AddMinutes(My.Settings.FerndisplayZeitspanne1) And FerndisplayBuchungen(j).Ausgestrichen = False And FerndisplayBuchungen(j).Abruf = False Then
                                        For ZeilenIndex = 0 To .SubItems.Count - 1
                                            .SubItems(ZeilenIndex).BackColor = My.Settings.FerndisplayFarbe1
                                        Next
                                    End If
                                    If Now() > Datum.AddMinutes(My.Settings.FerndisplayZeitspanne2) And FerndisplayBuchungen(j).Ausgestrichen = False And FerndisplayBuchungen(j).Abruf = False Then
                                        For ZeilenIndex = 0 To .SubItems.Count - 1
                                            .SubItems(ZeilenIndex).BackColor = My.Settings.FerndisplayFarbe2
                                        Next
                                    End If
                                End With
                            End If
                        Next

                        ' Done after the inner loop so the search above still used the old
                        ' InterneID.
                        FerndisplayBuchungen(i).InterneID = FerndisplayBuchungen(i).ReserveID
                    End If

                End If
            Next

            'Liste bei Bedarf höher machen
            'nur wenn in Einstellungen auf einfache Ansicht konfiguriert
            If My.Settings.FerndisplayEinfacheAnsicht = True Then
                ' In simple view the list shrinks to fit its rows plus one spare row, e.g. 4 rows
                ' of 20 px give 100 px.
                Dim NeueLVGroesse As Integer = 0

                If LV.Items.Count > 0 Then
                    NeueLVGroesse = (LV.Items.Count + 1) * LV.Items(0).Bounds.Height
                End If

                ' The computed height never exceeds the reference height; with no rows it is 0 and
                ' the list collapses.
                If NeueLVGroesse < StandardListViewhoehe Then
                    LV.Height = NeueLVGroesse
                Else
                    LV.Height = StandardListViewhoehe
                End If
            End If

            ' Footer shows the booking number and the summed quantity, e.g. "B123" and "3 Artikel"
            ' on two lines.
            LBLRechtsUnten.Text = BuchungsNr & vbCrLf & Anzahl.ToString & " Artikel"
        End If

    End Sub

    ''' <summary>
    ''' Hides and blanks a tile only when BuchungsNr is empty; any other value leaves the tile
    ''' unchanged.
    ''' </summary>
    Public Sub LeereDisplayContainer(PanelBon As Panel, LBLTischnummer As Label, LBLRechtsOben As Label, LV As ListView, LBLMinuten As Label, LBLRechtsUnten As Label, BuchungsNr As String, BTNLoeschen As Button, BTNDetails As Button, PanelOben As Panel, PanelUnten As Panel)
        If BuchungsNr = "" Then
            LBLTischnummer.Text = ""
            LBLRechtsOben.Text = ""
            LBLMinuten.Text = ""
            LBLRechtsUnten.Text = ""
            LV.Visible = False
            PanelOben.Visible = False
            PanelUnten.Visible = False
            BTNLoeschen.Visible = False
            BTNDetails.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Handles a click on a tile row. Filler and course rows only restart the refresh timer.
    ''' Otherwise the row's Abruf or Ausgestrichen state is toggled on screen and in
    ''' Ferndisplay.bfp, depending on btn_loeschen's text, and in crossing-out mode the whole
    ''' booking is hidden once no open quantity row is left.
    ''' </summary>
    Sub KlickInBonListview(LV As ListView, BuNr As String)
        'Wenn Klick, dann Aktualisierungszähler auf 0 setzen
        Aktualisierungszaehler = 0

        'wird geprüft, ob der ausgewählte Eintrag bereits TRANSFERIERTE ist
        'Ist das so, dann ist die gesamte Bestellung abgeschlossen und wird auf TRANSFERIERT gesetzt
        Dim BestellungFertigAnnonciert As Boolean = False

        'Abruf ist immer nur in der Spalte 1 aktiv, da die Positionsnummer 1 immer die Hauptbestellung sein muss
        Dim Abruf As String = "False"

        With LV

            ' Filler rows added after image rows carry the text " " and only restart the timer,
            ' leaving the database unchanged.
            If .SelectedItems(0).Text = " " Then
                ' The early exits here and below skip the delay and list refresh at the end of the
                ' method.
                AktualisierungszaehlerGlobal = 27
                Timer1.Enabled = True
                Exit Sub
            End If

            If .SelectedItems.Count > 0 Then
                ' ID is the ReserveID that BefuelleDisplayContainer wrote as the item text.
                ID = CInt(.SelectedItems(0).Text)
            End If

            ' ID 0 comes from course separator rows, which have no database record to change.
            If ID = 0 Then

                AktualisierungszaehlerGlobal = 27

                'Sicherstellen, dass die Nachrichten nicht länger angezeigt werden als gewünscht
                Timer1.Enabled = True
                Exit Sub

            Else


                ' The delete button's caption selects the mode: "fertig annonciert" toggles the
                ' call-up flag, any other caption toggles crossing out.
                If btn_loeschen.Text = "fertig annonciert" Then

                    If .SelectedItems.Count > 0 Then
                        Dim DatenZurIDholenAnsicht As OleDb.OleDbCommand
                        Dim DbVerbindungAnsicht As OleDb.OleDbConnection
                        Dim SqlCommandAnsicht As String
                        Dim AusgestrichenIndex As Integer
                        Dim ZeilenIndex As Integer

                        ' The current background decides the direction: a Farbe3 row is reset to
                        ' white and stored as not called up; any other colour, including an age
                        ' colour, becomes Farbe3 and is stored as called up.
                        If .SelectedItems(0).SubItems(0).BackColor = My.Settings.FerndisplayFarbe3 Then
                            For ZeilenIndex = 0 To .SelectedItems(0).SubItems.Count - 1
                                .SelectedItems(0).SubItems(ZeilenIndex).Font = New Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Bold)
                                .SelectedItems(0).SubItems(ZeilenIndex).ForeColor = Color.Black
                                .SelectedItems(0).SubItems(ZeilenIndex).BackColor = Color.White
                            Next
                            Abruf = "false"
                        Else
                            For ZeilenIndex = 0 To .SelectedItems(0).SubItems.Count - 1
                                .SelectedItems(0).SubItems(ZeilenIndex).Font = New Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Bold)
                                .SelectedItems(0).SubItems(ZeilenIndex).ForeColor = Color.Black
                                .SelectedItems(0).SubItems(ZeilenIndex).BackColor = My.Settings.FerndisplayFarbe3
                            Next
                            Abruf = "true"
                        End If

                        DbVerbindungAnsicht = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
                        ' The lowercase true/false literal and the numeric ID are inserted
                        ' straight into the statement text for the Jet engine.
                        SqlCommandAnsicht = "UPDATE Ferndisplay SET Abruf=" & Abruf & " WHERE ID=" & ID.ToString & ";"
                        DatenZurIDholenAnsicht = New OleDb.OleDbCommand(SqlCommandAnsicht, DbVerbindungAnsicht)
                        DatenZurIDholenAnsicht.Connection.Open()
                        AusgestrichenIndex = CInt(DatenZurIDholenAnsicht.ExecuteScalar())
                        DatenZurIDholenAnsicht.Connection.Close()
                        DatenZurIDholenAnsicht.Dispose()
                    End If

                    ' The display is rebuilt after a call-up change; the completion check below
                    ' does not run in this mode.
                    ZeigeFerndisplayGrundModus(My.Settings.FerndisplayBonansicht)
                Else
                    ' Crossing out can be undone, so the undo button is enabled before anything
                    ' changes.
                    btn_Rueckgaengig.Enabled = True

                    Dim SqlCommand As String = ""

                    '###########################################################################################

                    Dim AusgestrichenIndex As Integer
                    Dim ZeilenIndex As Integer

                    If .SelectedItems.Count > 0 Then
                        ' The first column's font decides the toggle: a struck row is restored to
                        ' bold black, any other row is struck through. Both paths set a white
                        ' background, so age colours disappear until the next redraw.
                        If .SelectedItems(0).SubItems(0).Font.Strikeout = True Then
                            SqlCommand = "UPDATE Ferndisplay SET Ausgestrichen=False WHERE ID=" & ID.ToString & ";"

                            For ZeilenIndex = 0 To .SelectedItems(0).SubItems.Count - 1
                                .SelectedItems(0).SubItems(ZeilenIndex).Font = New Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Bold)
                                .SelectedItems(0).SubItems(ZeilenIndex).ForeColor = Color.Black
                                .SelectedItems(0).SubItems(ZeilenIndex).BackColor = Color.White
                            Next
                        Else
                            SqlCommand = "UPDATE Ferndisplay SET Ausgestrichen=True WHERE ID=" & ID.ToString & ";"

                            For ZeilenIndex = 0 To .SelectedItems(0).SubItems.Count - 1
                                .SelectedItems(0).SubItems(ZeilenIndex).Font = New Font(My.Settings.FerndisplayFontName, My.Settings.FerndisplayFontGroesse, FontStyle.Strikeout)
                                .SelectedItems(0).SubItems(ZeilenIndex).ForeColor = Color.Gray
                                .SelectedItems(0).SubItems(ZeilenIndex).BackColor = Color.White
                            Next
                        End If
                    End If


                    Dim DbVerbindungAnsicht As OleDb.OleDbConnection
                    Dim SqlCommandAnsicht As OleDb.OleDbCommand

                    ' SqlCommand stays empty when no row is selected, and then no update is sent.
                    If SqlCommand <> "" Then
                        DbVerbindungAnsicht = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
                        SqlCommandAnsicht = New OleDb.OleDbCommand(SqlCommand, DbVerbindungAnsicht)
                        SqlCommandAnsicht.Connection.Open()
                        AusgestrichenIndex = CInt(SqlCommandAnsicht.ExecuteScalar())
                        SqlCommandAnsicht.Connection.Close()
                        SqlCommandAnsicht.Dispose()
                        SqlCommand = ""
                    End If

                    '###########################################################################################
                    'Wird überprüft, ob alle Artikel durchgestrichenworden sind
                    'Sind alle Artikel durchgestrichenworden, wird die übergeordnete Bestellung in der DB
                    'auf Cancel gesetzt
                    'Die Datenkennung wird hierbei mit überprüft falls mehrere Displays an ein und derselben
                    'DB angeschlossen sind

                    For i As Integer = 0 To LV.Items.Count - 1
                        ' Only rows with visible text in the quantity column count, which means
                        ' main rows; course headers, follow-ups and filler rows have an empty or
                        ' blank column there. Finding one open row sets the flag to True.
                        If LV.Items(i).SubItems(1).Font.Strikeout = False And Trim(LV.Items(i).SubItems(1).Text) <> "" Then
                            'Es wurde gefunden, dass noch eine Bestellung vorhanden ist, deswegen kann nicht auf Transferiert gesetzt werden
                            BestellungFertigAnnonciert = True
                            Exit For
                        End If
                    Next

                    'Es wurde nichts gefunden, also sind ALLE Bestellungen unter dem Tisch abgearbeitet
                    'Nun wird der ganze Tisch ausgeblendet
                    If BestellungFertigAnnonciert = False Then
                        ' A red flash, forced onto the screen by Refresh, marks the tile just
                        ' before the booking disappears.
                        LV.BackColor = Color.Red
                        LV.Refresh()

                        DbVerbindungAnsicht = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
                        ' OleDb binds "?" placeholders by position, so the parameters must be
                        ' added in the same order as they appear in the statement.
                        SqlCommand = "UPDATE Ferndisplay SET NichtMehrSichtbar=True WHERE Ferndisplaykennung=? and Buchungsnummer=?;"
                        SqlCommandAnsicht = New OleDb.OleDbCommand(SqlCommand, DbVerbindungAnsicht)
                        SqlCommandAnsicht.Parameters.AddWithValue("@Ferndisplaykennung", My.Settings.FerndisplayKennung & "")
                        SqlCommandAnsicht.Parameters.AddWithValue("@Buchungsnummer", BuNr & "")
                        SqlCommandAnsicht.Connection.Open()
                        AusgestrichenIndex = CInt(SqlCommandAnsicht.ExecuteScalar())
                        SqlCommandAnsicht.Connection.Close()
                        SqlCommandAnsicht.Dispose()

                        'Um zu forcieren, dass die Liste passiert wird
                        OldGesPreis = -1
                        ' Paging restarts at the first page because the finished booking leaves
                        ' the set of tiles.
                        AktuelleSeite = 1

                        ZeigeFerndisplayGrundModus(My.Settings.FerndisplayBonansicht)
                        ' The removed booking number is remembered for other code to use.
                        LetzteEntfernteBuchungsnummer = BuNr
                        LV.BackColor = Color.White

                    End If

                End If
            End If
        End With


        ' After a short pause the bon and quantity lists are refreshed, but only in bon view 0
        ' while the quantity panel is visible.
        Warte(0.1)
        If My.Settings.FerndisplayBonansicht = 0 And Panel_Mengenliste.Visible = True Then
            ZeigeBons()
            ListeArtikelMengen()
        End If
        ' Focus moves to the undo button so the last change can be reversed at once.
        btn_Rueckgaengig.Focus()
    End Sub

    ''' <summary>
    ''' Each list handler first checks that the data folder is reachable, reports the register as
    ''' offline if it is not, and otherwise passes its list and the booking number from the matching
    ''' delete button's Tag.
    ''' </summary>
    Private Sub ListView3_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView3.MouseClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If

        KlickInBonListview(ListView3, btn_loeschen3.Tag.ToString)
    End Sub

    Private Sub ListView4_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView4.MouseClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If

        KlickInBonListview(ListView4, btn_loeschen4.Tag.ToString)
    End Sub

    ''' <summary>
    ''' From ListView5 onward the handlers are also attached to MouseDoubleClick, unlike the ones
    ''' for ListView3 and ListView4.
    ''' </summary>
    Private Sub ListView5_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView5.MouseClick, ListView5.MouseDoubleClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If

        KlickInBonListview(ListView5, btn_loeschen5.Tag.ToString)
    End Sub

    Private Sub ListView6_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView6.MouseClick, ListView6.MouseDoubleClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If

        KlickInBonListview(ListView6, btn_loeschen6.Tag.ToString)
    End Sub

    Private Sub ListView7_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView7.MouseClick, ListView7.MouseDoubleClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If

        KlickInBonListview(ListView7, btn_loeschen7.Tag.ToString)
    End Sub

    Private Sub ListView8_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView8.MouseClick, ListView8.MouseDoubleClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If

        KlickInBonListview(ListView8, btn_loeschen8.Tag.ToString)
    End Sub

    Private Sub ListView9_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView9.MouseClick, ListView9.MouseDoubleClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If

        KlickInBonListview(ListView9, btn_loeschen9.Tag.ToString)
    End Sub

    Private Sub ListView10_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView10.MouseClick, ListView10.MouseDoubleClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If

        KlickInBonListview(ListView10, btn_loeschen10.Tag.ToString)
    End Sub

    Private Sub ListView11_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView11.MouseClick, ListView11.MouseDoubleClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If

        KlickInBonListview(ListView11, btn_loeschen11.Tag.ToString)
    End Sub

    Private Sub ListView12_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView12.MouseClick, ListView12.MouseDoubleClick
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Kasse offline", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lbl_seite.Text = "Kasse offline"
            Exit Sub
        End If

        KlickInBonListview(ListView12, btn_loeschen12.Tag.ToString)
    End Sub
#End Region

End Class
