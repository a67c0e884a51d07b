' Rebuilds the booking list view from the shared TischArtikelListe array, placing each main
' position directly above its sub-positions, and keeps the running total in form and global
' variables. Selecting a row stores its InterneID in LetzteBuchungsPosition, highlights it and
' relabels the modify, cancel and discount buttons. A double-click then opens the modify panel,
' which switches to a price change, asks for an extra text in retail mode, or fills the modifier
' list and the course buttons. The modify and modifier-list methods therefore need the selection
' handler to have run first. Option Compare Text makes every string comparison here
' case-insensitive, including article numbers, article groups and course names.
Option Compare Text

Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans slots 1 to 1000 of TischArtikelListe in order. Each row that qualifies is added and
    ''' followed at once by its sub-rows. AngezeigtTemp marks every slot already shown, so a sub-row
    ''' is not listed a second time when the outer loop reaches its own slot.
    ''' </summary>
    Sub ZeigeArtikelListe()
        'Liste wird neu angezeigt
        istInArtikelAktualisieren = True
        Dim TextFarbe As Color
        Dim Zeile As Double
        Dim subitem As ListViewItem
        TextFarbe = Color.Black
        Dim Gesamt As Double
        Dim GesamtMenge As Double
        Gesamt = 0
        GesamtMenge = 0
        'Setzt alle ANgezeigt flags erstmal auf false
        For j = 1 To 1000
            ' Clears the marks from the previous run; otherwise rows shown last time would be
            ' treated as already shown and left out. Slot 0 is never touched.
            mdl_Hauptmodul.TischArtikelListe(j).AngezeigtTemp = False
        Next


        ' The list is rebuilt from scratch, so rows appear in slot order with sub-rows nested
        ' under their parent.
        ListView_Buchung.Items.Clear()

        'Den ganzen Tisch anzeigen durchsuchen
        For k = 1 To 1000
            ' A main row needs four things: a non-empty article number, a sub-table matching
            ' TischTeilungsFlag unless ZeigeKompletteTischteilung is set, a Menge other than
            ' -0.0012, and no mark from an earlier parent. A sub-row is nested only when its
            ' parent's slot comes first; otherwise it is shown as an ordinary row at its own slot.
            If mdl_Hauptmodul.TischArtikelListe(k).Artikelnummer <> "" And
                    (mdl_Hauptmodul.TischTeilungsFlag = mdl_Hauptmodul.TischArtikelListe(k).Untertisch Or ZeigeKompletteTischteilung) And
                    mdl_Hauptmodul.TischArtikelListe(k).Menge <> -0.0012 And Not mdl_Hauptmodul.TischArtikelListe(k).AngezeigtTemp Then
                'Artikel ist nicht mehr leer ist nicht der ID Trennstrich
                'Und Der Tisch ist Place1/2 entspricht dem aktuellen Teilungsflag
                'ODER die Option "Kompletten Tisch anzeigen" ist aktiv.
                'Artikel ist nicht negative Fraktionierungsmenge
                If (My.Settings.NullMengenAusblenden = True And mdl_Hauptmodul.TischArtikelListe(k).Menge <> 0) Or My.Settings.NullMengenAusblenden = False Then
                    ' A zero-quantity row gets this far only when NullMengenAusblenden is off.
                    ' Each shown row adds Menge times Preis, so 2 × 3.50 adds 7.00 to Gesamt.
                    Gesamt = Gesamt + (mdl_Hauptmodul.TischArtikelListe(k).Menge * mdl_Hauptmodul.TischArtikelListe(k).Preis)
                    GesamtMenge = GesamtMenge + (mdl_Hauptmodul.TischArtikelListe(k).Menge)
                    ' The item text is InterneID, and the selection handler later uses it as an
                    ' index into TischArtikelListe. The cells that follow are: article number,
                    ' name plus extra text, quantity, price, an empty cell, InterneSubID, open
                    ' quantity, extra text and the Modifyer flag.
                    subitem = ListView_Buchung.Items.Add(mdl_Hauptmodul.TischArtikelListe(k).InterneID.ToString)
                    ' Must be False, or the per-cell font and colour set below would be ignored in
                    ' favour of the item style.
                    subitem.UseItemStyleForSubItems = False
                    subitem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(k).Artikelnummer)
                    subitem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(k).Bezeichnung & " " & mdl_Hauptmodul.TischArtikelListe(k).Zusatztext)
                    subitem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(k).Menge.ToString)
                    ' ZeigeGesamtPreis chooses between the line total and the unit price, both
                    ' with two decimals. For Menge 3 and Preis 2.50 the cell shows 7.50 with the
                    ' setting on, or 2.50 with it off.
                    If My.Settings.ZeigeGesamtPreis = True Then
                        subitem.SubItems.Add(FormatNumber(mdl_Hauptmodul.TischArtikelListe(k).Preis * mdl_Hauptmodul.TischArtikelListe(k).Menge, 2))
                    Else
                        subitem.SubItems.Add(FormatNumber(mdl_Hauptmodul.TischArtikelListe(k).Preis, 2))
                    End If
                    subitem.SubItems.Add("")
                    subitem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(k).InterneSubID.ToString)

                    ' Open quantity still to be booked. For Menge 3 and MengeSchonGebucht 1 it is
                    ' 2, so the row turns red; it stays black only when everything is booked.
                    Zeile = mdl_Hauptmodul.TischArtikelListe(k).Menge - mdl_Hauptmodul.TischArtikelListe(k).MengeSchonGebucht
                    If Zeile = 0 Then
                        TextFarbe = Color.Black
                    Else : TextFarbe = Color.Red
                    End If
                    subitem.SubItems.Add(Zeile.ToString)
                    subitem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(k).Zusatztext)
                    subitem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(k).Modifyer.ToString)
                    ' Index 0 is the item's own text cell, so the whole row, including the ID
                    ' column, gets the same font and colour.
                    For l = 0 To subitem.SubItems.Count - 1
                        subitem.SubItems(l).Font = New Font("Microsoft YaHei UI", ListviewFontSize, FontStyle.Regular)
                        subitem.SubItems(l).ForeColor = TextFarbe
                    Next l
                    subitem = Nothing

                    ' Marks the main row before its children are searched.
                    mdl_Hauptmodul.TischArtikelListe(k).AngezeigtTemp = True
                    'Ist mit k oben der Mainitem identifiziert, so wird jetzt alles weitere mit j identifiziert.

                    For j = 1 To 1000
                        ' A sub-row is any unshown slot whose InterneSubID equals this row's
                        ' InterneID and whose Untertisch matches. Because the Untertisch must
                        ' match the parent's, no separate TischTeilungsFlag check is needed. Zero
                        ' quantities pass only when NullMengenAusblenden is off and the slot has
                        ' an article number.
                        If mdl_Hauptmodul.TischArtikelListe(j).AngezeigtTemp = False And
                            (mdl_Hauptmodul.TischArtikelListe(j).Menge <> 0 Or (My.Settings.NullMengenAusblenden = False And mdl_Hauptmodul.TischArtikelListe(j).Artikelnummer <> "")) And
                            mdl_Hauptmodul.TischArtikelListe(k).InterneID = mdl_Hauptmodul.TischArtikelListe(j).InterneSubID And
                            mdl_Hauptmodul.TischArtikelListe(k).Untertisch = mdl_Hauptmodul.TischArtikelListe(j).Untertisch Then


                            'Prüfen ob Menge Null ist, dann unabhängig davon, ob der Null MEngen anzeige geschaltet ist
                            If (My.Settings.NullMengenAusblenden = True And mdl_Hauptmodul.TischArtikelListe(j).Menge <> 0) Or My.Settings.NullMengenAusblenden = False Then
                                ' Sub-rows count toward Gesamt and GesamtMenge just as main rows
                                ' do, so the total covers everything shown.
                                Gesamt = Gesamt + (mdl_Hauptmodul.TischArtikelListe(j).Menge * mdl_Hauptmodul.TischArtikelListe(j).Preis)
                                GesamtMenge = GesamtMenge + (mdl_Hauptmodul.TischArtikelListe(j).Menge)
                                subitem = ListView_Buchung.Items.Add(mdl_Hauptmodul.TischArtikelListe(j).InterneID.ToString)
                                subitem.UseItemStyleForSubItems = False
                                ' The article number cell is left blank and the name has no extra
                                ' text appended, which sets sub-rows apart from main rows.
                                subitem.SubItems.Add("")
                                subitem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(j).Bezeichnung)
                                subitem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(j).Menge.ToString)
                                If My.Settings.ZeigeGesamtPreis = True Then
                                    subitem.SubItems.Add(FormatNumber(mdl_Hauptmodul.TischArtikelListe(j).Preis * mdl_Hauptmodul.TischArtikelListe(j).Menge, 2))
                                Else
                                    subitem.SubItems.Add(FormatNumber(mdl_Hauptmodul.TischArtikelListe(j).Preis, 2))
                                End If
                                subitem.SubItems.Add("")
                                subitem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(j).InterneSubID.ToString)
                                Zeile = mdl_Hauptmodul.TischArtikelListe(j).Menge - mdl_Hauptmodul.TischArtikelListe(j).MengeSchonGebucht
                                ' Gray and salmon take the place of black and red, so a booked or
                                ' open sub-row still looks different from its parent.
                                If Zeile = 0 Then
                                    TextFarbe = Color.Gray
                                Else : TextFarbe = Color.Salmon
                                End If
                                subitem.SubItems.Add(Zeile.ToString)
                                subitem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(j).Zusatztext)
                                subitem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(j).Modifyer.ToString)
                                For l = 0 To subitem.SubItems.Count - 1
                                    subitem.SubItems(l).Font = New Font("Microsoft YaHei UI", ListviewFontSize, FontStyle.Regular)
                                    subitem.SubItems(l).ForeColor = TextFarbe
                                Next l
                                subitem = Nothing
                                ' Stops the outer k loop from showing this slot again as a main
                                ' row.
                                mdl_Hauptmodul.TischArtikelListe(j).AngezeigtTemp = True


                            End If

                        End If
                    Next j
                End If
            End If
        Next k
        ' The same total goes to the form field and to the global amount, so other code reading
        ' either one sees the figure just displayed.
        BuchenFormGesamtSumme = Gesamt
        GlobalGesamtbetrag = Gesamt 'wird auch in die globale variable geschrieben 
        ' A sum row is added only for a nonzero total. Its text "-1" reaches
        ' ZeigeModifizierenUndStornoButton as position -1, and ZeigeModifizierenPanel leaves at
        ' once for it.
        If Gesamt <> 0 Then
            subitem = ListView_Buchung.Items.Add("-1")
            subitem.UseItemStyleForSubItems = False
            ' Nine cells are added so the sum row fills the same columns as booking rows, with the
            ' total in the price column.
            subitem.SubItems.Add("")
            subitem.SubItems.Add("Summe zu bezahlen:")
            subitem.SubItems.Add("")
            subitem.SubItems.Add(FormatNumber(Gesamt, 2))
            subitem.SubItems.Add("")
            subitem.SubItems.Add("")
            subitem.SubItems.Add("")
            subitem.SubItems.Add("")
            subitem.SubItems.Add("")
            For l = 0 To subitem.SubItems.Count - 1
                subitem.SubItems(l).Font = New Font("Microsoft YaHei UI", ListviewFontSize, FontStyle.Bold)
                subitem.SubItems(l).ForeColor = Color.Green
            Next l
            subitem = Nothing
        End If
        If ListView_Buchung.Items.Count > 0 Then
            Dim betragListViewBuchung As Integer = 0
            ' Estimates the height of the content as the first row's height times (row count + 2).
            ' With 30-pixel rows and 10 items this gives 360, so a 300-pixel list narrows column 2
            ' by 16 pixels.
            betragListViewBuchung += (ListView_Buchung.Items.Item(0).GetBounds(ItemBoundsPortion.Entire).Height) * (ListView_Buchung.Items.Count + 2)
            If ListView_Buchung.Height < betragListViewBuchung Then
                ListView_Buchung.Columns(2).Width = My.Settings.BuchenListViewSpalte2 - 16
            Else : ListView_Buchung.Columns(2).Width = My.Settings.BuchenListViewSpalte2
            End If
        End If
        ' Sicherstellen, dass letzter Eintrag für den Bediener sichtbar ist 
        If ListView_Buchung.Items.Count > 0 Then
            ' Select gives the list focus. EnsureVisible then scrolls to the last item, which is
            ' the sum row whenever one was added.
            ListView_Buchung.Select()
            ListView_Buchung.EnsureVisible(ListView_Buchung.Items.Count - 1)
        End If


        ' The second display is refreshed only after the list and total are complete, and it is
        ' opened first if hidden.
        If My.Settings.DualDisplayAktiv = True Then
            If frm_Dualdisplay.Visible = False Then
                frm_Dualdisplay.Show()
            End If
            frm_Dualdisplay.ZeigeBuchungen()
        End If

        istInArtikelAktualisieren = False

    End Sub


    ''' <summary>
    ''' Opens the modify panel for the position stored by the selection handler, then moves focus to
    ''' btn_focus.
    ''' </summary>
    Private Sub ListView_Buchung_DoubleClick(sender As Object, e As EventArgs) Handles ListView_Buchung.DoubleClick
        ZeigeModifizierenPanel() : btn_focus.Focus()
    End Sub

    ''' <summary>
    ''' Any click on the booking list hides the details list.
    ''' </summary>
    Private Sub ListView_Buchung_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView_Buchung.MouseClick
        If ListView_Buchungsdetails.Visible = True Then
            ListView_Buchungsdetails.Visible = False
        End If
    End Sub

    Private Sub ListView_Buchung_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Buchung.SelectedIndexChanged
        ' These actions take effect when the listview is clicked on
        ' The coloring of the selected row for Color Identification must be ajusted to the Listview
        If ListView_Buchung.SelectedItems.Count = 0 Then Exit Sub
        ' The item text is the row's InterneID, or "-1" for the sum row. It is kept for
        ' ZeigeModifizierenPanel and btn_alle_Click.
        LetzteBuchungsPosition = ListView_Buchung.SelectedItems(0).Text
        ' Every row is reset, because the row highlighted before would otherwise stay orange. Only
        ' cells 1 to 4 are coloured.
        For i = 0 To (ListView_Buchung.Items.Count - 1)
            ListView_Buchung.Items(i).SubItems(1).BackColor = Color.White
            ListView_Buchung.Items(i).SubItems(2).BackColor = Color.White
            ListView_Buchung.Items(i).SubItems(3).BackColor = Color.White
            ListView_Buchung.Items(i).SubItems(4).BackColor = Color.White
        Next

        ListView_Buchung.SelectedItems(0).SubItems(1).BackColor = Color.Orange
        ListView_Buchung.SelectedItems(0).SubItems(2).BackColor = Color.Orange
        ListView_Buchung.SelectedItems(0).SubItems(3).BackColor = Color.Orange
        ListView_Buchung.SelectedItems(0).SubItems(4).BackColor = Color.Orange

        ' Button captions follow the newly selected row. An open panel is refilled so it does not
        ' keep showing the previous position.
        ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
        If Panel_modifizieren.Visible Then ZeigeModifizierenPanel()

    End Sub

    ''' <summary>
    ''' Position -1, the sum row, gets generic captions with discount disabled. Otherwise discount
    ''' is enabled, and the captions use the name cut to 13 characters (30 for cancel).
    ''' </summary>
    Sub ZeigeModifizierenUndStornoButton(pos As Integer)

        ' Default caption; every branch except -1 overwrites it.
        Button_SchnellauswahlRabatt.Text = " Artikel nicht rabattierbar"
        If pos = -1 Then
            btn_modifizieren.Text = "modifizieren"
            btn_storno.Text = "stornieren"
            Button_SchnellauswahlRabatt.Enabled = False
        Else
            'Wenn es eine Position ist, die weniger MEnge angezeigt hat, als geleifert wurde, dann stornieren anzeigen
            If ((TischArtikelListe(pos).MengeSchonGebucht <> TischArtikelListe(pos).Menge) And TischArtikelListe(LetzteBuchungsPosition).InterneSubID = -1) Then
                btn_modifizieren.Text = Microsoft.VisualBasic.Left(TischArtikelListe(pos).Bezeichnung, 13) & " modifizieren"
                btn_storno.Text = Microsoft.VisualBasic.Left(TischArtikelListe(pos).Bezeichnung, 30) & " stornieren"
                Button_SchnellauswahlRabatt.Text = Microsoft.VisualBasic.Left(TischArtikelListe(pos).Bezeichnung, 13) & " rabattieren"
                Button_SchnellauswahlRabatt.Enabled = True
            Else 'wenn gerade geliefert wurde, lautet der Array Inhalt Artikelbezeichnung. Nr
                btn_modifizieren.Text = "Preis ändern"
                btn_storno.Text = Microsoft.VisualBasic.Left(TischArtikelListe(pos).Bezeichnung, 30) & " stornieren"
                Button_SchnellauswahlRabatt.Text = Microsoft.VisualBasic.Left(TischArtikelListe(pos).Bezeichnung, 13) & " rabattieren"
                Button_SchnellauswahlRabatt.Enabled = True
            End If
            ' Runs last, so a row with Modifyer set always ends up with "Preis ändern", whichever
            ' branch ran above.
            If TischArtikelListe(pos).Modifyer Then ' Diese Zeile immer ganz unten. Denn Preis änder darf übernbehcrieben werden
                btn_modifizieren.Text = "Preis ändern"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns False for a negative level. For Gueltigkeit 0 or an unknown value every group is
    ''' valid; 1 accepts only the level's Artikelgruppe and 2 accepts every group but that one. With
    ''' Gueltigkeit 2 and group "A", article group "A" gives False and "B" gives True.
    ''' </summary>
    Function ArtikelImGueltigkeitsBereichvonPreisebene(ArtGru As String, PreisEben As Integer) As Boolean


        If PreisEben < 0 Then ArtikelImGueltigkeitsBereichvonPreisebene = False : Exit Function
        Select Case Preisebenen(PreisEben).Gueltigkeit


            Case 0 'ArtikelIst PriceLine
                Return True


            Case 1 'PriceLine enthält Kategorie
                If ArtGru = Preisebenen(PreisEben).Artikelgruppe Then
                    Return True
                End If
                Return False


            Case 2 'PriceLine enthält Sub
                If ArtGru = Preisebenen(PreisEben).Artikelgruppe Then
                    Return False
                End If
                Return True

            Case Else
                Return True
        End Select

    End Function

    ''' <summary>
    ''' Returns True for Berechtigung 0. Values 1 to 4 need the operator's manager right or special
    ''' right 1, 2 or 3. Any other value leaves Check False, and unlike the previous function there
    ''' is no guard on a negative PreisEben.
    ''' </summary>
    Function PreisebenenBerechtigt(Bed As Integer, PreisEben As Integer) As Boolean
        Dim Check As Boolean = False
        Select Case mdl_Hauptmodul.Preisebenen(PreisEben).Berechtigung

            Case 0 'allen Anzeigen
                Check = True

            Case 1 'Nur Manager Anzeigen
                If mdl_Hauptmodul.Bediener(Bed).ManagerRecht = True Then Check = True

            Case 2 'Nur Sonderrecht 1 anzeigen
                If mdl_Hauptmodul.Bediener(Bed).Sonderberechtigung1 = True Then Check = True

            Case 3 'Nur Sonderrecht 2 anzeigen
                If mdl_Hauptmodul.Bediener(Bed).Sonderberechtigung2 = True Then Check = True

            Case 4 'Nur Sonderrecht 3 anzeigen
                If mdl_Hauptmodul.Bediener(Bed).Sonderberechtigung3 = True Then Check = True

        End Select

        Return Check

    End Function

    Sub ZeigeSpeisenFolgenInModifizierenPanel(BuchungsPos As Integer)

        ' Button 1 gets a fixed caption, but its highlight is still tested against
        ' Speisenfolgen(1) below.
        btn_Speisenfolge1.Text = "keine / Getränk"
        btn_Speisenfolge2.Text = mdl_Hauptmodul.Speisenfolgen(2)
        btn_Speisenfolge3.Text = mdl_Hauptmodul.Speisenfolgen(3)
        btn_Speisenfolge4.Text = mdl_Hauptmodul.Speisenfolgen(4)
        btn_Speisenfolge5.Text = mdl_Hauptmodul.Speisenfolgen(5)
        btn_Speisenfolge6.Text = mdl_Hauptmodul.Speisenfolgen(6)
        btn_Speisenfolge7.Text = mdl_Hauptmodul.Speisenfolgen(7)
        btn_Speisenfolge8.Text = mdl_Hauptmodul.Speisenfolgen(8)
        btn_Speisenfolge9.Text = mdl_Hauptmodul.Speisenfolgen(9)
        btn_Speisenfolge10.Text = mdl_Hauptmodul.Speisenfolgen(10)
        ' The course matching the position's Speisenfolge is dark with white text and the rest are
        ' white. If no course matches, all ten stay white.
        If TischArtikelListe(BuchungsPos).Speisenfolge = Speisenfolgen(1) Then
            btn_Speisenfolge1.BackColor = Color.FromArgb(64, 64, 64)
            btn_Speisenfolge1.ForeColor = Color.White
        Else
            btn_Speisenfolge1.BackColor = Color.White
            btn_Speisenfolge1.ForeColor = Color.Black
        End If
        If TischArtikelListe(BuchungsPos).Speisenfolge = Speisenfolgen(2) Then
            btn_Speisenfolge2.BackColor = Color.FromArgb(64, 64, 64)
            btn_Speisenfolge2.ForeColor = Color.White
        Else
            btn_Speisenfolge2.BackColor = Color.White
            btn_Speisenfolge2.ForeColor = Color.Black
        End If
        If TischArtikelListe(BuchungsPos).Speisenfolge = Speisenfolgen(3) Then
            btn_Speisenfolge3.BackColor = Color.FromArgb(64, 64, 64)
            btn_Speisenfolge3.ForeColor = Color.White
        Else
            btn_Speisenfolge3.BackColor = Color.White
            btn_Speisenfolge3.ForeColor = Color.Black
        End If
        If TischArtikelListe(BuchungsPos).Speisenfolge = Speisenfolgen(4) Then
            btn_Speisenfolge4.BackColor = Color.FromArgb(64, 64, 64)
            btn_Speisenfolge4.ForeColor = Color.White
        Else
            btn_Speisenfolge4.BackColor = Color.White
            btn_Speisenfolge4.ForeColor = Color.Black
        End If
        If TischArtikelListe(BuchungsPos).Speisenfolge = Speisenfolgen(5) Then
            btn_Speisenfolge5.BackColor = Color.FromArgb(64, 64, 64)
            btn_Speisenfolge5.ForeColor = Color.White
        Else
            btn_Speisenfolge5.BackColor = Color.White
            btn_Speisenfolge5.ForeColor = Color.Black
        End If
        If TischArtikelListe(BuchungsPos).Speisenfolge = Speisenfolgen(6) Then
            btn_Speisenfolge6.BackColor = Color.FromArgb(64, 64, 64)
            btn_Speisenfolge6.ForeColor = Color.White
        Else
            btn_Speisenfolge6.BackColor = Color.White
            btn_Speisenfolge6.ForeColor = Color.Black
        End If
        If TischArtikelListe(BuchungsPos).Speisenfolge = Speisenfolgen(7) Then
            btn_Speisenfolge7.BackColor = Color.FromArgb(64, 64, 64)
            btn_Speisenfolge7.ForeColor = Color.White
        Else
            btn_Speisenfolge7.BackColor = Color.White
            btn_Speisenfolge7.ForeColor = Color.Black
        End If
        If TischArtikelListe(BuchungsPos).Speisenfolge = Speisenfolgen(8) Then
            btn_Speisenfolge8.BackColor = Color.FromArgb(64, 64, 64)
            btn_Speisenfolge8.ForeColor = Color.White
        Else
            btn_Speisenfolge8.BackColor = Color.White
            btn_Speisenfolge8.ForeColor = Color.Black
        End If
        If TischArtikelListe(BuchungsPos).Speisenfolge = Speisenfolgen(9) Then
            btn_Speisenfolge9.BackColor = Color.FromArgb(64, 64, 64)
            btn_Speisenfolge9.ForeColor = Color.White
        Else
            btn_Speisenfolge9.BackColor = Color.White
            btn_Speisenfolge9.ForeColor = Color.Black
        End If
        If TischArtikelListe(BuchungsPos).Speisenfolge = Speisenfolgen(10) Then
            btn_Speisenfolge10.BackColor = Color.FromArgb(64, 64, 64)
            btn_Speisenfolge10.ForeColor = Color.White
        Else
            btn_Speisenfolge10.BackColor = Color.White
            btn_Speisenfolge10.ForeColor = Color.Black
        End If

    End Sub
    ''' <summary>
    ''' Does nothing for negative positions. A fully booked row goes straight to the price change,
    ''' and retail mode 3 without modifications offers a price change or extra text instead of the
    ''' panel. Otherwise the panel is filled from the article master and shown only for main rows.
    ''' </summary>
    Sub ZeigeModifizierenPanel()
        'Modifier Panel zeigen
        Dim ModAndex As Integer

        If LetzteBuchungsPosition < 0 Then Exit Sub

        'Wenn MenügeSchonGebucht größer gleich Gesamtmenge, dann ist bereits alles ausgegeben worden
        If TischArtikelListe(LetzteBuchungsPosition).MengeSchonGebucht >= TischArtikelListe(LetzteBuchungsPosition).Menge Then
            PreisAendern()
            Exit Sub
        End If

        ' In this mode an operator with the price-change right goes to the price change; anyone
        ' else may edit only the extra text.
        If My.Settings.Handelskassenmodus = 3 And Not My.Settings.ModifikationenInHandelskasse Then
            If Bediener(BedienerIndex).PreisAenderungsRecht And TischArtikelListe(LetzteBuchungsPosition).Menge <> TischArtikelListe(LetzteBuchungsPosition).MengeSchonGebucht Then
                PreisAendern()
            Else

                ZeigeOnScreenTastatur()
                ' The current text is the default in the input box, and special characters are
                ' removed before the value is kept.
                TischArtikelListe(LetzteBuchungsPosition).Zusatztext = InputboxSelf("Bitte Artikel-Zusatztext eingeben:", "Artikel-Zusatztext", TischArtikelListe(LetzteBuchungsPosition).Zusatztext, False)
                TischArtikelListe(LetzteBuchungsPosition).Zusatztext = EntferneSonderzeichen(TischArtikelListe(LetzteBuchungsPosition).Zusatztext)
                VerbergeOnScreenTastatur()
                ' The list is rebuilt so the edited text shows at once in the name column.
                ZeigeArtikelListe()
            End If
            Exit Sub
        End If

        'Wenn Modifikator =true ausstieg
        ModAndex = 0
        ' Linear search through the loaded articles; the first match wins. ModAndex stays 0 when
        ' no loaded article has this number.
        For Z = 1 To MaxArtikelAnzahlLoaded
            If TischArtikelListe(LetzteBuchungsPosition).Artikelnummer = Artikelliste(Z).Artikelnummer Then
                ModAndex = Z : Exit For
            End If
        Next

        ' Modifier articles do not get a modifier panel of their own, so the panel is hidden.
        If Artikelliste(ModAndex).Modifikator = True Then
            Panel_modifizieren.Visible = False
            Exit Sub
        End If



        If ModAndex = 0 Then 'Fehlermeldung falls keine ArtNr nicht gefunden wurde 
            MsgBox("Artikelnummer " & TischArtikelListe(LetzteBuchungsPosition).Artikelnummer & " nicht im Artikelstamm gefunden")
            Exit Sub
        End If
        lbl_Artikel.Text = TischArtikelListe(LetzteBuchungsPosition).Bezeichnung
        TextBox_Individuell.Text = TischArtikelListe(LetzteBuchungsPosition).Zusatztext
        ZeigeSpeisenFolgenInModifizierenPanel(LetzteBuchungsPosition)


        ' Cleared every time the panel opens, so no choice from an earlier position carries over.
        ModifikatorPLU = ""


        ' A non-empty FolgeartikelOpt limits the list to the linked articles; otherwise every
        ' modifier article is listed.
        If Artikelliste(ModAndex).FolgeartikelOpt <> "" Then
            ZeigeOptionaleFolgeArtikel(ModAndex)
        Else : ZeigeAlleFolgeArtikel(ModAndex) : End If


        'Position und Größe des Panels einstellen
        Panel_modifizieren.Left = My.Settings.Modifizieren_left
        Panel_modifizieren.Top = My.Settings.Modifizieren_top
        ' The saved position is kept only if the panel fits. With a 1024×768 client area, a
        ' 400×300 panel and a saved top of 600, 600+300 exceeds 768, so the panel is centred at
        ' left 312, top 234.
        If Panel_modifizieren.Top + Panel_modifizieren.Height > Me.ClientSize.Height Or Panel_modifizieren.Left + Panel_modifizieren.Width > Me.ClientSize.Width Then
            Panel_modifizieren.Left = (Me.ClientSize.Width - Panel_modifizieren.Width) / 2
            Panel_modifizieren.Top = (Me.ClientSize.Height - Panel_modifizieren.Height) / 2
        End If

        'Alles Freischalten
        btn_preisaendern.Enabled = True
        ' All controls are enabled first, so restrictions left over from an earlier opening do not
        ' remain; price change is then limited by the operator's right.
        ListView_Modifikatoren.Enabled = True : btn_spezifisch.Enabled = True
        btn_alle.Enabled = True : btn_mit.Enabled = True : btn_ohne.Enabled = True : btn_mehr.Enabled = True : btn_weniger.Enabled = True : btn_grafisch.Enabled = True
        btn_Speisenfolge1.Enabled = True : btn_Speisenfolge2.Enabled = True : btn_Speisenfolge3.Enabled = True : btn_Speisenfolge4.Enabled = True : btn_Speisenfolge5.Enabled = True : btn_Speisenfolge6.Enabled = True : btn_Speisenfolge7.Enabled = True : btn_Speisenfolge8.Enabled = True : btn_Speisenfolge9.Enabled = True : btn_Speisenfolge10.Enabled = True
        'Sonderberechtigungen
        If Bediener(BedienerIndex).PreisAenderungsRecht = False Then
            btn_preisaendern.Enabled = False
        Else
            btn_preisaendern.Enabled = True
        End If

        ' Sub-rows get the same preparation, but the panel is shown only for main rows, those with
        ' InterneSubID -1.
        If TischArtikelListe(LetzteBuchungsPosition).InterneSubID = -1 Then
            Panel_modifizieren.Visible = True
        Else : Panel_modifizieren.Visible = False
        End If

    End Sub
    Sub ZeigeOptionaleFolgeArtikel(ArtInd As Integer)
        'In ArtInd steht der Artikel, dessen Verknüpfungen angezeigt werden wollen, in der Artikelliste.
        'Spezifische Auswahl anzeigen:
        Dim Verknuepfung() As String
        Dim ArtInd2 As Integer
        Dim subitem As ListViewItem
        ' For "101, 205" the split gives "101" and " 205", and Trim makes the second one "205".
        Verknuepfung = Artikelliste(ArtInd).FolgeartikelOpt.Split(",")
        ListView_Modifikatoren.Items.Clear() 'Liste leeren
        For z = 0 To Verknuepfung.Count - 1
            Verknuepfung(z) = Trim(Verknuepfung(z))
            ArtInd2 = 0
            ' When a linked number is not found, ArtInd2 stays 0 and the row shows the name and
            ' Preis1 of Artikelliste(0).
            For i = 1 To MaxArtikelAnzahlLoaded
                If Artikelliste(i).Artikelnummer = Verknuepfung(z) Then
                    ArtInd2 = i
                    Exit For
                End If
            Next
            subitem = ListView_Modifikatoren.Items.Add(Verknuepfung(z))
            subitem.UseItemStyleForSubItems = False
            subitem.SubItems.Add(Artikelliste(ArtInd2).Artikelbezeichnung)
            subitem.SubItems.Add(FormatNumber(Artikelliste(ArtInd2).Preis1, 2))
            subitem = Nothing
        Next
        btn_alle.BackColor = Color.White : btn_alle.ForeColor = Color.Black
        ' The dark button shows which list mode is active, here the specific one.
        btn_spezifisch.BackColor = Color.FromArgb(64, 64, 64) : btn_spezifisch.ForeColor = Color.White
    End Sub
    Sub ZeigeAlleFolgeArtikel(ArtInd As Integer)
        ' Wenn keine Verknüpfungen stehen, dann alle aktiven Modifikatoren anzeigen
        Dim subitem As ListViewItem
        ' Lists every loaded article flagged Modifikator, in master-list order, with its Preis1.
        ListView_Modifikatoren.Items.Clear()
        For i = 1 To MaxArtikelAnzahlLoaded
            If Artikelliste(i).Modifikator Then
                subitem = ListView_Modifikatoren.Items.Add(Artikelliste(i).Artikelnummer)
                subitem.UseItemStyleForSubItems = False
                subitem.SubItems.Add(Artikelliste(i).Artikelbezeichnung)
                subitem.SubItems.Add(FormatNumber(Artikelliste(i).Preis1, 2))
                subitem = Nothing
            End If
        Next
        ' Marks "all" as the active mode, the reverse of ZeigeOptionaleFolgeArtikel.
        btn_alle.BackColor = Color.FromArgb(64, 64, 64) : btn_alle.ForeColor = Color.White
        btn_spezifisch.BackColor = Color.White : btn_spezifisch.ForeColor = Color.Black
    End Sub


    Private Sub btn_alle_Click(sender As Object, e As EventArgs) Handles btn_alle.Click
        'Alle Modifikatoren zeigen
        Dim ArtInd As Integer

        ' Looks up the current position's article using LetzteBuchungsPosition as set by the
        ' selection handler; the index stays 0 when no match is found.
        ArtInd = 0
        For z = 1 To MaxArtikelAnzahlLoaded
            If TischArtikelListe(LetzteBuchungsPosition).Artikelnummer = Artikelliste(z).Artikelnummer Then ArtInd = z : Exit For
        Next
        ZeigeAlleFolgeArtikel(ArtInd)

    End Sub



End Class
