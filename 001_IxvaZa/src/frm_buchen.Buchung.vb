' Handles the booking screen for one table. Every booked line lives in the shared
' TischArtikelListe array, and its slot index doubles as its InterneID. Bucheartikel appends
' lines, following the active price level and adding any follow-on articles.
' AktualisiereBuchungsListBox renders the lines into the list and rebuilds BuchungsID, which maps
' each visible row back to a slot. The selection handler uses that map to set AktiveBuchungsID,
' which Storno and the modification buttons act on, so the map must be rebuilt after any change to
' the slots. The "Fertig" key sends the table with SendTable and closes the form only if sending
' succeeds.
Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    Private Sub btn_SchnellEbene4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_SchnellEbene4.Click

        ' The same button has two roles depending on its caption: "Fertig" finishes the table, and
        ' any other caption opens the touch keys of menu level 4.
        If btn_SchnellEbene4.Text = "Fertig" Then
            Panel_menue.Height = 0
            ' Collapses the menu and repaints before SendTable runs, so the screen is redrawn
            ' while the UI thread is blocked by the send.
            Refresh()

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim ErgebnisBuchung As String
            ErgebnisBuchung = SendTable(Tischnummer)

            ' SendTable returns a non-empty string on failure. The form then stays open with the
            ' booking still in memory, so the user can press "Fertig" again.
            If Not (ErgebnisBuchung = "") Then
                MsgBox(GlobalCommError)
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Exit Sub
            End If
            Me.Close()
        Else
            ZeigeTouchScreenTasten(MenueEbenen(4))
            Panel_menue.Height = 0
        End If

    End Sub

    Private Sub btn_Gebuchtes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Gebuchtes.Click
        Listenansicht = True
        ListBox_Buchung.Visible = True
        Panel_Touchtasten.Visible = False
    End Sub
    Private Sub ListBox_Tische_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Tastenansicht_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Tastenansicht.Click
        ' Returns from the list view to the key view. It also refreshes the modification captions,
        ' because a list selection may have changed the current article.
        Listenansicht = False
        ListBox_Buchung.Visible = False
        Panel_Touchtasten.Visible = True
        TextBox_Artikelsuche.Visible = False
        btn_modifikation.Text = "Änderung " & AktuelleArtikelbezeichnung
        btn_Modif.Text = "Änderung " & AktuelleArtikelnummer
    End Sub
    Private Sub btn_Storno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Storno.Click
        Dim i As Integer
        ' AktiveBuchungsID 0 means no row is selected; selecting the total row also leaves it at
        ' 0.
        If Not AktiveBuchungsID = 0 Then

            If PDABediener.SofortstornoVerbieten = True Then
                MsgBox("Sie besitzen weder Storno- noch Sofortstornorechte!")
                Exit Sub
            Else
                ' The empty branch is the allowed case: some of the quantity is not yet sent, so
                ' it can be cancelled without the cancellation right. Example: Menge 3 and
                ' MengeSchonGebucht 2 passes; Menge 2 and MengeSchonGebucht 2 without StornoRecht
                ' is refused.
                If (TischArtikelListe(AktiveBuchungsID).Menge > TischArtikelListe(AktiveBuchungsID).MengeSchonGebucht) Then
                ElseIf Not (PDABediener.StornoRecht = True) And (TischArtikelListe(AktiveBuchungsID).Menge >= 0) Then
                    MsgBox("Sie besitzen keine Stornorechte für bereits verbuchte Artikel!")
                    Exit Sub

                End If

            End If

            ZeigeTitel("Storno " & TischArtikelListe(AktiveBuchungsID).Bezeichnung)

            ' Each press cancels exactly one unit.
            TischArtikelListe(AktiveBuchungsID).Menge = TischArtikelListe(AktiveBuchungsID).Menge - 1
            ' Sets InterneSubID to -1, which detaches the line from any parent, so the list view
            ' nests it under no other line.
            TischArtikelListe(AktiveBuchungsID).InterneSubID = -1

            ' Once the line reaches zero, every line attached to it (InterneSubID equal to its
            ' InterneID) is also set to zero. The selection is then cleared, because the zeroed
            ' line is no longer a sensible target.
            If TischArtikelListe(AktiveBuchungsID).Menge = 0 Then

                ' Scans the fixed range 1 to 1000 rather than only the loaded entries, so attached
                ' lines anywhere in the array are reached.
                For i = 1 To 1000
                    If TischArtikelListe(i).InterneSubID = TischArtikelListe(AktiveBuchungsID).InterneID Then
                        TischArtikelListe(i).Menge = 0
                    End If
                Next

                AktiveBuchungsID = 0
                btn_modifikation.Text = "Änderung"
                btn_Modif.Text = "Änderung"
            End If

            ' Rebuilds the rows and BuchungsID so the new quantities show and the row-to-slot map
            ' stays correct.
            AktualisiereBuchungsListBox()
        End If
    End Sub

    Private Sub btn_xX_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Switches to the key view and shows touch key level 1 with the menu collapsed.
        Listenansicht = False
        ListBox_Buchung.Visible = False
        Panel_Touchtasten.Visible = True
        ZeigeTouchScreenTasten(1)
        Panel_menue.Height = 0
    End Sub

    ''' <summary>
    ''' Rebuilds both booking list boxes from TischArtikelListe. Main lines come first, each
    ''' followed by its attached lines, then a total row. Filling BuchungsID in step with the rows
    ''' is what lets the selection handler map a row index back to a slot.
    ''' </summary>
    Public Sub AktualisiereBuchungsListBox()
        Dim ArtikelBez As String
        Dim BuchungsMenge As String
        Dim Preis As Double
        Dim GesamtMenge As Double
        Dim EintragsNummer As Integer
        Dim zeilenCounter As Integer
        Dim subtisch As String
        Dim Staffelung As String

        Dim ArtikelBez1 As String

        Staffelung = ""
        BuchungsMenge = ""
        ArtikelBez = ""
        ArtikelBez1 = ""
        Preis = 0
        GesamtMenge = 0
        EintragsNummer = 0
        subtisch = ""
        ' Reallocates BuchungsID, so every slot not filled below stays 0. This includes the slot
        ' matching the total row.
        ReDim BuchungsID(1000)
        MaxArtikelEintraege = 0

        Dim i As Integer

        GlobalGesamtSumme = 0

        ' This first pass finds the highest used slot and sums the whole table into
        ' GlobalGesamtSumme, whatever the sub-table. It also resets AngezeigtTemp, which the
        ' second pass uses to avoid listing a line twice.
        For i = 1 To 1000
            If TischArtikelListe(i).Artikelnummer <> "" Then
                MaxArtikelEintraege = i
                GlobalGesamtSumme = GlobalGesamtSumme + TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
            End If
            TischArtikelListe(i).AngezeigtTemp = False
        Next
        'Anpassung der ListBox auf akt. Bildschirmgrösse
        ListBox_Buchung.Top = Panel_titel.Height
        ListBox_Buchung.Left = 0
        ListBox_Buchung.Width = Global_Width

        ' Simplifies to btn_Tastenansicht.Top - ListBox_Buchung.Top + 5, so the list reaches 5
        ' pixels past the top edge of that button. Example: button top 250 and title height 30
        ' give a height of 225.
        ListBox_Buchung.Height = Global_Height - ListBox_Buchung.Top - (Global_Height - btn_Tastenansicht.Top) + 5

        ' On wider screens the font is bold and smaller. A long list (over 25 rows wide, over 20
        ' narrow) drops one more point so more rows fit.
        If Global_Width > 300 Then
            If MaxArtikelEintraege > 25 Then
                ListBox_Buchung.Font = New Font("Courier New", 8, FontStyle.Bold)
            Else
                ListBox_Buchung.Font = New Font("Courier New", 9, FontStyle.Bold)

            End If
        Else
            If MaxArtikelEintraege > 20 Then
                ListBox_Buchung.Font = New Font("Courier New", 10, FontStyle.Regular)
            Else
                ListBox_Buchung.Font = New Font("Courier New", 11, FontStyle.Regular)
            End If
        End If

        zeilenCounter = 0
        ListBox_Buchung.Items.Clear()
        Dim ArtikelStaffelung2 As String
        ArtikelStaffelung2 = ""
        For i = 1 To MaxArtikelEintraege

            ' Shows a line only if it belongs to the current sub-table, or if all sub-tables are
            ' wanted, and it was not already listed as an attached line. Lines with quantity 0
            ' still pass this test.
            If Not TischArtikelListe(i).Artikelnummer = "" And (Tischteilungsflag = TischArtikelListe(i).Untertisch Or AlleUnterTischeZeigen) And Not TischArtikelListe(i).AngezeigtTemp Then
                Preis = Preis + TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
                GesamtMenge = GesamtMenge + TischArtikelListe(i).Menge

                ' A "!" marks lines whose quantity differs from the quantity already sent, which
                ' means they have unsent changes.
                If TischArtikelListe(i).Menge <> TischArtikelListe(i).MengeSchonGebucht Then
                    Staffelung = "!"
                Else
                    Staffelung = ""
                End If
                If TischArtikelListe(i).Untertisch Then
                    subtisch = "#" & TischArtikelListe(i).Untertisch.ToString & " "
                Else
                    subtisch = ""
                End If

                ' Right-aligns the quantity in two characters plus a space. Example: 5 becomes " 5
                ' " and 12 becomes "12 ". Anything above 99 becomes "## " because it would not
                ' fit.
                BuchungsMenge = " " & TischArtikelListe(i).Menge.ToString
                BuchungsMenge = Strings.Right(BuchungsMenge, 2) & " "
                If TischArtikelListe(i).Menge > 99 Then
                    BuchungsMenge = "## "
                End If
                ' Pads or cuts the prefix and name to exactly 20 characters, then adds a space, so
                ' the price column lines up in the fixed-width font.
                ArtikelBez = Strings.Left(subtisch & Staffelung & TischArtikelListe(i).Bezeichnung & Space(20), 20) & " "

                ' Right-aligns the unit price in six characters. Example: 3.5 becomes "  3.50".
                ArtikelBez1 = Strings.Right(Space(6) & FormatNumber(TischArtikelListe(i).Preis, 2), 6)

                ' An extra text, including the voucher marker added in Bucheartikel, turns the
                ' trailing space into "+".
                If Not TischArtikelListe(i).Zusatztext = "" Then
                    ArtikelBez = Strings.Left(ArtikelBez, 20) & "+"
                End If

                ListBox_Buchung.Items.Add(BuchungsMenge & ArtikelBez & ArtikelBez1)
                ' Stores the slot index (InterneID) under the row number, so row 0 maps to the
                ' first shown line.
                BuchungsID(zeilenCounter) = TischArtikelListe(i).InterneID
                zeilenCounter = zeilenCounter + 1

                TischArtikelListe(i).ListIndex = EintragsNummer
                EintragsNummer = EintragsNummer + 1

                TischArtikelListe(i).AngezeigtTemp = True

                Dim h As Integer
                ' Lists the non-zero lines attached to this one directly beneath it, indented by
                ' three spaces. A line is nested only if its parent is reached first. An attached
                ' line in an earlier slot is listed at top level by the outer loop instead.
                For h = 1 To MaxArtikelEintraege
                    If TischArtikelListe(h).AngezeigtTemp = False And Not TischArtikelListe(h).Menge = 0 Then
                        If TischArtikelListe(i).InterneID = TischArtikelListe(h).InterneSubID And TischArtikelListe(i).Untertisch = TischArtikelListe(h).Untertisch Then
                            Preis = Preis + TischArtikelListe(h).Menge * TischArtikelListe(h).Preis
                            GesamtMenge = GesamtMenge + TischArtikelListe(h).Menge

                            If TischArtikelListe(h).Menge <> TischArtikelListe(h).MengeSchonGebucht Then
                                Staffelung = "!"
                            Else
                                Staffelung = ""
                            End If
                            BuchungsMenge = " " & TischArtikelListe(h).Menge.ToString
                            BuchungsMenge = Strings.Right(BuchungsMenge, 2) & " "
                            If TischArtikelListe(h).Menge > 99 Then
                                BuchungsMenge = "## "
                            End If

                            ' Reuses subtisch from the parent, which matches because the test
                            ' above requires the same Untertisch. The name field here is 19
                            ' characters and carries no "+" marker.
                            ArtikelBez = Strings.Left(subtisch & Staffelung & TischArtikelListe(h).Bezeichnung & Space(19), 19) & " "

                            ArtikelBez1 = Strings.Right(Space(6) & FormatNumber(TischArtikelListe(h).Preis, 2), 6)

                            ListBox_Buchung.Items.Add("   " + BuchungsMenge + ArtikelBez + ArtikelBez1)
                            BuchungsID(zeilenCounter) = TischArtikelListe(h).InterneID
                            zeilenCounter = zeilenCounter + 1
                            TischArtikelListe(h).ListIndex = EintragsNummer
                            EintragsNummer = EintragsNummer + 1
                            TischArtikelListe(h).AngezeigtTemp = True
                        End If
                    End If
                Next
            End If
        Next

        ' The total row has no BuchungsID entry of its own, so its slot stays 0.
        ListBox_Buchung.Items.Add("   GESAMTSUMME: " + FormatNumber(Preis, 2))

        ' Mirrors every row except the total into the small list and selects the last row, which
        ' is the most recently listed line. If there are no lines, the loop does nothing and
        ' SelectedIndex -1 leaves the list unselected.
        If TastenOpfern Then
            ListBox_Buchung_Klein.Items.Clear()
            If Global_Width > 300 Then
                ListBox_Buchung_Klein.Font = New Font("Courier New", 9, FontStyle.Bold)
            Else
                ListBox_Buchung_Klein.Font = New Font("Courier New", 11, FontStyle.Regular)
            End If

            For i = 0 To ListBox_Buchung.Items.Count - 2 ' letzte Zeile ignorieren 
                ListBox_Buchung_Klein.Items.Add(ListBox_Buchung.Items(i).ToString)
            Next
            ListBox_Buchung_Klein.SelectedIndex = ListBox_Buchung_Klein.Items.Count - 1

        End If
        ' Unlike GlobalGesamtSumme, this total covers only the lines that passed the sub-table
        ' filter.
        GlobalUnterTischGesamtSumme = Preis
    End Sub

    Private Sub ListBox_Buchung_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Buchung.SelectedIndexChanged
        Panel_menue.Height = 0

        If ListBox_Buchung.SelectedIndex < 0 Then Exit Sub

        ' Row index to slot via the map built in AktualisiereBuchungsListBox. For the total row
        ' this yields 0.
        AktiveBuchungsID = BuchungsID(ListBox_Buchung.SelectedIndex)

        ' Leaves when the selected slot has no name. AktiveBuchungsID is already set at this
        ' point, but the captions and title are left unchanged.
        If TischArtikelListe(AktiveBuchungsID).Bezeichnung = "" Then Exit Sub

        AktuelleArtikelnummer = TischArtikelListe(AktiveBuchungsID).Artikelnummer
        AktuelleArtikelbezeichnung = TischArtikelListe(AktiveBuchungsID).Bezeichnung

        btn_modifikation.Text = "Änderung " & AktuelleArtikelbezeichnung
        btn_Modif.Text = "Änderung " & AktuelleArtikelnummer

        ZeigeTitel(AktuelleArtikelbezeichnung)

    End Sub
    ''' <summary>
    ''' Writes a new line into the slot after MaxArtikelAufTischLoaded, then advances that counter.
    ''' HauptArtikelIndex is stored as the parent link, -1 meaning none. The value -2 marks an
    ''' internal follow-on booking.
    ''' </summary>
    Public Sub Bucheartikel(ByVal ArtikelIndex As Integer, ByVal BuchungsMenge As Double, Optional ByVal HauptArtikelIndex As Integer = -1)

        Dim Fehlerflag As Boolean
        Dim NoGutschein As Boolean
        Dim Folgeartikel() As String
        Dim Folgeartikeltemp As String
        Dim i, j As Integer

        Fehlerflag = False
        NoGutschein = False
        ' A follow-on booking is stored as an unattached line (-1). The flag makes it stop after
        ' the record is written.
        If HauptArtikelIndex = -2 Then
            Fehlerflag = True
            HauptArtikelIndex = -1
        End If

        ' With a price level active, Berechnung 0 to 4 picks the matching alternative price and
        ' tax (Preis2 to Preis6). Any reason set in NoGutschein falls back to the base price
        ' Preis1 and the plain name.
        If Not AktuellePreisebene <= 0 Then

            Select Case Preisebenen(AktuellePreisebene).Berechnung

                Case 0 ' Artikel P2 prüfen
                    If Artikelliste(ArtikelIndex).Preis2 = 0 Then NoGutschein = True
                    TischArtikelListe(MaxArtikelAufTischLoaded + 1).Preis = Artikelliste(ArtikelIndex).Preis2
                    TischArtikelListe(MaxArtikelAufTischLoaded + 1).Steuer = Artikelliste(ArtikelIndex).Steuer2
                Case 1 ' Artikel P3
                    If Artikelliste(ArtikelIndex).Preis3 = 0 Then NoGutschein = True
                    TischArtikelListe(MaxArtikelAufTischLoaded + 1).Preis = Artikelliste(ArtikelIndex).Preis3
                    TischArtikelListe(MaxArtikelAufTischLoaded + 1).Steuer = Artikelliste(ArtikelIndex).Steuer3
                Case 2 ' Artikel P4
                    If Artikelliste(ArtikelIndex).Preis4 = 0 Then NoGutschein = True
                    TischArtikelListe(MaxArtikelAufTischLoaded + 1).Preis = Artikelliste(ArtikelIndex).Preis4
                    TischArtikelListe(MaxArtikelAufTischLoaded + 1).Steuer = Artikelliste(ArtikelIndex).Steuer4
                Case 3 ' Artikel P5
                    If Artikelliste(ArtikelIndex).Preis5 = 0 Then NoGutschein = True
                    TischArtikelListe(MaxArtikelAufTischLoaded + 1).Preis = Artikelliste(ArtikelIndex).Preis5
                    TischArtikelListe(MaxArtikelAufTischLoaded + 1).Steuer = Artikelliste(ArtikelIndex).Steuer5
                Case 4 ' Artikel P6
                    If Artikelliste(ArtikelIndex).Preis6 = 0 Then NoGutschein = True
                    TischArtikelListe(MaxArtikelAufTischLoaded + 1).Preis = Artikelliste(ArtikelIndex).Preis6
                    TischArtikelListe(MaxArtikelAufTischLoaded + 1).Steuer = Artikelliste(ArtikelIndex).Steuer6
                Case 5 ' Artikel P1 mit Prozentabzug
                    If Preisebenen(AktuellePreisebene).Prozentabzug = 0 Or Preisebenen(AktuellePreisebene).Prozentabzug > 100 Then
                        NoGutschein = True
                    Else
                        ' Percentage off the base price. Example: Preis1 10 and Prozentabzug 20
                        ' give 10 / 100 * 80 = 8. A discount of 0 or over 100 falls back to the
                        ' base price instead.
                        TischArtikelListe(MaxArtikelAufTischLoaded + 1).Preis = (Artikelliste(ArtikelIndex).Preis1 / 100 * (100 - Preisebenen(AktuellePreisebene).Prozentabzug))
                        TischArtikelListe(MaxArtikelAufTischLoaded + 1).Steuer = Artikelliste(ArtikelIndex).Steuer1
                    End If
            End Select

            ' Gueltigkeit 1 restricts the price level to one article group, and 2 applies it to
            ' every group except that one.
            Select Case Preisebenen(AktuellePreisebene).Gueltigkeit
                Case 1 ' Preisebene ist für Artikelgruppe gültig
                    If Not (Preisebenen(AktuellePreisebene).Artikelgruppe = Artikelliste(ArtikelIndex).Artikelgruppe) Then
                        NoGutschein = True
                    End If
                Case 2 ' Preisebene ist für Artikelgruppe ungültig
                    If Preisebenen(AktuellePreisebene).Artikelgruppe = Artikelliste(ArtikelIndex).Artikelgruppe Then
                        NoGutschein = True
                    End If

            End Select

            If NoGutschein Then
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Preis = Artikelliste(ArtikelIndex).Preis1
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Steuer = Artikelliste(ArtikelIndex).Steuer1
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Bezeichnung = Artikelliste(ArtikelIndex).Artikelbezeichnung
            Else
                ' Trim removes the spaces left over when Prefix or Suffix is blank.
                TischArtikelListe(MaxArtikelAufTischLoaded + 1).Bezeichnung = Trim(Preisebenen(AktuellePreisebene).Prefix & " " & Artikelliste(ArtikelIndex).Artikelbezeichnung & " " & Preisebenen(AktuellePreisebene).Suffix)
            End If

        Else

            TischArtikelListe(MaxArtikelAufTischLoaded + 1).Preis = Artikelliste(ArtikelIndex).Preis1
            TischArtikelListe(MaxArtikelAufTischLoaded + 1).Steuer = Artikelliste(ArtikelIndex).Steuer1
            TischArtikelListe(MaxArtikelAufTischLoaded + 1).Bezeichnung = Artikelliste(ArtikelIndex).Artikelbezeichnung

        End If

        ' Normalpreis always keeps the base price, for display in the variable-price dialog.
        TischArtikelListe(MaxArtikelAufTischLoaded + 1).Normalpreis = Artikelliste(ArtikelIndex).Preis1

        TischArtikelListe(MaxArtikelAufTischLoaded + 1).Artikelnummer = Artikelliste(ArtikelIndex).Artikelnummer


        TischArtikelListe(MaxArtikelAufTischLoaded + 1).Menge = BuchungsMenge
        ' The slot index becomes the line's InterneID, which BuchungsID and AktiveBuchungsID refer
        ' to.
        TischArtikelListe(MaxArtikelAufTischLoaded + 1).InterneID = MaxArtikelAufTischLoaded + 1

        TischArtikelListe(MaxArtikelAufTischLoaded + 1).InterneSubID = HauptArtikelIndex

        TischArtikelListe(MaxArtikelAufTischLoaded + 1).Untertisch = Tischteilungsflag
        If TischArtikelListe(MaxArtikelAufTischLoaded + 1).Untertisch <> 0 Then
            GibtUntertische = True
        End If

        TischArtikelListe(MaxArtikelAufTischLoaded + 1).Zusatztext = Artikelliste(ArtikelIndex).Zusatztext

        ' The voucher marker is appended to the extra text, so voucher lines show "+" in the list.
        If Artikelliste(ArtikelIndex).Gutschein = True Then
            TischArtikelListe(MaxArtikelAufTischLoaded + 1).Zusatztext = TischArtikelListe(MaxArtikelAufTischLoaded + 1).Zusatztext & " #GUTSCHEIN#"

        End If

        TischArtikelListe(MaxArtikelAufTischLoaded + 1).Speisenfolge = Artikelliste(ArtikelIndex).Speisenfolge

        ' Also writes "1" back into the article master list, so the message appears only on the
        ' first booking of that article.
        If Artikelliste(ArtikelIndex).Artikelgruppe = "" Then
            MsgBox("Artikelgruppe für diesen Artikel nicht definiert!")
            Artikelliste(ArtikelIndex).Artikelgruppe = "1"
        End If
        TischArtikelListe(MaxArtikelAufTischLoaded + 1).Artikelgruppe = Artikelliste(ArtikelIndex).Artikelgruppe

        TischArtikelListe(MaxArtikelAufTischLoaded + 1).Drucker1 = Artikelliste(ArtikelIndex).Bondrucker1
        TischArtikelListe(MaxArtikelAufTischLoaded + 1).Drucker2 = Artikelliste(ArtikelIndex).Bondrucker2

        ' The counter moves only after the whole record is written. Any follow-on bookings below
        ' therefore take the slots after it.
        MaxArtikelAufTischLoaded = MaxArtikelAufTischLoaded + 1

        ' Follow-on bookings stop here, so they do not become active, open the price dialog or
        ' book follow-on articles of their own.
        If Fehlerflag Then Exit Sub

        ' Open the price entry dialog for articles with a variable sale price. It is shown before
        ' any follow-on articles are booked, and AktiveBuchungsID still points at this main line
        ' because follow-ons return before changing it.
        AktiveBuchungsID = MaxArtikelAufTischLoaded
        If Artikelliste(ArtikelIndex).VariablerVerkaufspreis = True Then
            Panel_Inputbox.Left = 0
            Panel_Inputbox.Top = 0
            Panel_Inputbox.Height = Global_Height
            Panel_Inputbox.Width = Global_Width
            Panel_Inputbox.Visible = True

            TextBox_preis.Text = ""
            lbl_preiseingeben.Text = "Preis für " & TischArtikelListe(AktiveBuchungsID).Bezeichnung
            lbl_preiseingabe.Text = "Normalpreis: " + FormatNumber(TischArtikelListe(AktiveBuchungsID).Normalpreis, 2) + vbCrLf + "aktueller Preis: " + FormatNumber(TischArtikelListe(AktiveBuchungsID).Preis, 2)
            TextBox_preis.Focus()
        End If
        If Not Artikelliste(ArtikelIndex).Folgeartikel = "" Then
            Folgeartikeltemp = ""

            ' Folgeartikel is a comma-separated list of article numbers. Each is trimmed and
            ' booked with quantity 1 for every entry in the article list that matches it.
            Folgeartikel = Artikelliste(ArtikelIndex).Folgeartikel.Split(",")
            For j = 0 To (Folgeartikel.Length - 1)
                Folgeartikeltemp = Trim(Folgeartikel(j))

                For i = 1 To MaxArtikelAnzahlLoaded
                    If Folgeartikeltemp = Artikelliste(i).Artikelnummer Then
                        Bucheartikel(i, 1, -2)
                    End If
                Next
            Next
        End If

        ZeigeTitel(Artikelliste(ArtikelIndex).Artikelbezeichnung)
        btn_modifikation.Text = "Änderung " & Artikelliste(ArtikelIndex).Artikelbezeichnung
        btn_Modif.Text = "Änderung " & Artikelliste(ArtikelIndex).Artikelnummer

    End Sub
End Class
