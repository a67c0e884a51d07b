' Handles the booking screen's secondary actions: resetting the list layout, merging seats, the
' quick-selection panel, split payment and payment-type buttons, and a popup detail list of the
' table's items. All handlers work on shared module state: the table item array Tischartikelliste
' (slots 1 to 1000), TischTeilungsFlag for the current sub-table, and ZeigeKompletteTischteilung
' for the full-table view. The payment handlers write the chosen payment type into the touch key
' slot TouchTastenAktuellImBereich(1, 99). They then rename the sender to "99" with Tag "1" and
' pass it to btnArrayArtikelButtons_Click, so it is booked like a normal touch key. Option Compare
' Text makes every string comparison with = here case-insensitive.
Option Compare Text
Imports QuavoTra.mdl_AllgemeineFunktionen
Imports QuavoTra.mdl_Datenbank
Imports QuavoTra.mdl_Dienstprogramme
Imports QuavoTra.mdl_Hauptmodul
Imports QuavoTra.mdl_rkeeper
Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes fixed defaults for the split and font settings and calls SperreTischNummer with False
    ''' for the current table. It marks that table for automatic re-entry, rebuilds the column
    ''' widths from the new split value, redraws the list and then closes the form.
    ''' </summary>
    Private Sub AnsichtAufStandardwerteZurücksetzenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnsichtAufStandardwerteZurücksetzenToolStripMenuItem.Click

        My.Settings.BildschirmteilungBuchung = 400
        My.Settings.Bildschirmteilung = 300
        My.Settings.BildschirmteilungOben = 100
        My.Settings.BuchenListViewFontSize = 9
        mdl_Datenbank.SperreTischNummer(mdl_Hauptmodul.Tischnummer, False, "")
        mdl_Hauptmodul.KeinAutomatischerWiedereinstieg = False
        mdl_Hauptmodul.AutomatischerWiedereinstiegTischnummer = mdl_Hauptmodul.Tischnummer

        ListView_Buchung.Columns(0).Width = 0
        ' Each column width is a percentage of Bildschirmteilung. With the default 300, 300/100 is
        ' 3, so the widths become 45, 141, 39 and 63. Column 0 holds the internal ID and stays
        ' hidden at width 0.
        ListView_Buchung.Columns(1).Width = (My.Settings.Bildschirmteilung / 100) * 15
        ListView_Buchung.Columns(2).Width = (My.Settings.Bildschirmteilung / 100) * 47
        ListView_Buchung.Columns(3).Width = (My.Settings.Bildschirmteilung / 100) * 13
        ListView_Buchung.Columns(4).Width = (My.Settings.Bildschirmteilung / 100) * 21


        ' Stores the recalculated widths so the reset layout is kept after a restart.
        My.Settings.BuchenListViewSpalte0 = ListView_Buchung.Columns(0).Width
        My.Settings.BuchenListViewSpalte1 = ListView_Buchung.Columns(1).Width
        My.Settings.BuchenListViewSpalte2 = ListView_Buchung.Columns(2).Width
        My.Settings.BuchenListViewSpalte3 = ListView_Buchung.Columns(3).Width
        My.Settings.BuchenListViewSpalte4 = ListView_Buchung.Columns(4).Width
        ListviewFontSize = My.Settings.BuchenListViewFontSize

        ' Builds a new Font with the current font's name and the reset size, because a Font's size
        ' cannot be changed in place.
        ListView_Buchung.Font = New Font(ListView_Buchung.Font.Name, ListviewFontSize)
        ListView_Buchung.Refresh()


        My.Settings.BuchenListViewSpalte0 = ListView_Buchung.Columns(0).Width
        My.Settings.BuchenListViewSpalte1 = ListView_Buchung.Columns(1).Width
        My.Settings.BuchenListViewSpalte2 = ListView_Buchung.Columns(2).Width
        My.Settings.BuchenListViewSpalte3 = ListView_Buchung.Columns(3).Width
        My.Settings.BuchenListViewSpalte4 = ListView_Buchung.Columns(4).Width

        ZeigeArtikelListe()

        btn_focus.Focus()

        Me.Close()



    End Sub

    ''' <summary>
    ''' Searches Artikelliste from 1 to MaxArtikelAnzahlLoaded for the article number of the last
    ''' booked table position, comparing case-insensitively. The first match wins. If nothing
    ''' matches, index 0 is passed on to ZeigeOptionaleFolgeArtikel.
    ''' </summary>
    Private Sub btn_spezifisch_Click(sender As Object, e As EventArgs) Handles btn_spezifisch.Click

        Dim artikelindex As Integer = 0
        For i = 1 To MaxArtikelAnzahlLoaded
            If Tischartikelliste(LetzteBuchungsPosition).Artikelnummer = Artikelliste(i).Artikelnummer Then
                artikelindex = i
                Exit For
            End If
        Next
        ZeigeOptionaleFolgeArtikel(artikelindex)

    End Sub

    ''' <summary>
    ''' Merges all seats of the table into seat 1 after the operator confirms. Every row's
    ''' Untertisch is reset to 0, the table is saved, new items are processed and the table is
    ''' reloaded. The handler then clears the selection, writes a change-log entry and returns to
    ''' the full-table view.
    ''' </summary>
    Private Sub Button_SitzplaetzeZusammenfuehren_Click(sender As Object, e As EventArgs) Handles Button_SitzplaetzeZusammenfuehren.Click

        Dim DialogErgebnis As DialogResult
        DialogErgebnis = MessageboxSelf("Möchten Sie wirklich alle Sitzplätze auf den Sitzplatz 1 zusammenführen (mischen)?", "Sitzplätze zusammenführen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' The dialog only offers Yes and No, so any answer other than No goes on to the merge.
        If DialogErgebnis = DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        textbox_statusmeldungen.Text = "verarbeite Buchung ..."

        ' Covers every slot of the 1000-entry table array, which is the bound used by all loops in
        ' this class.
        For i = 1 To 1000
            mdl_Hauptmodul.Tischartikelliste(i).Untertisch = 0
        Next
        mdl_Hauptmodul.TischTeilungsFlag = 0

        ' The order matters. The status and contents are saved first, new articles are processed
        ' against the saved table, and only then is the table reloaded, so the screen shows the
        ' stored, merged state.
        SpeichereTischDatenInTStatus(Tischnummer, True)
        mdl_Hauptmodul.SpeichereTischInhalt(Tischnummer)
        NeueArtikelVerarbeiten(Tischnummer)
        mdl_Hauptmodul.LadeTischInhalt(Tischnummer, Tischliste(Tischnummer).belegt)


        ' -1 marks "no position selected", so the modify and cancel buttons are updated for an
        ' empty selection.
        AktuelleBuchungsPosition = -1
        LetzteBuchungsPosition = -1
        ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
        ZeigeArtikelListe()

        mdl_Datenbank.SchreibeAenderungsProtokollEintrag(0, 0, mdl_Hauptmodul.BedienerIndex, mdl_Hauptmodul.Tischnummer, "Sitzplaetze zusammengefuert", "", 0)

        textbox_statusmeldungen.Text = ""

        ' Hides the split panel and forces the full-table view, because after the merge no seat
        ' split remains.
        Panel_TischTeilung.Visible = False
        TischTeilungsFlag = 0
        ZeigeKompletteTischteilung = True
        ZeigeTischDatenLinksOben()
        ZeigeArtikelListe()


        ' Re-enables the input areas, which may have been disabled while the split panel was open.
        Panel_Bereich0.Enabled = True
        Panel_Bereich2.Enabled = True
        ListView_Buchung.Enabled = True


        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Button_SchnellauswahlAbbrechen_Click(sender As Object, e As EventArgs) Handles Button_SchnellauswahlAbbrechen.Click
        Panel_Schnellauswahl.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the quick-selection panel and rebuilds the touch key areas. Areas 1 and 2 get fixed
    ''' values; area 0 gets the configured start level, in the same order the icon toggle uses.
    ''' </summary>
    Private Sub Button_Schnellauswahl_Start_Click(sender As Object, e As EventArgs) Handles Button_Schnellauswahl_Start.Click

        Panel_Schnellauswahl.Visible = False

        BefuelleTouchTastenBereich(1, 1)
        BefuelleTouchTastenBereich(2, 2)
        BefuelleTouchTastenBereich(My.Settings.Standardstartebene, 0)
    End Sub

    Private Sub Button_SchnellauswahlAlleFunktionen_Click(sender As Object, e As EventArgs) Handles Button_SchnellauswahlAlleFunktionen.Click

        Panel_Schnellauswahl.Visible = False

        ' Fills area 0 with the level stored in the Ebene28 setting.
        BefuelleTouchTastenBereich(My.Settings.Ebene28, 0)
    End Sub

    Private Sub Button_SchnellauswahlRabatt_Click(sender As Object, e As EventArgs) Handles Button_SchnellauswahlRabatt.Click
        Panel_Schnellauswahl.Visible = False

        PreisAendern()
    End Sub

    ''' <summary>
    ''' Shared handler for the five split payment buttons; each button's Tag holds a payment-type
    ''' name. Paying is refused when the right-hand list is empty. Otherwise the type is looked up
    ''' by name, the operator's rights are checked, and the view switches to the right-hand
    ''' sub-table before the payment is booked through the touch key path.
    ''' </summary>
    Private Sub Button_SplittZahlart1_Click(sender As Object, e As EventArgs) Handles Button_SplittZahlart5.Click, Button_SplittZahlart4.Click, Button_SplittZahlart3.Click, Button_SplittZahlart2.Click, Button_SplittZahlart1.Click

        If ListView_rechts.Items.Count = 0 Then
            MessageboxSelf("Keine Artikel zum Teilabrechnen vorhanden!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Button As Button = sender
        Dim Zahlungsartenname As String = Button.Tag.ToString


        For i = 1 To MaxZahlungsartenAnzahl
            If Zahlungsarten(i).Bezeichnung = Zahlungsartenname Then

                ' Builds the function code "Z", then the three-digit index, a space and the name.
                ' For example, index 4 named "Bar" becomes "Z004 Bar".
                Zahlungsartenname = ("Z" & Format(i, "000") & " ") & Zahlungsartenname
                mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).FunktionsArt = 3
                mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).FunktionsUnterArt = Zahlungsartenname
                mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennManager = Zahlungsarten(i).Berechtigung
                ' Both permission flags are cleared here. Only the Berechtigung checks below set
                ' them again: 1 requires manager rights, any value above 1 requires
                ' Sonderberechtigung2, and 0 leaves the type open to every operator.
                mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennManager = False ' immer Zahlen lassen
                mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennSonderberechtigung2 = False ' immer Zahlen lassen


                If Zahlungsarten(i).Berechtigung = 1 Then mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennManager = True
                If Zahlungsarten(i).Berechtigung > 1 Then mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennSonderberechtigung2 = True

                Exit For
            End If

        Next
        ' On refusal, BefindetSichInnerhalbButtonClick is reset before returning, so later button
        ' clicks are not blocked.
        If mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennManager = True And mdl_Hauptmodul.Bediener(mdl_Hauptmodul.BedienerIndex).ManagerRecht = False Then

            MessageboxSelf("Die Verwendung dieser Zahlart ist Ihnen nicht gestattet!", "Fehlendes Manager Recht", MessageBoxButtons.OK, MessageBoxIcon.Error)

            BefindetSichInnerhalbButtonClick = False
            Exit Sub
        End If

        If mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennSonderberechtigung2 = True And mdl_Hauptmodul.Bediener(mdl_Hauptmodul.BedienerIndex).Sonderberechtigung2 = False Then
            MessageboxSelf("Die Verwendung dieser Zahlart ist Ihnen nicht gestattet!", "Fehlende Sonderberechtigung", MessageBoxButtons.OK, MessageBoxIcon.Error)
            BefindetSichInnerhalbButtonClick = False
            Exit Sub
        End If


        ' Sets TischTeilungsFlag to FlagRechts and turns off the full-table view. The list and the
        ' booking then cover only the rows whose Untertisch equals FlagRechts.
        EinmalNichtNachUnterTischFragen = True
        mdl_Hauptmodul.TischTeilungsFlag = FlagRechts
        ZeigeKompletteTischteilung = False
        ListView_Buchung.Visible = True
        ListviewSchmal()
        ZeigeArtikelListe()

        Panel_Bereich0.Enabled = True
        Panel_Bereich1.Enabled = True
        Panel_Bereich2.Enabled = True
        Panel_Splitt.Visible = False
        Panel_HinterSplitt.Visible = False

        ' Marks the table as a multi-table, in the same way the split cancel handler does.
        mdl_Hauptmodul.Tischliste(mdl_Hauptmodul.Tischnummer).MultiTisch = True

        ' btnArrayArtikelButtons_Click reads the key from the sender's Name and the area from its
        ' Tag. "99" with Tag "1" points it to the slot filled above.
        Button.Name = "99"
        Button.Tag = "1"

        Call btnArrayArtikelButtons_Click(sender, e)

    End Sub

    Private Sub Panel_Bereich0_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Bereich0.Paint

    End Sub

    ''' <summary>
    ''' Calls ShowScrollBar with bar code 0 (horizontal) and show flag 0 after every resize, so the
    ''' horizontal scrollbar stays hidden when the list changes size.
    ''' </summary>
    Private Sub ListView_Buchung_SizeChanged(sender As Object, e As EventArgs) Handles ListView_Buchung.SizeChanged
        ShowScrollBar(ListView_Buchung.Handle, 0, 0)
    End Sub

    ''' <summary>
    ''' Leaves split mode without paying. The handler returns to the full-table view with
    ''' TischTeilungsFlag 0 and closes the split panels.
    ''' </summary>
    Private Sub Button_SplittAbbruch_Click(sender As Object, e As EventArgs) Handles Button_SplittAbbruch.Click


        ListView_Buchung.Visible = True
        ZeigeKompletteTischteilung = True
        mdl_Hauptmodul.TischTeilungsFlag = 0

        ListviewSchmal()
        ZeigeArtikelListe()
        Panel_Bereich0.Enabled = True
        Panel_Bereich1.Enabled = True
        Panel_Bereich2.Enabled = True
        Panel_Splitt.Visible = False
        Panel_HinterSplitt.Visible = False


        ' The table stays flagged as a multi-table even when the split is cancelled.
        mdl_Hauptmodul.Tischliste(mdl_Hauptmodul.Tischnummer).MultiTisch = True


    End Sub

    ''' <summary>
    ''' Toggles the icon setting, mirrors it in the menu check mark, and rebuilds the three touch
    ''' key areas so the change shows at once.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        My.Settings.IconsZeigen = Not My.Settings.IconsZeigen

        If My.Settings.IconsZeigen Then
            ToolStripMenuItem3.Checked = True
        Else
            ToolStripMenuItem3.Checked = False

        End If

        BefuelleTouchTastenBereich(1, 1)
        BefuelleTouchTastenBereich(2, 2)
        BefuelleTouchTastenBereich(My.Settings.Standardstartebene, 0)


    End Sub

    ''' <summary>
    ''' Works like the split payment handler, but takes the payment-type name from the second column
    ''' of the selected row in ListView_Zahlarten. It does not switch to a sub-table before booking.
    ''' </summary>
    Private Sub Button_Zahlartenausfuehren_Click(sender As Object, e As EventArgs) Handles Button_Zahlartenausfuehren.Click

        ' With no row selected, nothing happens.
        If ListView_Zahlarten.SelectedItems.Count = 0 Then Exit Sub

        Dim Zahlungsartenname As String = ListView_Zahlarten.SelectedItems(0).SubItems(1).Text


        For i = 1 To MaxZahlungsartenAnzahl
            If Zahlungsarten(i).Bezeichnung = Zahlungsartenname Then

                Zahlungsartenname = ("Z" & Format(i, "000") & " ") & Zahlungsartenname
                mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).FunktionsArt = 3
                mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).FunktionsUnterArt = Zahlungsartenname
                mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennManager = Zahlungsarten(i).Berechtigung
                mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennManager = False ' immer Zahlen lassen
                mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennSonderberechtigung2 = False ' immer Zahlen lassen

                If Zahlungsarten(i).Berechtigung = 1 Then mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennManager = True
                If Zahlungsarten(i).Berechtigung > 1 Then mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennSonderberechtigung2 = True

                Exit For

            End If

        Next


        If mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennManager = True And mdl_Hauptmodul.Bediener(mdl_Hauptmodul.BedienerIndex).ManagerRecht = False Then

            MessageboxSelf("Die Verwendung dieser Zahlart ist Ihnen nicht gestattet!", "Fehlendes Manager Recht", MessageBoxButtons.OK, MessageBoxIcon.Error)

            BefindetSichInnerhalbButtonClick = False
            Exit Sub
        End If

        If mdl_Hauptmodul.TouchTastenAktuellImBereich(1, 99).ZeigeNurWennSonderberechtigung2 = True And mdl_Hauptmodul.Bediener(mdl_Hauptmodul.BedienerIndex).Sonderberechtigung2 = False Then
            MessageboxSelf("Die Verwendung dieser Zahlart ist Ihnen nicht gestattet!", "Fehlende Sonderberechtigung", MessageBoxButtons.OK, MessageBoxIcon.Error)
            BefindetSichInnerhalbButtonClick = False
            Exit Sub
        End If
        Panel_Schnellauswahl.Visible = False
        ' Lets the hidden quick-selection panel repaint before booking starts. This also processes
        ' any other pending window messages at this point.
        Application.DoEvents()
        CType(sender, Button).Name = "99"
        CType(sender, Button).Tag = "1"
        Call btnArrayArtikelButtons_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Both a single click and a double click close the detail overlay.
    ''' </summary>
    Private Sub ListView_Buchungsdetails_DoubleClick(sender As Object, e As EventArgs) Handles ListView_Buchungsdetails.DoubleClick, ListView_Buchungsdetails.Click
        ListView_Buchungsdetails.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the detail overlay as a 900 by 400 list centred in the client area, with six columns
    ''' and a hidden ID column. For a client width of 1280, Left is (1280 - 900) / 2 = 190. Nothing
    ''' opens when the booking list is empty.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click

        If ListView_Buchung.Items.Count = 0 Then Exit Sub

        ListView_Buchungsdetails.Visible = True

        With Me.ListView_Buchungsdetails
            .Clear()
            .Width = 900
            .Height = 400
            .Left = (Me.ClientSize.Width - .Width) / 2
            .Top = (Me.ClientSize.Height - .Height) / 2
            .Columns.Add("ID", 0, HorizontalAlignment.Left)
            .Columns.Add("PLU", 70, HorizontalAlignment.Left)
            .Columns.Add("Artikel", 350, HorizontalAlignment.Left)
            .Columns.Add("Menge", 70, HorizontalAlignment.Center)
            .Columns.Add("Preis", 90, HorizontalAlignment.Right)
            .Columns.Add("Zusatztext", 290, HorizontalAlignment.Right)
        End With

        ListView_Buchungsdetails.Font = New Font("Microsoft YaHei UI", 12, FontStyle.Regular)

        ListView_Buchungsdetails.GridLines = False

        ' Fills the overlay with the same table rows, including sub-items and the total.
        ZeigeArtikelListeFuerDetailliste()

    End Sub

    Private Sub ListView_Buchungsdetails_LostFocus(sender As Object, e As EventArgs) Handles ListView_Buchungsdetails.LostFocus


    End Sub

    ''' <summary>
    ''' Shows each main item followed by its sub-items, then a total row and a hint row.
    ''' AngezeigtTemp is cleared for all 1000 rows and set as rows are shown, so a sub-item listed
    ''' under its parent is not shown again later as a main row. As a side effect the total is
    ''' written to BuchenFormGesamtSumme and GlobalGesamtbetrag. istInArtikelAktualisieren stays
    ''' True while the list is being built.
    ''' </summary>
    Public Sub ZeigeArtikelListeFuerDetailliste()

        Dim ZuBezahlenRest As Double

        istInArtikelAktualisieren = True

        Dim Schriftfarbe As Color = Color.Black

        Dim ZuBezahlenGesamt As Double = 0
        Dim WieVielGeordert As Double = 0

        For n As Integer = 1 To 1000
            mdl_Hauptmodul.TischArtikelListe(n).AngezeigtTemp = False
        Next

        ListView_Buchungsdetails.Items.Clear()

        ' Rows that are not articles (the leading blank row, the total and the hint rows) carry
        ' the ID "-1".
        Dim item As ListViewItem = ListView_Buchungsdetails.Items.Add("-1")
        item.UseItemStyleForSubItems = False
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")

        Dim i As Integer = 1
        ' A row is shown as a main row only if its article number is not empty and it belongs to
        ' the current sub-table, or the full table is shown. Its Menge must also differ from the
        ' exact constant tested, and it must not have been shown yet.
        Do While i <= 1000

            ' für jeden Artikel eine Zeile erzeigen
            If mdl_Hauptmodul.TischArtikelListe(i).Artikelnummer <> "" And (mdl_Hauptmodul.TischTeilungsFlag = mdl_Hauptmodul.TischArtikelListe(i).Untertisch Or ZeigeKompletteTischteilung = True) And mdl_Hauptmodul.TischArtikelListe(i).Menge <> -0.0012 And mdl_Hauptmodul.TischArtikelListe(i).AngezeigtTemp = False Then

                ' And binds more tightly than Or. Zero-quantity rows are therefore hidden only
                ' when NullMengenAusblenden is on; with it off, every row passes.
                If My.Settings.NullMengenAusblenden = True And mdl_Hauptmodul.TischArtikelListe(i).Menge <> 0 Or My.Settings.NullMengenAusblenden = False Then
                    ' The total adds Menge times Preis for each shown row. For example, 2 × 3.50
                    ' plus 1 × 4.00 gives 11.00.
                    ZuBezahlenGesamt = ZuBezahlenGesamt + (mdl_Hauptmodul.TischArtikelListe(i).Menge * mdl_Hauptmodul.TischArtikelListe(i).Preis)
                    WieVielGeordert = WieVielGeordert + mdl_Hauptmodul.TischArtikelListe(i).Menge

                    Dim ListItem As ListViewItem = ListView_Buchungsdetails.Items.Add(mdl_Hauptmodul.TischArtikelListe(i).InterneID.ToString)
                    ListItem.UseItemStyleForSubItems = False

                    ListItem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(i).Artikelnummer)

                    ListItem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(i).Bezeichnung & " " & mdl_Hauptmodul.TischArtikelListe(i).Zusatztext)
                    ListItem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(i).Menge.ToString)


                    ' With ZeigeGesamtPreis the line price is shown, so 3 × 2.50 shows 7.50;
                    ' otherwise the unit price 2.50 is shown. Both use two decimals.
                    If My.Settings.ZeigeGesamtPreis = True Then
                        ListItem.SubItems.Add(FormatNumber(mdl_Hauptmodul.TischArtikelListe(i).Preis * mdl_Hauptmodul.TischArtikelListe(i).Menge, 2))
                    Else
                        ListItem.SubItems.Add(FormatNumber(mdl_Hauptmodul.TischArtikelListe(i).Preis, 2))
                    End If

                    ListItem.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(i).Zusatztext)

                    ' A main row turns red when Menge differs from MengeSchonGebucht. For example,
                    ' Menge 3 with 2 already booked leaves 1 and shows red; equal values show
                    ' black.
                    ZuBezahlenRest = mdl_Hauptmodul.TischArtikelListe(i).Menge - mdl_Hauptmodul.TischArtikelListe(i).MengeSchonGebucht

                    If ZuBezahlenRest <> 0 Then
                        Schriftfarbe = Color.Red
                    Else
                        Schriftfarbe = Color.Black
                    End If
                    For MarkierFlag As Integer = 0 To ListItem.SubItems.Count - 1
                        ListItem.SubItems(MarkierFlag).Font = New Font("Microsoft YaHei UI", 12, FontStyle.Regular)
                        ListItem.SubItems(MarkierFlag).ForeColor = Schriftfarbe
                    Next

                    ListItem = Nothing
                    ' The row is marked as shown before the sub-item scan, so it cannot match
                    ' itself as a sub-item.
                    mdl_Hauptmodul.TischArtikelListe(i).AngezeigtTemp = True

                    ' Scans all 1000 rows again for each main row. A sub-item is a row whose
                    ' InterneSubID equals the parent's InterneID on the same Untertisch.
                    For k = 1 To 1000

                        ' Sub-items with Menge 0 are never listed, whatever NullMengenAusblenden
                        ' is set to.
                        If mdl_Hauptmodul.TischArtikelListe(k).AngezeigtTemp = False And mdl_Hauptmodul.TischArtikelListe(k).Menge <> 0 Then ' Unterartikel holen
                            If mdl_Hauptmodul.TischArtikelListe(i).InterneID = mdl_Hauptmodul.TischArtikelListe(k).InterneSubID And mdl_Hauptmodul.TischArtikelListe(i).Untertisch = mdl_Hauptmodul.TischArtikelListe(k).Untertisch Then

                                If My.Settings.NullMengenAusblenden = True And mdl_Hauptmodul.TischArtikelListe(k).Menge <> 0 Or My.Settings.NullMengenAusblenden = False Then
                                    ZuBezahlenGesamt = ZuBezahlenGesamt + (mdl_Hauptmodul.TischArtikelListe(k).Menge * mdl_Hauptmodul.TischArtikelListe(k).Preis)
                                    WieVielGeordert = WieVielGeordert + mdl_Hauptmodul.TischArtikelListe(k).Menge


                                    Dim ListItemSub As ListViewItem = ListView_Buchungsdetails.Items.Add(mdl_Hauptmodul.TischArtikelListe(k).InterneID.ToString)
                                    ListItemSub.UseItemStyleForSubItems = False

                                    ' Sub-items leave the PLU column empty and show the plain name
                                    ' without the extra text appended, which sets them apart from
                                    ' main rows.
                                    ListItemSub.SubItems.Add("")
                                    ListItemSub.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(k).Bezeichnung)

                                    ListItemSub.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(k).Menge.ToString)


                                    If My.Settings.ZeigeGesamtPreis = True Then
                                        ListItemSub.SubItems.Add(FormatNumber(mdl_Hauptmodul.TischArtikelListe(k).Preis * mdl_Hauptmodul.TischArtikelListe(k).Menge, 2))
                                    Else
                                        ListItemSub.SubItems.Add(FormatNumber(mdl_Hauptmodul.TischArtikelListe(k).Preis, 2))
                                    End If

                                    ListItemSub.SubItems.Add(mdl_Hauptmodul.TischArtikelListe(k).Zusatztext)

                                    ZuBezahlenRest = mdl_Hauptmodul.TischArtikelListe(k).Menge - mdl_Hauptmodul.TischArtikelListe(k).MengeSchonGebucht

                                    ' Sub-items use softer colours: salmon while a quantity is
                                    ' still open, gray when it is fully booked.
                                    If ZuBezahlenRest <> 0 Then
                                        Schriftfarbe = Color.Salmon
                                    Else
                                        Schriftfarbe = Color.Gray
                                    End If

                                    For MarkierFlag As Integer = 0 To ListItemSub.SubItems.Count - 1
                                        ListItemSub.SubItems(MarkierFlag).Font = New Font("Microsoft YaHei UI", 12, FontStyle.Regular)
                                        ListItemSub.SubItems(MarkierFlag).ForeColor = Schriftfarbe
                                    Next

                                    ListItemSub = Nothing
                                    mdl_Hauptmodul.TischArtikelListe(k).AngezeigtTemp = True

                                End If

                            End If

                        End If

                    Next


                End If


            End If
            i = i + 1

        Loop

        ' Publishes the total so other code can read the amount shown in the overlay.
        BuchenFormGesamtSumme = ZuBezahlenGesamt

        GlobalGesamtbetrag = ZuBezahlenGesamt

        ' The total and hint rows are added only when the sum is not zero. An empty table, or one
        ' whose amounts cancel out, shows just the item rows.
        If ZuBezahlenGesamt <> 0 Then

            Dim ListItem As ListViewItem = ListView_Buchungsdetails.Items.Add("-1")
            ListItem.UseItemStyleForSubItems = False
            ListItem.SubItems.Add("")
            ListItem.SubItems.Add("Summe zu bezahlen:")
            ListItem.SubItems.Add("")
            ListItem.SubItems.Add(FormatNumber(ZuBezahlenGesamt, 2))
            ListItem.SubItems.Add("")
            For MarkierFlag As Integer = 0 To ListItem.SubItems.Count - 1
                ListItem.SubItems(MarkierFlag).Font = New Font("Microsoft YaHei UI", 12, FontStyle.Bold)
                ListItem.SubItems(MarkierFlag).ForeColor = Color.Green
            Next
            ListItem = Nothing

            Dim ListItem2 As ListViewItem = ListView_Buchungsdetails.Items.Add("-1")
            ListItem2.UseItemStyleForSubItems = False
            ListItem2.SubItems.Add("")
            ListItem2.SubItems.Add("")
            ListItem2.SubItems.Add("")
            ListItem2.SubItems.Add("")
            ListItem2.SubItems.Add("")
            ListItem2 = Nothing

            Dim ListItem3 As ListViewItem = ListView_Buchungsdetails.Items.Add("-1")
            ListItem3.UseItemStyleForSubItems = False
            ListItem3.SubItems.Add("")
            ListItem3.SubItems.Add("Zum schließen 1x auf Eintrag klicken!")
            ListItem3.SubItems.Add("")
            ListItem3.SubItems.Add("")
            ListItem3.SubItems.Add("")
            ListItem3 = Nothing

        End If

        ' Focuses the list and scrolls to the last row so the total is visible. The leading blank
        ' row guarantees there is always at least one item.
        If ListView_Buchungsdetails.Items.Count > 0 Then
            ListView_Buchungsdetails.Select()
            ListView_Buchungsdetails.EnsureVisible(ListView_Buchungsdetails.Items.Count - 1)
        End If
        istInArtikelAktualisieren = False
    End Sub

    ''' <summary>
    ''' A click on the form background or on any of the three areas closes the detail overlay.
    ''' </summary>
    Private Sub frm_buchen_Click(sender As Object, e As EventArgs) Handles MyBase.Click, Panel_Bereich0.Click, Panel_Bereich1.Click, Panel_Bereich2.Click
        If ListView_Buchungsdetails.Visible Then
            ListView_Buchungsdetails.Visible = False
        End If
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click

    End Sub

    Private Sub Panel_Bereich2_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Bereich2.Paint

    End Sub
End Class
