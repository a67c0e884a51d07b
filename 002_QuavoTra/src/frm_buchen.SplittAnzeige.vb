' Builds kitchen or bar tickets for one printer from the current table's article list, and drives
' the split view that shows two seats (sub-tables) of a table side by side. Both halves work on
' the shared TischArtikelListe, indexed 1 to 1000. Ticket building uses the per-entry
' AngezeigtTemp flag to take each entry at most once. The split view sets TischTeilungsFlag to a
' seat, calls ZeigeArtikelListe, then clones the rows of ListView_Buchung into the left or right
' list. Option Compare Text makes string tests such as Zieldrucker = Drucker1 ignore case.
Option Compare Text
Imports System.Math
Imports System.Printing
Imports System.Drawing.Printing
Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects every entry with an unbooked quantity whose Drucker1 or Drucker2 equals
    ''' Zieldrucker, then passes the rows to BonErstellen. This gives one ticket per main article
    ''' when the printer has EinzelbonsProArtikelnummer set, and one ticket for all such articles
    ''' otherwise. A main article is an entry whose InterneSubID is -1 or 0. Its modifications, the
    ''' entries whose InterneSubID equals its InterneID, follow it directly on the same ticket. The
    ''' printed quantity is Menge minus MengeSchonGebucht, so Menge 3 with 1 already booked prints
    ''' 2.
    ''' </summary>
    Public Sub BonAufFolgendenDruckerAusgeben(ByVal Zieldrucker As String, ByVal TiN As Integer, ByVal DruckerIndex As Integer)
        'Für alle Artikel gleicher Drucker pro Artikel erstellen

        Dim GleicherDrucker As Boolean

        ' Kept in a form-level field, set before any ticket is built in this call.
        AktuellerBelegDruckerIndex = DruckerIndex

        ' The setting is padded with a space on each side, so a setting of "**" turns a
        ' modification "Salt" into " ** Salt".
        SpeisenaenderungsKuerzel = " " & My.Settings.SpeisenaenderungsKuerzel & " "

        ' Clears every marker from earlier calls. Without this, entries taken for another printer
        ' would be skipped here, because the filters below only pick entries whose AngezeigtTemp
        ' is False.
        For n As Integer = 1 To 1000
            TischArtikelListe(n).AngezeigtTemp = False
        Next

        ' A fresh Panel, passed only to BonErstellen and disposed once all tickets for this
        ' printer are done.
        Dim e As New Panel
        Dim DruckStruc As New DruckStructure

        If DruckerHardware(DruckerIndex).EinzelbonsProArtikelnummer = True Then
            'Einzelbons wurde ausgewählt, also für jeden Artikel mit entsprechendem Drucker ein Bon
            For n As Integer = 1 To 1000
                ' Reset for each outer index, so a ticket is printed only for an index that itself
                ' matched as a main article.
                GleicherDrucker = False
                'Kopfdaten
                DruckStruc.Bedienername = Bediener(BedienerIndex).Name
                DruckStruc.Bedienernummer = BedienerIndex
                DruckStruc.DruckerFuerInternenBeleg = Zieldrucker
                DruckStruc.Bonnummer = Tischliste(TiN).Buchungs_ID
                DruckStruc.Datum = Now
                DruckStruc.Kundennummer = Tischliste(TiN).Kundennummer
                DruckStruc.Gastname = Tischliste(TiN).Kundenname
                DruckStruc.Rechnungsnummer = 0   'Nur für Rechnungsdrucke wichtig
                DruckStruc.Tischnummer = TiN
                DruckStruc.Checkindatum = Tischliste(TiN).Erstellungsdatum
                DruckStruc.Stationskennung = My.Settings.Stationskennung
                DruckStruc.Ausgabenummer = Tischliste(TiN).Ausgabenummer

                Dim x As Integer = 1

                ' ReDim without Preserve creates empty slots 0 to 1000. Rows from the previous
                ' ticket cannot carry over, and slot 0 stays unused because x starts at 1.
                ReDim DruckStruc.DruckArtikel(1000)

                ' All parts must hold. The quantity must not be fully booked, the entry must not
                ' yet be taken, it must be a main article, and one of its two printer names must
                ' equal Zieldrucker.
                If TischArtikelListe(n).Menge <> TischArtikelListe(n).MengeSchonGebucht And TischArtikelListe(n).AngezeigtTemp = False And (TischArtikelListe(n).InterneSubID = -1 Or TischArtikelListe(n).InterneSubID = 0) And (Zieldrucker = (TischArtikelListe(n).Drucker1) Or Zieldrucker = (TischArtikelListe(n).Drucker2)) Then
                    DruckStruc.DruckArtikel(x).Artikelbezeichnung = (TischArtikelListe(n).Bezeichnung)
                    DruckStruc.DruckArtikel(x).Artikelnummer = TischArtikelListe(n).Artikelnummer
                    DruckStruc.DruckArtikel(x).Menge = TischArtikelListe(n).Menge - TischArtikelListe(n).MengeSchonGebucht
                    DruckStruc.DruckArtikel(x).Preis = TischArtikelListe(n).Preis
                    DruckStruc.DruckArtikel(x).Steuer = TischArtikelListe(n).Steuer
                    DruckStruc.DruckArtikel(x).Zusatztext = TischArtikelListe(n).Zusatztext
                    DruckStruc.DruckArtikel(x).Speisenfolge = TischArtikelListe(n).Speisenfolge
                    DruckStruc.DruckArtikel(x).HandschriftlichBildName = TischArtikelListe(n).HandschriftlichBildName
                    DruckStruc.DruckArtikel(x).Untertisch = TischArtikelListe(n).Untertisch
                    DruckStruc.DruckArtikel(x).InterneID = TischArtikelListe(n).InterneID
                    DruckStruc.DruckArtikel(x).InterneSubID = TischArtikelListe(n).InterneSubID
                    ' Marking the entry keeps it off any later ticket in this call, including
                    ' being picked up as someone's modification.
                    TischArtikelListe(n).AngezeigtTemp = True
                    x = x + 1
                    ' Only set when a main article matched, so a printer with nothing pending gets
                    ' no empty ticket.
                    GleicherDrucker = True
                    'Hier suchen nach InterneSubID gleich der InterneID vom vorher gefundenen Artikel
                    For i As Integer = 1 To 1000
                        If TischArtikelListe(i).Menge <> TischArtikelListe(i).MengeSchonGebucht And TischArtikelListe(i).AngezeigtTemp = False And TischArtikelListe(i).InterneSubID = TischArtikelListe(n).InterneID Then
                            DruckStruc.DruckArtikel(x).Artikelbezeichnung = SpeisenaenderungsKuerzel & (TischArtikelListe(i).Bezeichnung)
                            DruckStruc.DruckArtikel(x).Artikelnummer = TischArtikelListe(i).Artikelnummer
                            DruckStruc.DruckArtikel(x).Menge = TischArtikelListe(i).Menge - TischArtikelListe(i).MengeSchonGebucht
                            DruckStruc.DruckArtikel(x).Preis = TischArtikelListe(i).Preis
                            DruckStruc.DruckArtikel(x).Steuer = TischArtikelListe(i).Steuer
                            DruckStruc.DruckArtikel(x).Zusatztext = TischArtikelListe(i).Zusatztext
                            ' The course (Speisenfolge) comes from the main article, not the
                            ' modification, so the modification stays in the same course as the
                            ' line it changes.
                            DruckStruc.DruckArtikel(x).Speisenfolge = TischArtikelListe(n).Speisenfolge
                            DruckStruc.DruckArtikel(x).HandschriftlichBildName = TischArtikelListe(i).HandschriftlichBildName
                            DruckStruc.DruckArtikel(x).Untertisch = TischArtikelListe(i).Untertisch
                            DruckStruc.DruckArtikel(x).InterneID = TischArtikelListe(i).InterneID
                            DruckStruc.DruckArtikel(x).InterneSubID = TischArtikelListe(i).InterneSubID
                            TischArtikelListe(i).AngezeigtTemp = True
                            x = x + 1
                        End If
                    Next
                End If
                'Drucken
                If GleicherDrucker = True Then
                    ' Each pass prints at most one main article plus its modifications.
                    BonErstellen(Report, e, False, DruckStruc)
                End If
            Next

            ' Disposed only after the loop, since every BonErstellen call in the loop gets the
            ' same panel.
            e.Dispose()
            DruckStruc = Nothing
        Else 'Wenn nicht Einzelbons eingeschaltet
            'Für alle Artikel gleicher Drucker ein Bon!

            'Kopfdaten
            DruckStruc.Bedienername = Bediener(BedienerIndex).Name
            DruckStruc.Bedienernummer = BedienerIndex
            DruckStruc.DruckerFuerInternenBeleg = Zieldrucker
            DruckStruc.Bonnummer = Tischliste(TiN).Buchungs_ID
            DruckStruc.Datum = Now
            DruckStruc.Kundennummer = Tischliste(TiN).Kundennummer
            DruckStruc.Gastname = Tischliste(TiN).Kundenname
            DruckStruc.Rechnungsnummer = 0   'Nur für Rechnungsdrucke wichtig
            DruckStruc.Tischnummer = TiN
            DruckStruc.Checkindatum = Tischliste(TiN).Erstellungsdatum
            DruckStruc.Stationskennung = My.Settings.Stationskennung
            DruckStruc.Ausgabenummer = Tischliste(TiN).Ausgabenummer

            ' x is the next free row on the ticket; y walks the source list from 1 to 1000.
            Dim x As Integer = 1
            Dim y As Integer = 1

            ' Each source entry is marked once taken, so at most 1000 rows are filled, which fits
            ' indices 1 to 1000.
            ReDim DruckStruc.DruckArtikel(1000)

            Do Until y > 1000
                ' Same selection rule as the per-article branch: unbooked, not yet taken, main
                ' article, and printed on Zieldrucker.
                If TischArtikelListe(y).Menge <> TischArtikelListe(y).MengeSchonGebucht And TischArtikelListe(y).AngezeigtTemp = False And (TischArtikelListe(y).InterneSubID = -1 Or TischArtikelListe(y).InterneSubID = 0) And (Zieldrucker = (TischArtikelListe(y).Drucker1) Or Zieldrucker = (TischArtikelListe(y).Drucker2)) Then
                    DruckStruc.DruckArtikel(x).Artikelbezeichnung = (TischArtikelListe(y).Bezeichnung)
                    DruckStruc.DruckArtikel(x).Artikelnummer = TischArtikelListe(y).Artikelnummer
                    DruckStruc.DruckArtikel(x).Menge = TischArtikelListe(y).Menge - TischArtikelListe(y).MengeSchonGebucht
                    DruckStruc.DruckArtikel(x).Preis = TischArtikelListe(y).Preis
                    DruckStruc.DruckArtikel(x).Steuer = TischArtikelListe(y).Steuer
                    DruckStruc.DruckArtikel(x).Zusatztext = TischArtikelListe(y).Zusatztext
                    DruckStruc.DruckArtikel(x).Speisenfolge = TischArtikelListe(y).Speisenfolge
                    DruckStruc.DruckArtikel(x).HandschriftlichBildName = TischArtikelListe(y).HandschriftlichBildName
                    DruckStruc.DruckArtikel(x).Untertisch = TischArtikelListe(y).Untertisch
                    DruckStruc.DruckArtikel(x).InterneID = TischArtikelListe(y).InterneID
                    DruckStruc.DruckArtikel(x).InterneSubID = TischArtikelListe(y).InterneSubID
                    TischArtikelListe(y).AngezeigtTemp = True
                    x = x + 1
                    ' GleicherDrucker starts False from its declaration and is never reset in this
                    ' branch. One matching article is enough to print the ticket.
                    GleicherDrucker = True
                    'Hier suchen nach InterneSubID gleich der InterneID vom vorher gefundenen Artikel
                    For i As Integer = 1 To 1000
                        ' Modifications are matched by InterneSubID = InterneID of the main
                        ' article at y. They are taken regardless of their own printer.
                        If TischArtikelListe(i).Menge <> TischArtikelListe(i).MengeSchonGebucht And TischArtikelListe(i).AngezeigtTemp = False And TischArtikelListe(i).InterneSubID = TischArtikelListe(y).InterneID Then
                            DruckStruc.DruckArtikel(x).Artikelbezeichnung = SpeisenaenderungsKuerzel & (TischArtikelListe(i).Bezeichnung)
                            DruckStruc.DruckArtikel(x).Artikelnummer = TischArtikelListe(i).Artikelnummer
                            DruckStruc.DruckArtikel(x).Menge = TischArtikelListe(i).Menge - TischArtikelListe(i).MengeSchonGebucht
                            DruckStruc.DruckArtikel(x).Preis = TischArtikelListe(i).Preis
                            DruckStruc.DruckArtikel(x).Steuer = TischArtikelListe(i).Steuer
                            DruckStruc.DruckArtikel(x).Zusatztext = TischArtikelListe(i).Zusatztext
                            ' As above, the modification inherits the main article's course.
                            DruckStruc.DruckArtikel(x).Speisenfolge = TischArtikelListe(y).Speisenfolge
                            DruckStruc.DruckArtikel(x).HandschriftlichBildName = TischArtikelListe(i).HandschriftlichBildName
                            DruckStruc.DruckArtikel(x).Untertisch = TischArtikelListe(i).Untertisch
                            DruckStruc.DruckArtikel(x).InterneID = TischArtikelListe(i).InterneID
                            DruckStruc.DruckArtikel(x).InterneSubID = TischArtikelListe(i).InterneSubID
                            TischArtikelListe(i).AngezeigtTemp = True
                            x = x + 1
                        End If
                    Next
                End If
                y = y + 1
            Loop
            ' One call prints the combined ticket, and only if at least one article matched.
            If GleicherDrucker = True Then
                BonErstellen(Report, e, False, DruckStruc)
            End If

            e.Dispose()
            DruckStruc = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Opens the handwriting dialog for the last booked position. The image name joins the table
    ''' and position, so table 12 position 5 gives "B12_5".
    ''' </summary>
    Private Sub btn_grafisch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_grafisch.Click

        Panel_modifizieren.Visible = False
        HandschriftlichBildName = "B" & Tischnummer.ToString & "_" & LetzteBuchungsPosition.ToString

        frm_Handschriftlich.ShowDialog()

        ' If the name is empty after the dialog, the position is left unchanged. Otherwise the
        ' position is flagged as modified, keeps the image name, and the buttons and list are
        ' refreshed.
        If HandschriftlichBildName <> "" Then
            TischArtikelListe(LetzteBuchungsPosition).Modifyer = True
            TischArtikelListe(LetzteBuchungsPosition).HandschriftlichBildName = HandschriftlichBildName
            ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
            ZeigeArtikelListe()
        End If
        ' Focus is moved to btn_focus so the handwriting button does not keep it.
        btn_focus.Focus()
    End Sub

    Private Sub TextBox_Individuell_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Individuell.TextChanged

    End Sub

    Private Sub btn_vorschauschliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_vorschauschliessen.Click
        Close()
    End Sub

    ''' <summary>
    ''' Every keypad button passes its own caption, so the caption decides which character
    ''' ZeigeZiffernBlockInhalt receives.
    ''' </summary>
    Private Sub btn_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_7.Click
        ZeigeZiffernBlockInhalt(DirectCast(sender, Control).Text)
    End Sub

    Private Sub btn_8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_8.Click
        ZeigeZiffernBlockInhalt(DirectCast(sender, Control).Text)
    End Sub

    Private Sub btn_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_9.Click
        ZeigeZiffernBlockInhalt(DirectCast(sender, Control).Text)
    End Sub

    Private Sub btn_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_4.Click
        ZeigeZiffernBlockInhalt(DirectCast(sender, Control).Text)
    End Sub

    Private Sub btn_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_5.Click
        ZeigeZiffernBlockInhalt(DirectCast(sender, Control).Text)
    End Sub

    Private Sub btn_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_6.Click
        ZeigeZiffernBlockInhalt(DirectCast(sender, Control).Text)
    End Sub

    Private Sub btn_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_3.Click
        ZeigeZiffernBlockInhalt(DirectCast(sender, Control).Text)
    End Sub

    Private Sub btn_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_2.Click
        ZeigeZiffernBlockInhalt(DirectCast(sender, Control).Text)
    End Sub

    Private Sub btn_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1.Click
        ZeigeZiffernBlockInhalt(DirectCast(sender, Control).Text)
    End Sub

    Private Sub btn_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_0.Click
        ZeigeZiffernBlockInhalt(DirectCast(sender, Control).Text)
    End Sub

    ''' <summary>
    ''' The decimal key also sends its caption, so the character shown on the button is what gets
    ''' entered.
    ''' </summary>
    Private Sub btn_komma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_komma.Click
        ZeigeZiffernBlockInhalt(DirectCast(sender, Control).Text)
    End Sub


    ''' <summary>
    ''' Leaves the split view. ZeigeSplittAnzeige leaves ZeigeKompletteTischteilung False and
    ''' TischTeilungsFlag at the right-hand seat, so both are reset before the main list is rebuilt.
    ''' </summary>
    Private Sub btn_SplittSchliessen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_SplittSchliessen.Click
        ListView_Buchung.Visible = True
        ZeigeKompletteTischteilung = True
        TischTeilungsFlag = 0
        ListviewSchmal()
        ZeigeArtikelListe()
        ' The three booking areas and the main list are restored, and both split panels are
        ' hidden.
        Panel_Bereich0.Enabled = True
        Panel_Bereich1.Enabled = True
        Panel_Bereich2.Enabled = True
        Panel_Splitt.Visible = False
        Panel_HinterSplitt.Visible = False
        Tischliste(Tischnummer).MultiTisch = True 'Achtung es darf nur erlaubt werden ab 2 Leuten zu Splitten!!!
    End Sub

    ''' <summary>
    ''' Rebuilds both split lists for the seats ListeLinks and ListeRechts, with defaults 0 and 1.
    ''' Each side is filled by setting TischTeilungsFlag to its seat, calling ZeigeArtikelListe, and
    ''' cloning the rows of ListView_Buchung. On return, TischTeilungsFlag holds ListeRechts and
    ''' ListView_Buchung holds that seat's rows.
    ''' </summary>
    Public Sub ZeigeSplittAnzeige(Optional ByVal ListeLinks As Integer = 0, Optional ByVal ListeRechts As Integer = 1)
        lbl_links.Text = ListeLinks.ToString
        lbl_rechts.Text = ListeRechts.ToString
        lbl_quelle.Text = "Quelle: Tisch " & Tischnummer.ToString & "/" & ListeLinks.ToString

        ' With no target table typed in, the target is the current table. Table 7 with right seat
        ' 2 then shows "Ziel: Tisch 7/2".
        If TextBox_MengeZielTisch.Text = "" Then
            ZielSplittTischNummer = Tischnummer
        End If

        lbl_ziel.Text = "Ziel: Tisch " & ZielSplittTischNummer.ToString & "/" & ListeRechts.ToString
        ' The same seat on both sides would make moving items meaningless, so both lists are
        ' disabled in that case.
        If ListeLinks = ListeRechts Then
            ListView_links.Enabled = False
            ListView_rechts.Enabled = False
        Else
            ListView_links.Enabled = True
            ListView_rechts.Enabled = True
        End If

        ZeigeKompletteTischteilung = False
        With ListView_links
            ' Clear removes columns as well as items, so the twelve columns are added again on
            ' every call. Only Artikel, St. and Preis have a width. The zero-width columns keep
            ' their places so the cloned sub-items line up by index.
            .Clear()
            .Columns.Add("ID", 0, HorizontalAlignment.Left)
            .Columns.Add("PLU", 0, HorizontalAlignment.Left)
            .Columns.Add("Artikel", 255, HorizontalAlignment.Left)

            .Columns.Add("St.", 50, HorizontalAlignment.Center)
            .Columns.Add("Preis", 90, HorizontalAlignment.Right)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)

            .Columns.Add("Drucker1", 0, HorizontalAlignment.Left)
            .Columns.Add("Drucker2", 0, HorizontalAlignment.Left)
        End With

        ' Font size 14 and grid lines off are applied to the main booking list, the source of the
        ' copies, not to ListView_links.
        ListviewFontSize = 14
        ListView_Buchung.Font = New System.Drawing.Font("Tahoma", ListviewFontSize)
        ListView_Buchung.GridLines = False

        ' Selects the left seat before the refresh whose result is copied just below.
        TischTeilungsFlag = ListeLinks

        ZeigeArtikelListe()

        ' The copy takes whatever ListView_Buchung holds right after ZeigeArtikelListe ran for the
        ' left seat.
        CopyListView(ListView_Buchung, ListView_links)

        With ListView_rechts

            ' The right list is reset the same way, with the same column layout, so its clones
            ' line up too.
            .Clear()
            .Columns.Add("ID", 0, HorizontalAlignment.Left)
            .Columns.Add("PLU", 0, HorizontalAlignment.Left)
            .Columns.Add("Artikel", 255, HorizontalAlignment.Left)

            .Columns.Add("St.", 50, HorizontalAlignment.Center)
            .Columns.Add("Preis", 90, HorizontalAlignment.Right)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)

            .Columns.Add("Drucker1", 0, HorizontalAlignment.Left)
            .Columns.Add("Drucker2", 0, HorizontalAlignment.Left)

        End With

        ListviewFontSize = 14
        ListView_Buchung.Font = New System.Drawing.Font("Tahoma", ListviewFontSize)
        ListView_Buchung.GridLines = False

        ' Switches the shared seat filter to the right seat. The left copy is already done, so
        ' this overwrite is safe for it.
        TischTeilungsFlag = ListeRechts

        ZeigeArtikelListe()

        ' The right list now gets the rows of ListView_Buchung as refreshed for the right seat.
        CopyListView(ListView_Buchung, ListView_rechts)


        'Alle Untertische aktivieren
        Dim UntertischVorhanden(10) As Boolean

        ReDim UntertischVorhanden(10)

        ' Any entry with a non-empty Artikelnummer counts, whatever its quantity. Its Untertisch
        ' must lie between 0 and 10, the bounds of UntertischVorhanden.
        For i = 1 To 1000
            If TischArtikelListe(i).Artikelnummer <> "" Then
                UntertischVorhanden(TischArtikelListe(i).Untertisch) = True
            End If
        Next

        'Links
        If UntertischVorhanden(0) = True Then
            ' Seats that have articles show dark grey with white text; empty seats show white with
            ' black text.
            btnl_0.BackColor = Color.FromArgb(64, 64, 64)
            btnl_0.ForeColor = Color.White
        Else
            btnl_0.BackColor = Color.White
            btnl_0.ForeColor = Color.Black
        End If

        If UntertischVorhanden(1) = True Then
            btnl_1.BackColor = Color.FromArgb(64, 64, 64)
            btnl_1.ForeColor = Color.White
        Else
            btnl_1.BackColor = Color.White
            btnl_1.ForeColor = Color.Black
        End If

        If UntertischVorhanden(2) = True Then
            btnl_2.BackColor = Color.FromArgb(64, 64, 64)
            btnl_2.ForeColor = Color.White
        Else
            btnl_2.BackColor = Color.White
            btnl_2.ForeColor = Color.Black
        End If

        If UntertischVorhanden(3) = True Then
            btnl_3.BackColor = Color.FromArgb(64, 64, 64)
            btnl_3.ForeColor = Color.White
        Else
            btnl_3.BackColor = Color.White
            btnl_3.ForeColor = Color.Black
        End If

        If UntertischVorhanden(4) = True Then
            btnl_4.BackColor = Color.FromArgb(64, 64, 64)
            btnl_4.ForeColor = Color.White
        Else
            btnl_4.BackColor = Color.White
            btnl_4.ForeColor = Color.Black
        End If

        If UntertischVorhanden(5) = True Then
            btnl_5.BackColor = Color.FromArgb(64, 64, 64)
            btnl_5.ForeColor = Color.White
        Else
            btnl_5.BackColor = Color.White
            btnl_5.ForeColor = Color.Black
        End If

        If UntertischVorhanden(6) = True Then
            btnl_6.BackColor = Color.FromArgb(64, 64, 64)
            btnl_6.ForeColor = Color.White
        Else
            btnl_6.BackColor = Color.White
            btnl_6.ForeColor = Color.Black
        End If

        If UntertischVorhanden(7) = True Then
            btnl_7.BackColor = Color.FromArgb(64, 64, 64)
            btnl_7.ForeColor = Color.White
        Else
            btnl_7.BackColor = Color.White
            btnl_7.ForeColor = Color.Black
        End If

        If UntertischVorhanden(8) = True Then
            btnl_8.BackColor = Color.FromArgb(64, 64, 64)
            btnl_8.ForeColor = Color.White
        Else
            btnl_8.BackColor = Color.White
            btnl_8.ForeColor = Color.Black
        End If

        If UntertischVorhanden(9) = True Then
            btnl_9.BackColor = Color.FromArgb(64, 64, 64)
            btnl_9.ForeColor = Color.White
        Else
            btnl_9.BackColor = Color.White
            btnl_9.ForeColor = Color.Black
        End If

        If UntertischVorhanden(10) = True Then
            btnl_10.BackColor = Color.FromArgb(64, 64, 64)
            btnl_10.ForeColor = Color.White
        Else
            btnl_10.BackColor = Color.White
            btnl_10.ForeColor = Color.Black
        End If


        'Rechts
        If UntertischVorhanden(0) = True Then
            ' The right-hand buttons use the same presence table, so both rows always show the
            ' same seats as occupied.
            btnr_0.BackColor = Color.FromArgb(64, 64, 64)
            btnr_0.ForeColor = Color.White
        Else
            btnr_0.BackColor = Color.White
            btnr_0.ForeColor = Color.Black
        End If

        If UntertischVorhanden(1) = True Then
            btnr_1.BackColor = Color.FromArgb(64, 64, 64)
            btnr_1.ForeColor = Color.White
        Else
            btnr_1.BackColor = Color.White
            btnr_1.ForeColor = Color.Black
        End If

        If UntertischVorhanden(2) = True Then
            btnr_2.BackColor = Color.FromArgb(64, 64, 64)
            btnr_2.ForeColor = Color.White
        Else
            btnr_2.BackColor = Color.White
            btnr_2.ForeColor = Color.Black
        End If

        If UntertischVorhanden(3) = True Then
            btnr_3.BackColor = Color.FromArgb(64, 64, 64)
            btnr_3.ForeColor = Color.White
        Else
            btnr_3.BackColor = Color.White
            btnr_3.ForeColor = Color.Black
        End If

        If UntertischVorhanden(4) = True Then
            btnr_4.BackColor = Color.FromArgb(64, 64, 64)
            btnr_4.ForeColor = Color.White
        Else
            btnr_4.BackColor = Color.White
            btnr_4.ForeColor = Color.Black
        End If

        If UntertischVorhanden(5) = True Then
            btnr_5.BackColor = Color.FromArgb(64, 64, 64)
            btnr_5.ForeColor = Color.White
        Else
            btnr_5.BackColor = Color.White
            btnr_5.ForeColor = Color.Black
        End If

        If UntertischVorhanden(6) = True Then
            btnr_6.BackColor = Color.FromArgb(64, 64, 64)
            btnr_6.ForeColor = Color.White
        Else
            btnr_6.BackColor = Color.White
            btnr_6.ForeColor = Color.Black
        End If

        If UntertischVorhanden(7) = True Then
            btnr_7.BackColor = Color.FromArgb(64, 64, 64)
            btnr_7.ForeColor = Color.White
        Else
            btnr_7.BackColor = Color.White
            btnr_7.ForeColor = Color.Black
        End If

        If UntertischVorhanden(8) = True Then
            btnr_8.BackColor = Color.FromArgb(64, 64, 64)
            btnr_8.ForeColor = Color.White
        Else
            btnr_8.BackColor = Color.White
            btnr_8.ForeColor = Color.Black
        End If

        If UntertischVorhanden(9) = True Then
            btnr_9.BackColor = Color.FromArgb(64, 64, 64)
            btnr_9.ForeColor = Color.White
        Else
            btnr_9.BackColor = Color.White
            btnr_9.ForeColor = Color.Black
        End If

        If UntertischVorhanden(10) = True Then
            btnr_10.BackColor = Color.FromArgb(64, 64, 64)
            btnr_10.ForeColor = Color.White
        Else
            btnr_10.BackColor = Color.White
            btnr_10.ForeColor = Color.Black
        End If

        ' The caption names the right seat, so seat 3 gives "Schließen und Artikel von Platz 3
        ' anzeigen".
        btn_TeilmengenAnzeigen.Text = "Schließen und Artikel von Platz " & ListeRechts.ToString & " anzeigen"

    End Sub

    ''' <summary>
    ''' Appends clones of every item in lv1 to lv2 and never clears lv2, so callers clear the target
    ''' first. Cloning is needed because a ListViewItem can belong to only one ListView at a time.
    ''' </summary>
    Private Sub CopyListView(ByVal lv1 As ListView, ByVal lv2 As ListView)

        For Each sourceitem As ListViewItem In lv1.Items
            Dim newItem As ListViewItem = DirectCast(sourceitem.Clone(), ListViewItem)
            lv2.Items.Add(newItem)
        Next


    End Sub

    ''' <summary>
    ''' Each left seat button stores its seat in FlagLinks and redraws with the current FlagRechts.
    ''' With FlagRechts 1, btnl_3 calls ZeigeSplittAnzeige(3, 1).
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnl_0.Click
        FlagLinks = 0
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnl_1.Click
        FlagLinks = 1
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnl_2.Click
        FlagLinks = 2
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnl_3.Click
        FlagLinks = 3
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnl_4.Click
        FlagLinks = 4
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnl_5.Click
        FlagLinks = 5
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnl_6.Click
        FlagLinks = 6
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnl_7.Click
        FlagLinks = 7
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnl_8.Click
        FlagLinks = 8
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button17_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnl_9.Click
        FlagLinks = 9
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    ''' <summary>
    ''' Seat 10 is the highest seat, matching the upper bound of the presence table in
    ''' ZeigeSplittAnzeige.
    ''' </summary>
    Private Sub Button13_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnl_10.Click
        FlagLinks = 10
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

End Class
