' Part of the booking form that lets a user pick articles, book them, attach modifier articles to
' a booked line and choose the seat on a table. All methods work on shared lists in
' mdl_Hauptmodul: Artikelliste is the 1-based catalogue up to MaxArtikelAnzahlLoaded, and
' TischArtikelListe holds the table's booked rows up to MaxArtikelAufTischLoaded. Picking an entry
' in ListBox_Artikel sets the current article and turns btn_modifikation into a "buchen" button
' that books it. Choosing "Änderung" for a booked row opens Panel_Aenderungen, whose modifier list
' goes through ListBox_Modifikationen_SelectedIndexChanged into BucheFolgeArtikel, which appends a
' linked row. The chosen seat in Tischteilungsflag is stamped on every new row and drives the
' title and the seat panel; a "mit"/"ohne" prefix must be chosen before the modifier itself.
Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    Public Sub BucheFolgeArtikel(ByVal ArtNr As String, ByVal BuchungsMenge As Double, ByVal HauptArtikelIndex As Integer, ByVal Prefix As String, Optional ByVal Artikelindex As Integer = 0)

        ' Artikelindex 0 means "not given": the catalogue is searched by article number, and if
        ' nothing matches the index stays 0.
        If Artikelindex = 0 Then
            Dim i As Integer
            For i = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
                If ArtNr = mdl_Hauptmodul.Artikelliste(i).Artikelnummer Then
                    Artikelindex = i
                    Exit For
                End If
            Next i
        End If

        ' The main row is flagged as carrying modifiers before its follow row is appended.
        mdl_Hauptmodul.TischArtikelListe(HauptArtikelIndex).Modifyer = True

        ' Every field is written to the slot just past the last row, and the counter is raised
        ' only at the end, so all these writes land in the same new row.
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Preis = mdl_Hauptmodul.Artikelliste(Artikelindex).Preis1
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Steuer = mdl_Hauptmodul.Artikelliste(Artikelindex).Steuer1
        ' Trim drops the leading space when Prefix is empty: Prefix "" gives "Ketchup", Prefix
        ' "ohne" gives "ohne Ketchup".
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Bezeichnung = Trim(Prefix & " " & mdl_Hauptmodul.Artikelliste(Artikelindex).Artikelbezeichnung)
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Artikelnummer = mdl_Hauptmodul.Artikelliste(Artikelindex).Artikelnummer
        ' BuchungsMenge comes from Modifikator_Multiplikator, so an "ohne" modifier is booked with
        ' quantity -1.
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Menge = BuchungsMenge
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).InterneID = mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1
        ' InterneSubID ties the follow row to the row index of its main article, and InterneID is
        ' the new row's own index.
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).InterneSubID = HauptArtikelIndex
        ' The new row goes to the currently selected seat; any seat other than 0 marks the table
        ' as split.
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Untertisch = Tischteilungsflag
        If mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Untertisch <> 0 Then GibtUntertische = True
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Zusatztext = mdl_Hauptmodul.Artikelliste(Artikelindex).Zusatztext
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Speisenfolge = mdl_Hauptmodul.Artikelliste(Artikelindex).Speisenfolge
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Artikelgruppe = mdl_Hauptmodul.Artikelliste(Artikelindex).Artikelgruppe
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Drucker1 = mdl_Hauptmodul.Artikelliste(Artikelindex).Bondrucker1
        mdl_Hauptmodul.TischArtikelListe(mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1).Drucker2 = mdl_Hauptmodul.Artikelliste(Artikelindex).Bondrucker2

        mdl_Hauptmodul.MaxArtikelAufTischLoaded = mdl_Hauptmodul.MaxArtikelAufTischLoaded + 1

    End Sub

    Public Sub AktualisiereArtikelListBox()
        ' Screens wider than 300 get a smaller bold font and narrower ones a larger regular font.
        If mdl_Hauptmodul.Global_Width > 300 Then
            ListBox_Artikel.Font = New System.Drawing.Font("Courier New", 8, FontStyle.Bold)
        Else
            ListBox_Artikel.Font = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
        End If
        ListBox_Artikel.Items.Clear()
        ArtikelSuchauswahlAktiv = 0

        Dim i As Integer
        For i = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
            ' Each entry is the article number padded or cut to 4 characters, then a space, then
            ' the description, so the description always starts at character 6: "12" and "Pils"
            ' give "12   Pils", and "12345" is cut to "1234". The list position plus 1 equals the
            ' catalogue index.
            ListBox_Artikel.Items.Add(Strings.Left(mdl_Hauptmodul.Artikelliste(i).Artikelnummer & "    ", 4) & " " & mdl_Hauptmodul.Artikelliste(i).Artikelbezeichnung)
        Next i
    End Sub

    Private Sub ListBox_Artikel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Artikel.SelectedIndexChanged
        Panel_menue.Height = 0
        Dim ArIndex As Integer
        ' With more than two characters of search text the list is taken to be filtered, so
        ' positions no longer match the catalogue and the article is found by its description
        ' instead.
        If Len(TextBox_Artikelsuche.Text) > 2 Then
            Dim Stri As String = ListBox_Artikel.Items(ListBox_Artikel.SelectedIndex).ToString
            ' Strips the 5-character number-and-space prefix built in AktualisiereArtikelListBox,
            ' e.g. "12   Pils" becomes "Pils"; the first article with that exact description wins.
            Stri = Strings.Right(Stri, Stri.Length - 5)
            Dim i As Integer
            For i = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
                If mdl_Hauptmodul.Artikelliste(i).Artikelbezeichnung = Stri Then
                    ArIndex = i
                    Exit For
                End If
            Next i
        Else
            ' Unfiltered list: position 0 is catalogue entry 1.
            ArIndex = ListBox_Artikel.SelectedIndex + 1
        End If
        If mdl_Hauptmodul.Artikelliste(ArIndex).Artikelnummer = "" Then Exit Sub

        AktuelleArtikelnummer = mdl_Hauptmodul.Artikelliste(ArIndex).Artikelnummer
        AktuelleArtikelbezeichnung = mdl_Hauptmodul.Artikelliste(ArIndex).Artikelbezeichnung
        ' This caption is overwritten below; the last assignment leaves "<number> buchen", which
        ' btn_modifikation_Click looks for.
        btn_modifikation.Text = "Änderung " & AktuelleArtikelbezeichnung

        btn_Modif.Text = "Änderung " & AktuelleArtikelnummer

        ZeigeTitel(AktuelleArtikelbezeichnung)

        btn_modifikation.Text = AktuelleArtikelnummer & " buchen"

    End Sub

    Private Sub btn_modifikation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_modifikation.Click
        ' The button's caption selects its action: "buchen" books the current article once,
        ' "Änderung" opens the modifier panel for the active booking.
        If InStr(btn_modifikation.Text, "buchen") <> 0 Then
            If ListBox_Artikel.Visible = True And AktuelleArtikelnummer <> "" Then
                Dim i As Integer
                For i = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
                    If mdl_Hauptmodul.Artikelliste(i).Artikelnummer = AktuelleArtikelnummer Then
                        ' Books one unit of the first catalogue entry with the current article
                        ' number, then refreshes the booking list.
                        Bucheartikel(i, 1, -1)
                        AktualisiereBuchungsListBox()
                        Exit For
                    End If
                Next i
            End If
        ElseIf InStr(btn_modifikation.Text, "Änderung") <> 0 Then
            If AktiveBuchungsID <> 0 Then
                ZeigeFolgeArtikel(AktiveBuchungsID, 0)
            Else
                MsgBox("Kein Artikel für Änderungen gewählt")
            End If
        End If

    End Sub


    Public Function PreisebenenBerechtigt(ByVal PrEb As String) As Boolean
        ' Every price level is accepted for any input.
        Return True

    End Function


    Public Sub ZeigeTitel(ByVal ArtBez As String)

        Dim SplittString As String : Dim TischString As String
        ' The seat suffix is shown only on a split table: table 12, seat 3 shows "Tisch: 12/3";
        ' seat 0 shows "Tisch: 12".
        If Tischteilungsflag = 0 Then SplittString = "" Else SplittString = "/" & Tischteilungsflag.ToString
        TischString = "Tisch: "

        If ArtBez <> "" Then

            If mdl_Hauptmodul.Demomodus = True Then ArtBez = "DEMO " & ArtBez

            ' A price level other than 0 is added in brackets after the heading text.
            If AktuellePreisebene <> 0 Then
                lbl_Titel.Text = ArtBez & " (" & AktuellePreisebene.ToString & ")" & vbCrLf & TischString & mdl_Hauptmodul.Tischnummer.ToString & SplittString & " " & mdl_Hauptmodul.Tischliste(mdl_Hauptmodul.Tischnummer).Name
            Else
                lbl_Titel.Text = ArtBez & vbCrLf & TischString & mdl_Hauptmodul.Tischnummer.ToString & SplittString & " " & mdl_Hauptmodul.Tischliste(mdl_Hauptmodul.Tischnummer).Name
            End If
        Else
            ' With no heading text, the operator's name is shown in its place.
            If mdl_Hauptmodul.Demomodus = True Then
                lbl_Titel.Text = "DEMO " & mdl_Hauptmodul.PDABediener.Name & vbCrLf & TischString & mdl_Hauptmodul.Tischnummer.ToString & SplittString & " " & mdl_Hauptmodul.Tischliste(mdl_Hauptmodul.Tischnummer).Name
            Else
                lbl_Titel.Text = mdl_Hauptmodul.PDABediener.Name & vbCrLf & TischString & mdl_Hauptmodul.Tischnummer.ToString & SplittString & " " & mdl_Hauptmodul.Tischliste(mdl_Hauptmodul.Tischnummer).Name
            End If
        End If

    End Sub

    Private Sub btn_PlatzAbbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AlleZeigen.Click
        Panel_Sitzplatz.Visible = False
        ' Seat 0 with AlleUnterTischeZeigen set before the refresh shows the rows of all seats as
        ' a list instead of the touch keys.
        Tischteilungsflag = 0
        ZeigeTitel("Alle Plätze anzeigen")
        AlleUnterTischeZeigen = True
        AktualisiereBuchungsListBox()
        Listenansicht = True
        ListBox_Buchung.Visible = True
        Panel_Touchtasten.Visible = False
    End Sub

    Private Sub btn_Platz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Platz0.Click, btn_Platz1.Click, btn_Platz2.Click, btn_Platz3.Click, btn_Platz4.Click, btn_Platz5.Click, btn_Platz6.Click, btn_Platz7.Click, btn_Platz8.Click, btn_Platz9.Click, btn_Platz10.Click

        ' The clicked button's Tag holds its seat number 0 to 10; the title, list and touch keys
        ' then switch to that seat.
        Tischteilungsflag = CInt(CType(sender, Control).Tag)
        ZeigeTitel("Sitzplatz " & Tischteilungsflag.ToString)
        Panel_Sitzplatz.Visible = False
        AlleUnterTischeZeigen = False
        AktualisiereBuchungsListBox()
        Listenansicht = False
        ListBox_Buchung.Visible = False
        Panel_Touchtasten.Visible = True

    End Sub

    Public Sub ZeigeSitzPlatzAuswahl(Optional ByVal NurAnzeigenWennUnterTischeVorhanden As Boolean = False)

        ' GibtUntertische and Sitzplatzbelegt are rebuilt from the booked rows on each call; ReDim
        ' gives slots 0 to 11, all False.
        GibtUntertische = False
        ReDim Sitzplatzbelegt(11)
        Dim i As Integer
        For i = 1 To mdl_Hauptmodul.MaxArtikelAufTischLoaded
            ' A row's Untertisch is used directly as the slot index, so seat numbers must stay
            ' within 0 to 11.
            Sitzplatzbelegt(mdl_Hauptmodul.TischArtikelListe(i).Untertisch) = True
            If mdl_Hauptmodul.TischArtikelListe(i).Untertisch <> 0 Then GibtUntertische = True
        Next i

        ' When the caller asks for it, the panel is skipped on a table where no row is on a seat
        ' other than 0.
        If NurAnzeigenWennUnterTischeVorhanden = True And GibtUntertische = False Then Exit Sub

        ' The panel fills the screen below the title bar.
        Panel_Sitzplatz.Top = Panel_titel.Height
        Panel_Sitzplatz.Left = 0
        Panel_Sitzplatz.Width = mdl_Hauptmodul.Global_Width
        Panel_Sitzplatz.Height = mdl_Hauptmodul.Global_Height - Panel_Sitzplatz.Top

        Dim c As Control
        Dim j As Integer
        For Each c In Panel_Sitzplatz.Controls
            ' Only controls with a Tag are seat buttons; each is captioned with table and seat,
            ' e.g. "Tisch 12/3", and turns yellow if a row is booked on that seat, light yellow if
            ' not.
            If c.Tag <> "" Then
                c.BackColor = Color.LightYellow
                c.Text = "Tisch " & mdl_Hauptmodul.Tischnummer.ToString & "/" & c.Tag
                For j = 0 To 10
                    If Sitzplatzbelegt(j) = True And CInt(c.Tag) = j Then
                        c.BackColor = Color.Yellow
                        Exit For
                    End If
                Next j
            End If
        Next

        Panel_Sitzplatz.Visible = True
    End Sub

    Private Sub btn_Sitzplatz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Sitzplatz.Click
        ListBox_Buchung.Visible = False
        Panel_Touchtasten.Visible = False
        ListBox_Artikel.Visible = False
        TextBox_Artikelsuche.Visible = False
        Panel_menue.Height = 0

        ZeigeSitzPlatzAuswahl(False)
    End Sub

    Public Sub ZeigeFolgeArtikel(ByVal BuchungsNr As Integer, ByVal ArtikelIndex As Integer)
        Dim i As Integer
        ' ArtikelIndex 0 means "look it up" by the booked row's article number.
        If ArtikelIndex = 0 Then
            For i = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
                If mdl_Hauptmodul.TischArtikelListe(BuchungsNr).Artikelnummer = mdl_Hauptmodul.Artikelliste(i).Artikelnummer Then
                    ArtikelIndex = i
                    Exit For
                End If
            Next i
        End If
        ' A row with quantity 0 opens no change panel.
        If mdl_Hauptmodul.TischArtikelListe(BuchungsNr).Menge = 0 Then Exit Sub

        Panel_Aenderungen.Top = 0
        Panel_Aenderungen.Left = 0
        Panel_Aenderungen.Width = mdl_Hauptmodul.Global_Width
        Panel_Aenderungen.Height = mdl_Hauptmodul.Global_Height
        lbl_AenderungsTitel.Text = "Änderung zu " & mdl_Hauptmodul.TischArtikelListe(BuchungsNr).Bezeichnung

        ' The panel is loaded from the booked row; btn_AenderungAbbrechen_Click later writes these
        ' three fields back.
        ComboBox_Sitzplatz.Text = mdl_Hauptmodul.TischArtikelListe(BuchungsNr).Untertisch.ToString
        ComboBox_Gangfolge.Items.Clear()
        ' The blank first entry allows "no course"; courses 1 to 10 follow.
        ComboBox_Gangfolge.Items.Add("")
        For i = 1 To 10
            ComboBox_Gangfolge.Items.Add(mdl_Hauptmodul.Speisenfolgen(i))
        Next i
        ComboBox_Gangfolge.Text = mdl_Hauptmodul.TischArtikelListe(BuchungsNr).Speisenfolge
        TextBox_Zusatztext.Text = mdl_Hauptmodul.TischArtikelListe(BuchungsNr).Zusatztext
        mdl_Hauptmodul.GewaehlteModifikation = ""
        ' Once part of the row has been sent, course, extra text and modifiers are locked; the
        ' seat stays editable.
        If mdl_Hauptmodul.TischArtikelListe(BuchungsNr).MengeSchonGebucht <> 0 Then
            ComboBox_Gangfolge.Enabled = False
            TextBox_Zusatztext.Enabled = False
            ListBox_Modifikationen.Enabled = False
        Else
            ComboBox_Gangfolge.Enabled = True
            TextBox_Zusatztext.Enabled = True
            ListBox_Modifikationen.Enabled = True
        End If

        ' An article's own comma-separated follow-article list takes precedence; without one every
        ' article flagged as a modifier is offered.
        If mdl_Hauptmodul.Artikelliste(ArtikelIndex).FolgeartikelOpt <> "" Then
            ZeigeModifikatoren(mdl_Hauptmodul.Artikelliste(ArtikelIndex).FolgeartikelOpt)
        Else
            ZeigeAlleModifikatoren()
        End If

        Panel_Aenderungen.Visible = True

    End Sub

    Public Sub ZeigeAlleModifikatoren()
        Dim a As Integer : Dim z As Integer
        ListBox_Modifikationen.Items.Clear()
        ' a counts the added entries, so it equals each entry's list position and keeps the two
        ' lookup arrays aligned with ListBox_Modifikationen.
        a = 0
        For z = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
            If mdl_Hauptmodul.Artikelliste(z).Modifikator = True Then
                ListBox_Modifikationen.Items.Add(mdl_Hauptmodul.Artikelliste(z).Artikelbezeichnung)
                mdl_Hauptmodul.FolgeArtikelNummernInListe(a) = mdl_Hauptmodul.Artikelliste(z).Artikelnummer
                mdl_Hauptmodul.FolgeArtikelBezeichnungenInListe(a) = mdl_Hauptmodul.Artikelliste(z).Artikelbezeichnung
                a = a + 1
            End If
        Next z
        ' The trailing blank entry has no array entry of its own written here.
        ListBox_Modifikationen.Items.Add("")

    End Sub

    Public Sub ZeigeModifikatoren(ByVal FolgeString As String)
        ' The appended comma makes the last split token an empty string.
        FolgeString = FolgeString & ","
        Dim a As Integer : Dim z As Integer : Dim t() As String
        t = FolgeString.Split(CChar(","))
        Dim FolgeArtikelBez As String = ""

        ListBox_Modifikationen.Items.Clear()
        ' The number array is reset to 1001 empty slots before filling; the description array is
        ' only overwritten position by position.
        ReDim mdl_Hauptmodul.FolgeArtikelNummernInListe(1000)

        ' Entries follow the order in the list string, and a number listed twice appears twice;
        ' "K1, K2" gives tokens "K1", " K2" and "", trimmed before matching.
        For a = 0 To t.Length - 1
            FolgeArtikelBez = Trim(t(a))
            For z = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
                If FolgeArtikelBez = mdl_Hauptmodul.Artikelliste(z).Artikelnummer Then
                    ListBox_Modifikationen.Items.Add(mdl_Hauptmodul.Artikelliste(z).Artikelbezeichnung)
                    ' Items.Count - 1 is the position of the entry just added, so the arrays match
                    ' the list by index.
                    mdl_Hauptmodul.FolgeArtikelNummernInListe(ListBox_Modifikationen.Items.Count - 1) = mdl_Hauptmodul.Artikelliste(z).Artikelnummer
                    mdl_Hauptmodul.FolgeArtikelBezeichnungenInListe(ListBox_Modifikationen.Items.Count - 1) = mdl_Hauptmodul.Artikelliste(z).Artikelbezeichnung
                End If
            Next z
        Next a

    End Sub


    Private Sub btn_AenderungAbbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AenderungAbbrechen.Click
        ' Writes seat, course and extra text from the panel back into the active booking; CInt
        ' needs the seat box to hold a number.
        mdl_Hauptmodul.TischArtikelListe(AktiveBuchungsID).Untertisch = CInt(ComboBox_Sitzplatz.Text)
        mdl_Hauptmodul.TischArtikelListe(AktiveBuchungsID).Speisenfolge = ComboBox_Gangfolge.Text
        mdl_Hauptmodul.TischArtikelListe(AktiveBuchungsID).Zusatztext = TextBox_Zusatztext.Text
        AktualisiereBuchungsListBox()
        ' A pending "mit"/"ohne" or group prefix is dropped when the panel closes.
        Modifikator_Vorwahl = ""
        Panel_Aenderungen.Visible = False

    End Sub

    Private Sub TextBox_Zusatztext_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Zusatztext.GotFocus
        ' InputPanel1 is enabled only while the extra-text box has focus, and disabled again on
        ' Enter or when focus leaves.
        InputPanel1.Enabled = True
    End Sub
    Private Sub TextBox_Zusatztext_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Zusatztext.KeyUp
        If e.KeyCode = Keys.Enter Then InputPanel1.Enabled = False
    End Sub
    Private Sub TextBox_Zusatztext_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Zusatztext.LostFocus
        InputPanel1.Enabled = False
    End Sub

    Private Sub TextBox_Zusatztext_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Zusatztext.TextChanged

    End Sub

    Private Sub btn_alle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_alle.Click
        ZeigeAlleModifikatoren()
        ' Switching lists clears any pending selection.
        mdl_Hauptmodul.GewaehlteModifikation = ""
    End Sub

    Private Sub btn_Spezifisch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Spezifisch.Click
        Dim i As Integer
        For i = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
            If mdl_Hauptmodul.TischArtikelListe(AktiveBuchungsID).Artikelnummer = mdl_Hauptmodul.Artikelliste(i).Artikelnummer Then
                ' The active booking's article is looked up again to reload its own follow-article
                ' list; an empty list string leaves the list empty.
                ZeigeModifikatoren(mdl_Hauptmodul.Artikelliste(i).FolgeartikelOpt)
                Exit For
            End If
        Next i
        mdl_Hauptmodul.GewaehlteModifikation = ""
    End Sub

    Private Sub ListBox_Modifikationen_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Modifikationen.SelectedIndexChanged
        Dim i As Integer : Dim s As String = ""
        ' SelectedIndex is -1 when nothing is selected.
        If ListBox_Modifikationen.SelectedIndex <> -1 Then
            mdl_Hauptmodul.GewaehlteModifikation = mdl_Hauptmodul.FolgeArtikelNummernInListe(ListBox_Modifikationen.SelectedIndex)
            s = mdl_Hauptmodul.FolgeArtikelBezeichnungenInListe(ListBox_Modifikationen.SelectedIndex)

            ' Entries without an article number, such as the trailing blank, book nothing.
            If Trim(mdl_Hauptmodul.GewaehlteModifikation) = "" Then Exit Sub

            ' A description ending in "*" (over two characters) is a prefix group, not a modifier:
            ' "extra*" sets the prefix "extra " and quantity 1.
            If s.Length > 2 AndAlso Strings.Right(s, 1) = "*" Then

                Modifikator_Vorwahl = Strings.Left(s, Len(s) - 1) & " "
                Modifikator_Multiplikator = 1
                Dim FolgeIndex As Integer = 0 : Dim q As Integer
                For q = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
                    If mdl_Hauptmodul.GewaehlteModifikation = mdl_Hauptmodul.Artikelliste(q).Artikelnummer Then
                        FolgeIndex = q
                        Exit For
                    End If
                Next q

                ' If the group article has its own follow list, the list is replaced by it and
                ' nothing is booked yet; the next pick uses the stored prefix.
                If mdl_Hauptmodul.Artikelliste(FolgeIndex).FolgeartikelOpt <> "" Then
                    ZeigeModifikatoren(mdl_Hauptmodul.Artikelliste(FolgeIndex).FolgeartikelOpt)
                    Exit Sub
                End If

            Else

                For i = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
                    If mdl_Hauptmodul.GewaehlteModifikation = mdl_Hauptmodul.Artikelliste(i).Artikelnummer Then
                        ' The panel title shows the whole modifier being booked, e.g. "Burger ohne
                        ' Zwiebeln".
                        lbl_AenderungsTitel.Text = mdl_Hauptmodul.TischArtikelListe(AktiveBuchungsID).Bezeichnung & " " & Modifikator_Vorwahl & " " & mdl_Hauptmodul.Artikelliste(i).Artikelbezeichnung
                        Exit For
                    End If
                Next i
                ' Books the modifier as a follow row under the active booking with the current
                ' prefix and quantity, then resets prefix and quantity to their plain defaults for
                ' the next pick.
                BucheFolgeArtikel(mdl_Hauptmodul.GewaehlteModifikation, Modifikator_Multiplikator, AktiveBuchungsID, Modifikator_Vorwahl)
                mdl_Hauptmodul.GewaehlteModifikation = ""
                Modifikator_Vorwahl = ""
                Modifikator_Multiplikator = 1
            End If
        End If
    End Sub

    Private Sub btn_mit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_mit.Click
        ' Pressing "mit" twice clears the prefix again; both states book quantity 1.
        If Modifikator_Vorwahl = "mit" Then
            Modifikator_Vorwahl = "" : Modifikator_Multiplikator = 1
        Else
            Modifikator_Vorwahl = "mit" : Modifikator_Multiplikator = 1
        End If
        lbl_AenderungsTitel.Text = mdl_Hauptmodul.TischArtikelListe(AktiveBuchungsID).Bezeichnung & " " & Modifikator_Vorwahl

    End Sub

    Private Sub btn_ohne_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ohne.Click
        ' "ohne" books the next modifier with quantity -1; pressing it again clears the prefix and
        ' restores 1.
        If Modifikator_Vorwahl = "ohne" Then
            Modifikator_Vorwahl = "" : Modifikator_Multiplikator = 1
        Else
            Modifikator_Vorwahl = "ohne" : Modifikator_Multiplikator = -1
        End If
        lbl_AenderungsTitel.Text = mdl_Hauptmodul.TischArtikelListe(AktiveBuchungsID).Bezeichnung & " " & Modifikator_Vorwahl
    End Sub

    Public Sub ShowTischSplitt()
        lbl_SplittTitel.Text = "Tisch splitten / Teilabrechnung"
        Panel_Splitt.Top = 0
        Panel_Splitt.Left = 0
        Panel_Splitt.Width = mdl_Hauptmodul.Global_Width
        Panel_Splitt.Height = mdl_Hauptmodul.Global_Height
        Panel_Splitt.Visible = True
        ComboBox_quellplatz.Text = Tischteilungsflag.ToString
        ' The target seat defaults to one different from the source: seat 1 when the whole table
        ' (0) is shown, otherwise seat 0.
        If Tischteilungsflag = 0 Then
            ComboBox_Zielplatz.Text = "1"
        Else
            ComboBox_Zielplatz.Text = "0"
        End If

        ZeigeSplittListbox()
    End Sub

End Class
