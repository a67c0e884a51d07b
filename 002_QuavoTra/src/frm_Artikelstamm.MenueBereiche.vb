Partial Public Class frm_Artikelstamm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text that is not a number is reset to 0 without stepping, so a click on bad input only
    ''' repairs it.
    ''' </summary>
    Private Sub PictureBox_ShopReihungMinus_Click(sender As Object, e As EventArgs) Handles PictureBox_ShopReihungMinus.Click
        If IsNumeric(TextBox_Shopreihung.Text) = False Then
            TextBox_Shopreihung.Text = "0"
            Exit Sub
        End If

        ' Stops at 0: a value of 0 or less is left unchanged.
        If CInt(TextBox_Shopreihung.Text) < 1 Then Exit Sub

        ' IsNumeric also accepts fractional text, and CInt rounds it to a whole number before the
        ' step, so the box always ends up holding an integer.
        TextBox_Shopreihung.Text = (CInt(TextBox_Shopreihung.Text) - 1).ToString
    End Sub

    ''' <summary>
    ''' Mirror of the minus handler. Together the two buttons keep the ordering value between 0 and
    ''' 999, but a value typed outside that range is only blocked from moving further out, never
    ''' pulled back in.
    ''' </summary>
    Private Sub PictureBox_ShopReihungPlus_Click(sender As Object, e As EventArgs) Handles PictureBox_ShopReihungPlus.Click
        If IsNumeric(TextBox_Shopreihung.Text) = False Then
            TextBox_Shopreihung.Text = "0"
            Exit Sub
        End If

        ' Caps at 999: 998 steps to 999, and any larger value is left unchanged.
        If CInt(TextBox_Shopreihung.Text) > 998 Then Exit Sub

        ' Example: "998" becomes "999", and a further click then stops at the check above.
        TextBox_Shopreihung.Text = (CInt(TextBox_Shopreihung.Text) + 1).ToString
    End Sub

    Private Sub TextBox_FolgeartikelOpt_TextChanged(sender As Object, e As EventArgs) Handles TextBox_FolgeartikelOpt.TextChanged

    End Sub

    Private Sub CheckBox_KeinRabatt_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_KeinRabatt.CheckedChanged

    End Sub

    ''' <summary>
    ''' If no discount is checked, variable price is cleared. Only this direction is handled here.
    ''' </summary>
    Private Sub CheckBox_KeinRabatt_Click(sender As Object, e As EventArgs) Handles CheckBox_KeinRabatt.Click
        ' Reacting to Click rather than CheckedChanged means that setting Checked from code, as
        ' CheckBox_VariablerVerkaufspreis_Click does, does not run this handler, so the two boxes
        ' cannot keep toggling each other.
        If CheckBox_KeinRabatt.Checked Then
            CheckBox_VariablerVerkaufspreis.Checked = False
        End If
    End Sub

    Private Sub ArtikelAusCSVImportierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArtikelAusCSVImportierenToolStripMenuItem.Click
        frm_Artikelimport.ShowDialog()
        ' Reruns the clear-search handler so the form refreshes after the import dialog closes.
        btn_sucheloeschen_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Wired to focus, key and mouse events so that every way of reaching the combo runs the
    ''' voucher guard. The KeyEventArgs and MouseEventArgs arrive here as plain EventArgs.
    ''' </summary>
    Private Sub ComboBox_Artikelgruppe_GotFocus(sender As Object, e As EventArgs) Handles ComboBox_Artikelgruppe.GotFocus, _
        ComboBox_Artikelgruppe.KeyDown, ComboBox_Artikelgruppe.MouseDown, _
        ComboBox_Artikelgruppe.MouseUp

        ' While the voucher box is checked, the group is forced to Gutschein. Focus moves away
        ' first so the combo cannot be edited, and the red flash marks the cause.
        If CheckBox_Gutschein.Checked = True Then
            TextBox_ArtikelZusatztext.Focus()
            ComboBox_Artikelgruppe.Text = "Gutschein"
            CheckBox_Gutschein.BackColor = Color.Red
            Warte(1)
            ' After the pause the colour is set to White whatever it was before the flash.
            CheckBox_Gutschein.BackColor = Color.White
        End If
    End Sub


    ''' <summary>
    ''' Each of the four menu buttons passes itself and its own panel, and ZeigeMenue does all the
    ''' switching.
    ''' </summary>
    Private Sub Button_MenuePreise_Click(sender As Object, e As EventArgs) Handles Button_MenuePreise.Click
        ZeigeMenue(Button_MenuePreise, Panel_Preise)
    End Sub

    Private Sub Button_MenueLager_Click(sender As Object, e As EventArgs) Handles Button_MenueLager.Click
        ZeigeMenue(Button_MenueLager, Panel_Lager)
    End Sub

    Private Sub Button_MenueSonstiges_Click(sender As Object, e As EventArgs) Handles Button_MenueSonstiges.Click
        ZeigeMenue(Button_MenueSonstiges, Panel_Sonstiges)
    End Sub

    Private Sub Button_MenueGastroshop_Click(sender As Object, e As EventArgs) Handles Button_MenueGastroshop.Click
        ZeigeMenue(Button_MenueGastroshop, Panel_Gastroshop)
    End Sub

    ''' <summary>
    ''' Zeigt den Bereich des gewählten Menüknopfs unter den Knöpfen an der Stelle von Panel_Preise; der aktive Knopf ist
    ''' dunkel mit weißer Schrift (ZeigeAktuellenArtikelAmFormular lädt Rezeptur und Produktfoto nur bei weißer Schrift).
    ''' </summary>
    Sub ZeigeMenue(Knopf As Button, Bereich As Panel)
        ' Is compares references, so only the button passed as Knopf turns dark with white text. A
        ' button outside these four would leave all four white.
        For Each b As Button In {Button_MenuePreise, Button_MenueLager, Button_MenueSonstiges, Button_MenueGastroshop}
            b.BackColor = If(b Is Knopf, Color.FromArgb(64, 64, 64), Color.White)
            b.ForeColor = If(b Is Knopf, Color.White, Color.Black)
        Next
        ' Shows only the chosen panel and hides the other three.
        For Each p As Panel In {Panel_Preise, Panel_Lager, Panel_Sonstiges, Panel_Gastroshop}
            p.Visible = p Is Bereich
        Next
        ' All panels share one spot, left-aligned with the first menu button and 18 pixels below
        ' it. Example: if Button_MenuePreise has Left 10 and Bottom 40, the panel goes to (10,
        ' 58).
        Bereich.Location = New Point(Button_MenuePreise.Left, Button_MenuePreise.Bottom + 18)
        ' Puts the panel above any overlapping controls in the z-order.
        Bereich.BringToFront()
        ' Only the Lager and Gastroshop areas save and redisplay the article. The save comes first
        ' so pending edits are stored, and the redisplay runs after the colours above are set, so
        ' the active button already has white text.
        If Bereich Is Panel_Lager Or Bereich Is Panel_Gastroshop Then
            GeaendertenArtikelSpeichern()
            ZeigeAktuellenArtikelAmFormular()
        End If
    End Sub

    ''' <summary>
    ''' Also runs when the allergen text box gets focus, so entering the box opens the picker. The
    ''' modifier panel is hidden so the two overlays are not shown at once.
    ''' </summary>
    Private Sub Button_AllergeneAendern_Click(sender As Object, e As EventArgs) Handles Button_AllergeneAendern.Click, TextBox_Allergene.GotFocus
        Panel_Alergene.Left = 143
        Panel_Alergene.Top = 100
        Panel_Modifikatoren.Visible = False
        Panel_Alergene.Visible = True
    End Sub

    Private Sub btn_AllergeneSchliessen_Click(sender As Object, e As EventArgs) Handles btn_AllergeneSchliessen.Click
        Panel_Alergene.Visible = False
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        Panel_Modifikatoren.Visible = False
    End Sub

    Sub AllergeneListeAnzeigen()
        With ListView_Allergene
            ' Clear removes columns as well as items, which is why the column is added again on
            ' every call.
            .Clear()
            .Columns.Add("Allergen", 290, HorizontalAlignment.Left)
            ' Starts at 1, so slot 0 of Allergene is never listed, and empty slots are skipped.
            For i As Integer = 1 To UBound(Allergene)
                If Allergene(i) <> "" Then .Items.Add(Allergene(i))
            Next
        End With
    End Sub

    Sub Modifikatorenlistezeigen()
        With ListView_Modifikatoren
            .Clear()
            .Columns.Add("PLU", 80, HorizontalAlignment.Left)
            .Columns.Add("Artikel", 210, HorizontalAlignment.Left)
            ' Walks the loaded articles from index 1 up to MaxArtikelAnzahlLoaded and lists only
            ' those flagged as Modifikator.
            For i As Integer = 1 To MaxArtikelAnzahlLoaded
                ' The item text is the article number, which
                ' ListView_Modifikatoren_SelectedIndexChanged toggles into
                ' TextBox_FolgeartikelOpt.
                If Artikelliste(i).Modifikator Then .Items.Add(Artikelliste(i).Artikelnummer).SubItems.Add(Artikelliste(i).Artikelbezeichnung)
            Next
        End With
    End Sub

    ''' <summary>Nimmt den Eintrag in die Komma-Liste auf oder, wenn er schon darin steht, heraus; leere Einträge fallen weg.</summary>
    Function ListeneintragUmschalten(Liste As String, Eintrag As String, Trenner As String) As String
        ' Appending "" turns Nothing into an empty string. The list is always split on "," and
        ' each part trimmed, so lists joined with ", " split back cleanly. Example: "Gluten,
        ' Milch" gives Gluten and Milch.
        Dim Eintraege As List(Of String) = Split(Liste & "", ",").Select(Function(x) Trim(x)).Where(Function(x) x <> "").ToList()
        ' The match ignores case, and every copy of the entry is removed. Example: toggling
        ' "milch" in "Gluten, Milch, milch" leaves "Gluten". Duplicates of other entries stay.
        If Eintraege.Contains(Eintrag, StringComparer.OrdinalIgnoreCase) Then
            Eintraege.RemoveAll(Function(x) String.Equals(x, Eintrag, StringComparison.OrdinalIgnoreCase))
        ElseIf Eintrag <> "" Then
            ' An empty Eintrag is never added, so a call with "" only tidies the list.
            Eintraege.Add(Eintrag)
        End If
        Return String.Join(Trenner, Eintraege)
    End Function

    Private Sub ListView_Allergene_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Allergene.SelectedIndexChanged
        ' Clearing the selection at the end raises this event again, and this guard ends that
        ' second run.
        If ListView_Allergene.SelectedItems.Count = 0 Then Exit Sub
        Dim Allergen As String = ListView_Allergene.SelectedItems(0).Text
        ' "keine" schließt die übrigen Allergene aus und umgekehrt.
        If Allergen = "keine" Then
            ' "keine" replaces the whole list, and clicking it again while it stands alone empties
            ' the box.
            TextBox_Allergene.Text = If(TextBox_Allergene.Text = "keine", "", "keine")
        Else
            ' When the box holds only "keine", the list starts empty, so picking Milch gives
            ' "Milch" rather than "keine, Milch".
            TextBox_Allergene.Text = ListeneintragUmschalten(If(TextBox_Allergene.Text = "keine", "", TextBox_Allergene.Text), Allergen, ", ")
        End If
        ' Removing the selection lets the same row be clicked again to toggle the entry back out.
        ListView_Allergene.SelectedItems.Clear()
    End Sub

    Private Sub ListView_Modifikatoren_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Modifikatoren.SelectedIndexChanged
        If ListView_Modifikatoren.SelectedItems.Count = 0 Then Exit Sub
        ' Same toggle for follow-up articles, joined with a plain comma instead of ", ".
        TextBox_FolgeartikelOpt.Text = ListeneintragUmschalten(TextBox_FolgeartikelOpt.Text, ListView_Modifikatoren.SelectedItems(0).Text, ",")
        ListView_Modifikatoren.SelectedItems.Clear()
    End Sub

    Private Sub TextBox_Allergene_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Allergene.LostFocus
        ' Adds nothing and only tidies the list: " Milch,,Ei " becomes "Milch, Ei".
        TextBox_Allergene.Text = ListeneintragUmschalten(TextBox_Allergene.Text, "", ", ")
    End Sub

    ''' <summary>
    ''' The calls run from the inside out: special characters are stripped first, then the existence
    ''' check runs on the cleaned text, and the comma tidy-up comes last.
    ''' </summary>
    Private Sub TextBox_Folgeartikel_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Folgeartikel.LostFocus
        ' Wie bei den optionalen Folgeartikeln: Sonderzeichen und nicht vorhandene Artikel entfernen, Kommas bereinigen.
        TextBox_Folgeartikel.Text = ListeneintragUmschalten(PruefeObFolgeartikelExistieren(EntferneSonderzeichen(TextBox_Folgeartikel.Text)), "", ",")
    End Sub

    ''' <summary>
    ''' The final Trim also drops blank lines and whitespace at the start and end of the whole text:
    ''' "Text" followed by two line breaks becomes "Text".
    ''' </summary>
    Private Sub TextBox_Webtext_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Webtext.LostFocus
        ' Zeilenweise, damit die Zeilenumbrüche des Shop-Texts bleiben.
        TextBox_Webtext.Text = String.Join(vbCrLf, Split(TextBox_Webtext.Text, vbCrLf).Select(Function(z) EntferneSonderzeichen(z))).Trim()
    End Sub

    ''' <summary>
    ''' One handler serves both combos. Because sender is typed Object, .Text is resolved at run
    ''' time on whichever combo lost focus.
    ''' </summary>
    Private Sub ComboBox_Gebinde_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_Gebinde.LostFocus, ComboBox_Lieferant.LostFocus
        sender.Text = EntferneSonderzeichen(sender.Text)
    End Sub

    Private Sub TextBox_Webtext_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Webtext.TextChanged
        ' Shows how many characters are still left. Example: with a MaxLength of 500 and 120
        ' characters typed, the label reads "(380 Zeichen)".
        Label31.Text = "Shop-Text:" & vbCrLf & "(" & (TextBox_Webtext.MaxLength - TextBox_Webtext.Text.Length).ToString & " Zeichen)"
    End Sub

    Private Sub ComboBox_Gebinde_Click(sender As Object, e As EventArgs) Handles ComboBox_Gebinde.Click, ComboBox_Lieferant.Click
        ' An empty combo drops its list open on click so the choices are visible at once.
        If sender.Text = "" Then sender.DroppedDown = True
    End Sub

    ''' <summary>Diese Änderungen übernimmt GeaendertenArtikelSpeichern beim Speichern; hier ist nichts zu tun.</summary>
    Private Sub ComboBox_Gebinde_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Gebinde.SelectedIndexChanged, ComboBox_Lieferant.SelectedIndexChanged, CheckBox_Gutschein.CheckedChanged, CheckBox_VariablerVerkaufspreis.CheckedChanged, TextBox_Folgeartikel.TextChanged
    End Sub

    ''' <summary>
    ''' Because of the guard below, a printer that is already set is never replaced by changing the
    ''' group.
    ''' </summary>
    Private Sub ComboBox_Artikelgruppe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Artikelgruppe.SelectedIndexChanged
        ' Ein Artikel ohne Bondrucker bekommt den Bondrucker seiner Artikelgruppe (wie bei der automatischen Zuordnung).
        If ComboBox_Bondrucker1.Text <> "" Then Exit Sub
        ' Takes the first group whose name matches the combo text. The non-empty test stops an
        ' empty combo text from matching an unused group slot, and appending "" turns a missing
        ' printer into an empty string.
        For i As Integer = 1 To MaxArtikelGruppenEver
            If Artikelgruppen(i).Name <> "" And Artikelgruppen(i).Name = ComboBox_Artikelgruppe.Text Then
                ComboBox_Bondrucker1.Text = Artikelgruppen(i).Bondrucker & ""
                Exit For
            End If
        Next
    End Sub

    Private Sub CheckBox_Gutschein_Click(sender As Object, e As EventArgs) Handles CheckBox_Gutschein.Click
        ' Gutscheine gehören in die Artikelgruppe Gutschein und haben 0% Steuer (siehe btn_verlassen_click).
        If CheckBox_Gutschein.Checked Then
            ' The tax rate is written as zero with two decimals.
            ComboBox_Artikelgruppe.Text = "Gutschein"
            ComboBox_Steuer1.Text = FormatNumber(0, 2)
        End If
    End Sub

    ''' <summary>Gegenstück zu CheckBox_KeinRabatt_Click: ein freier Preis nimmt "kein Rabatt" weg.</summary>
    Private Sub CheckBox_VariablerVerkaufspreis_Click(sender As Object, e As EventArgs) Handles CheckBox_VariablerVerkaufspreis.Click
        If CheckBox_VariablerVerkaufspreis.Checked Then CheckBox_KeinRabatt.Checked = False
    End Sub

    ''' <summary>Die Artikelart gleich speichern: sie bestimmt die Farbe in der Artikelliste und die Modifikatorenliste.</summary>
    Private Sub CheckBox_Modifikator_Click(sender As Object, e As EventArgs) Handles CheckBox_Modifikator.Click, CheckBox_Waagenartikel.Click
        ' Shared by the modifier and scale-article boxes. The modifier list is rebuilt only while
        ' its panel is open, so an open list picks up the change at once.
        GeaendertenArtikelSpeichern()
        If Panel_Modifikatoren.Visible Then Modifikatorenlistezeigen()
    End Sub

    ''' <summary>
    ''' Also runs on KeyUp in the purchase-price box; its KeyEventArgs arrive as plain EventArgs.
    ''' </summary>
    Private Sub TextBox_EK_TextChanged(sender As Object, e As EventArgs) Handles TextBox_EK.TextChanged, TextBox_EK.KeyUp, TextBox_Preis1.TextChanged, ComboBox_Steuer1.SelectedIndexChanged
        ZeigeSpanne()
    End Sub

    ''' <summary>Spanne wie in ZeigeAktuellenArtikelAmFormular, aber aus den Eingabefeldern.</summary>
    Sub ZeigeSpanne()
        ' If any of the three fields is not numeric, the method returns and the margin box keeps
        ' its last text and colour.
        If Not IsNumeric(TextBox_Preis1.Text) Or Not IsNumeric(TextBox_EK.Text) Or Not IsNumeric(ComboBox_Steuer1.Text) Then Exit Sub
        Dim EK As Double = CDbl(TextBox_EK.Text)
        ' With a purchase price of 0 the margin box is hidden, and no percentage is worked out.
        TextBox_spanne.Visible = EK <> 0
        If EK = 0 Then Exit Sub
        ' Removes tax from the gross price: 11.90 at 19 % gives 11.90 / 119 * 100 = 10.00 net.
        Dim Nettopreis As Double = CDbl(TextBox_Preis1.Text) / (100 + CDbl(ComboBox_Steuer1.Text)) * 100
        ' With a net price of 10.00 and a purchase price of 8.00: (10 / 8 - 1) * 100 = 25 %.
        Dim Spanneprozent As Double = ((Nettopreis / EK) - 1) * 100
        TextBox_spanne.Text = "Spanne: " & FormatNumber(Nettopreis - EK, 2) & " (" & FormatNumber(Spanneprozent, 0) & "%)"
        ' Below 1 % the box turns orange-red with white text, above 100 % yellow-green, and
        ' anything between stays white. At 25 % it stays white.
        TextBox_spanne.BackColor = If(Spanneprozent < 1, Color.OrangeRed, If(Spanneprozent > 100, Color.YellowGreen, Color.White))
        TextBox_spanne.ForeColor = If(Spanneprozent < 1, Color.White, Color.Black)
    End Sub

    Function ArtikelnummerVergeben(Nummer As String) As Boolean
        ' Opens its own connection on every call. The number is passed as a parameter, and a count
        ' above zero means it is taken.
        Dim Verbindung As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")
        Dim Befehl As New OleDb.OleDbCommand("SELECT COUNT(*) FROM Artikel WHERE Artikelnummer=?", Verbindung)
        Befehl.Parameters.AddWithValue("?", Nummer)
        Verbindung.Open()
        ArtikelnummerVergeben = CInt(Befehl.ExecuteScalar()) > 0
        Verbindung.Close()
    End Function

    ''' <summary>Die nächste freie numerische Artikelnummer ab Start in Schrittrichtung (ohne Zahl: ab der höchsten).</summary>
    Function FreieArtikelnummer(Start As String, Schritt As Integer) As String
        Dim Nummer As Long
        ' If Start is not a whole number, the search starts from the highest all-digit article
        ' number in the loaded list. The Like pattern matches any text that holds a non-digit, and
        ' the length limit under 18 keeps CLng within Long range. With no such number it starts
        ' from 0.
        If Not Long.TryParse(Start, Nummer) Then Nummer = (From a In Artikelliste Where a.Artikelnummer <> "" AndAlso Not a.Artikelnummer Like "*[!0-9]*" AndAlso a.Artikelnummer.Length < 18 Select CLng(a.Artikelnummer)).DefaultIfEmpty(0).Max()
        ' The loop always steps at least once. Each candidate is checked against the database, not
        ' against the loaded list.
        Do
            Nummer += Schritt
        Loop While Nummer > 0 AndAlso ArtikelnummerVergeben(Nummer.ToString)
        ' Example: Start "100", Schritt -1, 99 taken and 98 free gives "98". Start "1" with -1
        ' reaches 0, so Start itself comes back.
        Return If(Nummer > 0, Nummer.ToString, Start)
    End Function

    Private Sub PictureBox_ArtNrPlus_Click(sender As Object, e As EventArgs) Handles PictureBox_ArtNrPlus.Click, PictureBox_ArtNrMinus.Click
        ' Nur für neue (noch nicht gespeicherte) Artikel, deren Nummer eingegeben werden kann.
        If Not TextBox_Artikelnummer.Enabled Then Exit Sub
        ' The direction depends on which of the two picture boxes raised the event.
        TextBox_Artikelnummer.Text = FreieArtikelnummer(TextBox_Artikelnummer.Text, If(sender Is PictureBox_ArtNrMinus, -1, 1))
    End Sub

    Private Sub PictureBox_ArtNrDuplizieren_Click(sender As Object, e As EventArgs) Handles PictureBox_ArtNrDuplizieren.Click
        If TextBox_Artikelnummer.Text = "" Then Exit Sub
        ' Saving first means the template holds the edits still on the form.
        GeaendertenArtikelSpeichern()
        Dim Vorlage As ArtikelStructure = Artikelliste(ArtikelIndexInBearbeitung)
        btn_neuerArtikel_Click(sender, e)
        ' Die Kopie bekommt die nächste freie Nummer und keinen Lagerstand; gespeichert wird sie wie ein neuer Artikel.
        Vorlage.Artikelnummer = FreieArtikelnummer(Vorlage.Artikelnummer, 1)
        Vorlage.Lager1 = 0 : Vorlage.Lager2 = 0 : Vorlage.Lager3 = 0
        ' The template is written to whatever slot ArtikelIndexInBearbeitung names after
        ' btn_neuerArtikel_Click has run.
        Artikelliste(ArtikelIndexInBearbeitung) = Vorlage
        ZeigeAktuellenArtikelAmFormular()
        ' Once shown, the stored entry loses its number while the text box keeps the proposed one,
        ' and the box is unlocked so that number can still be changed before saving.
        Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer = ""
        TextBox_Artikelnummer.Enabled = True
        TextBox_Artikelnummer.Focus()
    End Sub

    Private Sub TextBox_Artikelnummer_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Artikelnummer.TextChanged
        ' Only editable numbers are checked, and each text change runs a database count, so a
        ' taken number turns red while it is being typed.
        TextBox_Artikelnummer.BackColor = If(TextBox_Artikelnummer.Enabled AndAlso TextBox_Artikelnummer.Text <> "" AndAlso ArtikelnummerVergeben(TextBox_Artikelnummer.Text), Color.OrangeRed, Color.White)
    End Sub

    Private Sub TextBox_Artikelnummer_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Artikelnummer.LostFocus
        ' Eine vergebene Nummer würde beim Speichern den anderen Artikel überschreiben (Update über die Artikelnummer).
        If Not TextBox_Artikelnummer.Enabled Then Exit Sub
        ' Special characters are stripped before the check, so the cleaned number is the one
        ' tested.
        TextBox_Artikelnummer.Text = EntferneSonderzeichen(TextBox_Artikelnummer.Text)
        If TextBox_Artikelnummer.Text <> "" AndAlso ArtikelnummerVergeben(TextBox_Artikelnummer.Text) Then
            MessageboxSelf("Die Artikelnummer " & TextBox_Artikelnummer.Text & " ist bereits vergeben!", "Artikelnummer vergeben", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Emptying the box also raises TextChanged, which turns the background white again.
            TextBox_Artikelnummer.Text = ""
        End If
    End Sub

    ''' <summary>Speichert den Artikel, lädt die Liste (mit dem Suchbegriff) neu und zeigt wieder denselben Artikel.</summary>
    Sub ArtikellisteNeuLaden()
        GeaendertenArtikelSpeichern()
        If TextBox_suche.Text <> "" Then
            ' Doubling single quotes keeps the search text inside the SQL string literals below.
            Dim Suchtext As String = Replace(TextBox_suche.Text, "'", "''")
            ArtikelSucheSQLGlobal = " WHERE (Artikelnummer LIKE '%" & Suchtext & "%' or Artikelbezeichnung LIKE '%" & Suchtext & "%' or Zusatztext LIKE '%" & Suchtext & "%' or Webtext LIKE '%" & Suchtext & "%' or EAN LIKE '%" & Suchtext & "%' or Lieferant LIKE '%" & Suchtext & "%')"
        End If
        LadeArtikelDatenbank(0, "")
        ' The filter is cleared right after loading, so later loads of the article database run
        ' unfiltered.
        ArtikelSucheSQLGlobal = ""
        ZeigeArtikelInListview()
        ' Über die Nummer: ein neuer oder inzwischen eingefügter Artikel verschiebt die Positionen in der Liste.
        Dim Gefunden As Integer = Array.FindIndex(Artikelliste, 1, MaxArtikelAnzahlLoaded, Function(a) a.Artikelnummer = TextBox_Artikelnummer.Text)
        ' Without a match, the old position is kept but limited to the rows now in the list.
        ' Example: old index 50 with 30 rows gives 30, and 0 gives 1.
        ArtikelIndexInBearbeitung = If(TextBox_Artikelnummer.Text <> "" And Gefunden > 0, Gefunden, Math.Max(1, Math.Min(ArtikelIndexInBearbeitung, listview_Artikel.Items.Count)))
        ZeigeAktuellenArtikelAmFormular()
        ' The list view counts from 0 and Artikelliste from 1, hence the -1.
        listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).Selected = True
        listview_Artikel.EnsureVisible(ArtikelIndexInBearbeitung - 1)
    End Sub

    Private Sub Button_Aktualisieren_Click(sender As Object, e As EventArgs) Handles Button_Aktualisieren.Click
        ArtikellisteNeuLaden()
    End Sub

    Private Sub Label_PreisPlanung_Click(sender As Object, e As EventArgs) Handles Label_PreisPlanung.Click, PictureBox_PreisPlanung.Click
        ' Geplante Preise stehen in Preis 4 und 5; frm_Preisplanung überträgt sie für alle Artikel.
        GeaendertenArtikelSpeichern()
        frm_Preisplanung.ShowDialog()
        ZeigeAktuellenArtikelAmFormular()
        ArtikellisteNeuLaden()
    End Sub

    Private Sub btn_Druckerzuweisung2_Click(sender As Object, e As EventArgs) Handles btn_Druckerzuweisung2.Click
        Dim res As Integer = MessageboxSelf("Möchten Sie wirklich allen Artikel den 2. Bondrucker '" & ComboBox_Bondrucker2.Text & "' zuweisen?", "Gleicher 2. Bondrucker für alle Artikel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Anything but Yes stops the bulk change before anything is saved or written.
        If res = vbNo Then Exit Sub
        GeaendertenArtikelSpeichern()
        Dim mydbConnection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")
        ' The update has no WHERE clause, so every row of Artikel gets the same second printer.
        ' OleDb binds the ? placeholder by position, so the parameter name below is not used for
        ' matching.
        Dim mycommand As New OleDb.OleDbCommand("Update Artikel Set Bondrucker2=?;", mydbConnection)
        mycommand.Parameters.AddWithValue("@Bondrucker2", ComboBox_Bondrucker2.Text)
        mydbConnection.Open()
        mycommand.ExecuteNonQuery()
        mydbConnection.Close()
        ' The reload shows the new printer on the form and in the list.
        ArtikellisteNeuLaden()
    End Sub

    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        ' Prints only what the list view shows, and the current search text is passed along with
        ' it.
        DruckeListeA4Universal(listview_Artikel, "Artikelliste", TextBox_suche.Text, 0.019, 8)
    End Sub

    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        Dim saveFileDialog1 As New SaveFileDialog With {.Filter = "CSV files (*.CSV)|*.csv", .FilterIndex = 1, .RestoreDirectory = True}
        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The file is opened only when the export reports success.
            If ExportListViewToCSV(saveFileDialog1.FileName, listview_Artikel) Then Process.Start(saveFileDialog1.FileName)
        End If
    End Sub

    Private Sub ArtikellisteKomplettDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArtikellisteKomplettDruckenToolStripMenuItem.Click
        GeaendertenArtikelSpeichern()
        frm_Artikelliste.ShowDialog()
        ' The list is reloaded afterwards in case the dialog changed article data.
        ArtikellisteNeuLaden()
    End Sub

    Private Sub ArtikellisteKomplettExportierenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ArtikellisteKomplettExportierenToolStripMenuItem1.Click
        Dim saveFileDialog1 As New SaveFileDialog With {.Filter = "CSV files (*.CSV)|*.csv", .FilterIndex = 1, .RestoreDirectory = True, .FileName = "Artikeldaten.csv"}
        If saveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' Unlike the list export above, this writes every row and column of the table. The save
        ' runs only after a file name has been confirmed, so cancelling changes nothing.
        GeaendertenArtikelSpeichern()
        ' Die ganze Tabelle Artikel, wie beim Finanzexport (mdl_CSVExport.vb).
        ExportAccessTabelleinCSV(IO.Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"), "SELECT * FROM Artikel", saveFileDialog1.FileName, "", "Artikel")
    End Sub

    Private Sub EtikettenDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EtikettenDruckenToolStripMenuItem.Click
        GeaendertenArtikelSpeichern()
        ' The label dialog receives the current article through the global GlobalSuchArtikel, set
        ' after saving.
        GlobalSuchArtikel = TextBox_Artikelnummer.Text
        frm_Artikeletiketten.ShowDialog()
    End Sub

End Class
