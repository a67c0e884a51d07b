' Drives the article list of the article master form: it loads the article data into a list view,
' colours each row by article kind and marks faulty entries. Search and sort work by setting
' global SQL fragments and then reloading. Each reload runs in the same order:
' LadeArtikelDatenbank fills Artikelliste and MaxArtikelAnzahlLoaded, ZeigeArtikelInListview
' rebuilds the rows, then ArtikelIndexInBearbeitung is set and ZeigeAktuellenArtikelAmFormular
' shows that article. Each row's text holds the 1-based Artikelliste index, which maps a selection
' back to the array. Option Compare Text makes every string comparison here case-insensitive,
' including the "KK" prefix check and the group-name matching.
Option Compare Text

Partial Public Class frm_Artikelstamm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On leaving, pending edits are saved first. Two checks then only warn by message box, and the
    ''' form closes either way.
    ''' </summary>
    Private Sub btn_verlassen_click(sender As Object, e As EventArgs) Handles btn_verlassen.Click
        Panel_Modifikatoren.Visible = False
        Panel_Alergene.Visible = False
        GeaendertenArtikelSpeichern()
        ' Selecting the first row can raise SelectedIndexChanged, which moves the edit fields to
        ' that row's article.
        If listview_Artikel.Items.Count > 0 Then listview_Artikel.Items(0).Selected = True
        UebergabeArtikel = ""
        Dim Fehlerliste As String = ""
        Fehlerliste = ""
        For x As Integer = 1 To MaxArtikelAnzahlLoaded - 1
            If Artikelliste(x).Gutschein = True And Artikelliste(x).Steuer1 <> 0 Then
                ' A line is appended only while the list is under 200 characters, so the message
                ' stays short. At 190 characters a 30-character name still goes in, giving 220,
                ' and everything after it is dropped.
                If Fehlerliste.Length < 200 Then Fehlerliste = Fehlerliste & Artikelliste(x).Artikelbezeichnung & vbCrLf
            End If
        Next
        If Fehlerliste <> "" Then MsgBox("Gutscheinartikel dürfen nur 0% Steuer aufweisen:" & vbCrLf & Fehlerliste, MsgBoxStyle.OkOnly, "Falscher Steuersatz")
        Fehlerliste = ""
        For x As Integer = 1 To MaxArtikelAnzahlLoaded - 1
            ' Because of Option Compare Text, a lowercase "kk" prefix is reported as well.
            If Strings.Left(Artikelliste(x).Artikelnummer, 2) = "KK" Then
                If Fehlerliste.Length < 200 Then Fehlerliste = Fehlerliste & Artikelliste(x).Artikelnummer & " " & Artikelliste(x).Artikelbezeichnung & vbCrLf
            End If
        Next
        If Fehlerliste <> "" Then MsgBox("Artikelnummern dürfen nicht mit 'KK' beginnen:" & vbCrLf & Fehlerliste, MsgBoxStyle.OkOnly, "Artikelnummer nicht zulässig")

        ' Close raises FormClosing, which runs the course and tax-rate checks.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus. The flag, reset in Load, limits the heavy
    ''' loading to the first activation after each Load.
    ''' </summary>
    Private Sub frm_Artikelstamm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If ActivateSchonAufgerufen Then Exit Sub

        ' Gives the form a chance to paint before the long database load.
        Application.DoEvents()

        LadeArtikelDatenbank(0, "")

        Application.DoEvents()
        ZeigeArtikelInListview()
        Application.DoEvents()
        ZeigeAktuellenArtikelAmFormular()
        If listview_Artikel.Items.Count > 0 Then
            listview_Artikel.Items(0).Selected = True
            listview_Artikel.Items(0).Focused = True
        End If
        TextBox_suche.Focus()
        ActivateSchonAufgerufen = True
        ' Ends the wait cursor that Load switched on.
        Cursor = Cursors.Default
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing the sort fragment means the next load of the article list starts without the
        ' sort chosen here.
        ArtikelSortierungSQLGlobal = ""
        PruefeSpeisenfolgen()
        PruefeSteuersaetze()
    End Sub

    Private Sub frm_Artikelstamm_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode, so ZeigeHilfe shows help keyed by the
        ' form's name instead.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Load fills the combos and the recipe columns only; the article data itself is loaded later
    ''' in Activated.
    ''' </summary>
    Private Sub frm_Artikelstamm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor
        ActivateSchonAufgerufen = False
        TextBox_spanne.Text = "Spanne: 0,00 (0%)"
        TextBox_spanne.BackColor = Color.White

        CheckBox_BelegdruckGlobal.Checked = My.Settings.Belegdruck
        AllergeneListeAnzeigen()
        TextBox_Lagerstandswarnung.Text = My.Settings.Lagerstandswarnung.ToString
        TextBox_suche.Text = ""
        ComboBox_Speisenfolge.Items.Clear()
        ' Speisenfolgen(1..10) go in order, so combo index i-1 corresponds to Speisenfolgen(i).
        For i As Integer = 1 To 10
            ComboBox_Speisenfolge.Items.Add(Speisenfolgen(i))
        Next
        ArtikelIndexInBearbeitung = 1
        PreisbezeichnungAnzeigen()

        BefuelleComboMitLieferant(ComboBox_Lieferant)
        BefuelleComboMitDruckern(ComboBox_Bondrucker1)
        ' The three remote display entries come after the printers, so they are the last choices
        ' in each printer combo.
        ComboBox_Bondrucker1.Items.Add("Ferndisplay 1")
        ComboBox_Bondrucker1.Items.Add("Ferndisplay 2")
        ComboBox_Bondrucker1.Items.Add("Ferndisplay 3")
        BefuelleComboMitDruckern(ComboBox_Bondrucker2)
        ComboBox_Bondrucker2.Items.Add("Ferndisplay 1")
        ComboBox_Bondrucker2.Items.Add("Ferndisplay 2")
        ComboBox_Bondrucker2.Items.Add("Ferndisplay 3")
        BefuelleComboMitSteuersatz(ComboBox_Steuer1)
        BefuelleComboMitSteuersatz(ComboBox_Steuer2)
        BefuelleComboMitSteuersatz(ComboBox_Steuer3)
        BefuelleComboMitSteuersatz(ComboBox_Steuer4)
        BefuelleComboMitSteuersatz(ComboBox_Steuer5)
        BefuelleComboMitSteuersatz(ComboBox_Steuer6)

        ZeigeArtikelGruppeInCombo()

        With ListView_Rezeptur
            .Clear()
            ' The zero-width ID column keeps the ID as the item text while hiding it from view.
            .Columns.Add("ID", 0, HorizontalAlignment.Left)
            .Columns.Add("Artikelnummer", 120, HorizontalAlignment.Left)
            .Columns.Add("Lager", 80, HorizontalAlignment.Center)
            .Columns.Add("RezeptMenge", 90, HorizontalAlignment.Center)
        End With
    End Sub

    Private Sub btn_rezeptur_Click(sender As Object, e As EventArgs) Handles btn_rezeptur.Click
        Dim Aenderung As Object = False

        ' Saves pending edits and loads the recipe articles. If a search is active, the full list
        ' is reloaded before the recipe dialog opens, and the recipe view is refreshed once the
        ' dialog returns.
        GeaendertenArtikelSpeichern()
        LadeAlleRezepturartikel()
        If TextBox_suche.Text <> "" Then
            TextBox_suche.Text = ""
            LadeArtikelDatenbank(0, "")
            ZeigeArtikelInListview()
        End If

        frm_Rezepturen.ShowDialog()
        ZeigeRezeptur()
    End Sub

    Private Sub frm_Artikelstamm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' Rebuilds the list from Artikelliste(1..MaxArtikelAnzahlLoaded), so list row j-1 holds
    ''' article j. That offset is relied on by the group check below and by SelectedIndexChanged.
    ''' </summary>
    Sub ZeigeArtikelInListview()
        Cursor = Cursors.WaitCursor
        Dim ArtikelAnzahl As Integer = 0
        With listview_Artikel
            ' Disabling the list and suspending layout avoids a redraw per added row and keeps the
            ' user from clicking while rows are added.
            .Enabled = False
            .SuspendLayout()
            ' Clear removes the columns as well as the items, which is why every column is added
            ' again.
            .Clear()
            .Columns.Add("ID", 0, HorizontalAlignment.Left)
            .Columns.Add("ArtNr.", 70, HorizontalAlignment.Left)
            .Columns.Add("Bezeichnung", 330, HorizontalAlignment.Left)
            .Columns.Add("Artiklgruppe", 120, HorizontalAlignment.Left)
            .Columns.Add("Preis", 70, HorizontalAlignment.Right)
            .Columns.Add("Steuer", 60, HorizontalAlignment.Right)
            .Columns.Add("Drucker", 120, HorizontalAlignment.Left)
            .Columns.Add("Speisenfolge", 120, HorizontalAlignment.Left)
            .Columns.Add("Lager", 70, HorizontalAlignment.Right)
        End With
        Label_FehlerhafterArtikelVorhanden.Visible = False
        For i As Integer = 1 To MaxArtikelAnzahlLoaded
            Dim Zeile As ListViewItem

            ' The item text is the index i, which SelectedIndexChanged reads back with CInt.
            Zeile = listview_Artikel.Items.Add(i)

            ' Without this, the per-subitem colours set below would be overridden by the item
            ' style.
            Zeile.UseItemStyleForSubItems = False
            Zeile.SubItems.Add(Artikelliste(i).Artikelnummer)
            Zeile.SubItems.Add(Artikelliste(i).Artikelbezeichnung)
            Zeile.SubItems.Add(Artikelliste(i).Artikelgruppe)
            Zeile.SubItems.Add(FormatNumber(Artikelliste(i).Preis1, 2))

            Zeile.SubItems.Add(FormatNumber(Artikelliste(i).Steuer1, 2))
            Zeile.SubItems.Add(Artikelliste(i).Bondrucker1)
            Zeile.SubItems.Add(Artikelliste(i).Speisenfolge)
            Zeile.SubItems.Add(FormatNumber(Artikelliste(i).Lager1 + Artikelliste(i).Lager2 + Artikelliste(i).Lager3, 2))

            ' The first matching branch wins. A row is faulty if it has no group and is not a
            ' modifier, has no name, or has no group but a non-zero price. So a voucher with an
            ' empty name shows orange-red, not blue.
            If (Artikelliste(i).Artikelgruppe = "" And Artikelliste(i).Modifikator = False) Or
                 Artikelliste(i).Artikelbezeichnung = "" Or
                 (Artikelliste(i).Artikelgruppe = "" And Artikelliste(i).Preis1 <> 0) Then
                For j As Integer = 0 To Zeile.SubItems.Count - 1
                    Zeile.SubItems(j).ForeColor = Color.OrangeRed
                Next
            ElseIf Artikelliste(i).Modifikator Then
                For j As Integer = 0 To Zeile.SubItems.Count - 1
                    Zeile.SubItems(j).ForeColor = Color.Gray
                Next
            ElseIf Artikelliste(i).Gutschein Then
                For j As Integer = 0 To Zeile.SubItems.Count - 1
                    Zeile.SubItems(j).ForeColor = Color.Blue
                Next
            ElseIf Artikelliste(i).Waagenartikel Then
                For j As Integer = 0 To Zeile.SubItems.Count - 1
                    Zeile.SubItems(j).ForeColor = Color.Green
                Next
            ElseIf Artikelliste(i).VariablerVerkaufspreis Then
                For j As Integer = 0 To Zeile.SubItems.Count - 1
                    Zeile.SubItems(j).ForeColor = Color.Purple
                Next
            Else ' Normalartikel
                For j As Integer = 0 To Zeile.SubItems.Count - 1
                    Zeile.SubItems(j).ForeColor = Color.Black
                Next
            End If
            ' Steuer1 must equal one of Steuersatz(1..4). If not, only the tax column (subitem 5)
            ' is marked, and so is the form-wide label. For example, a rate that matches none of
            ' the four is flagged even if the row text is black.
            If (Artikelliste(i).Steuer1 <> Steuersatz(1)) And
                (Artikelliste(i).Steuer1 <> Steuersatz(2)) And
                (Artikelliste(i).Steuer1 <> Steuersatz(3)) And
                (Artikelliste(i).Steuer1 <> Steuersatz(4)) Then
                Zeile.SubItems(5).BackColor = Color.OrangeRed
                Label_FehlerhafterArtikelVorhanden.Visible = True
            Else
                Zeile.SubItems(5).BackColor = Color.White
            End If
            Zeile = Nothing

            ArtikelAnzahl += 1
            ' Every 1000 rows the count label is updated and DoEvents keeps the window responsive.
            ' With 2500 articles this happens at 1000 and 2000, and the final count is set after
            ' the loop.
            If i Mod 1000 = 0 Then  'Aktualisiere die Artikelanzahl nach jedem 1000sten Artikel
                Label_Artikelanzahl.Text = i & " von " & MaxArtikelAnzahlLoaded & " Artikel"
                Application.DoEvents()
            End If
        Next
        listview_Artikel.Enabled = True
        listview_Artikel.ResumeLayout()

        Dim auto As New AutoCompleteStringCollection()
        For x As Integer = 1 To MaxArtikelAnzahlLoaded
            ' Appending "" turns a Nothing name into an empty string before it is added.
            auto.AddRange(New String() {Artikelliste(x).Artikelbezeichnung & ""})
        Next
        TextBox_suche.AutoCompleteCustomSource = auto

        ' Each article's group must match one of the names in Artikelgruppen(1..200). Otherwise
        ' its group cell (subitem 3) in row j-1 is marked.
        Dim gefunden As Boolean = False
        For j As Integer = 1 To MaxArtikelAnzahlLoaded
            For i As Integer = 1 To 200
                gefunden = False
                If Artikelliste(j).Artikelgruppe = Artikelgruppen(i).Name Then
                    gefunden = True
                    Exit For
                End If
            Next
            If Not gefunden Then
                listview_Artikel.Items(j - 1).SubItems(3).BackColor = Color.OrangeRed
                Label_FehlerhafterArtikelVorhanden.Visible = True
            End If
        Next
        ' After the full loop ArtikelAnzahl equals MaxArtikelAnzahlLoaded.
        Label_Artikelanzahl.Text = ArtikelAnzahl & " von " & MaxArtikelAnzahlLoaded & " Artikel"
        Cursor = Cursors.Default
    End Sub

    Private Sub TextBox_suche_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_suche.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Doubling single quotes keeps the search text inside the SQL string literal. The LIKE
            ' pattern then matches the text anywhere in any of the six columns.
            Dim Suchtext As String = Replace(TextBox_suche.Text, "'", "''")
            ArtikelSucheSQLGlobal = " WHERE (Artikelnummer LIKE '%" & Suchtext & "%' or Artikelbezeichnung LIKE '%" & Suchtext & "%' or Zusatztext LIKE '%" & Suchtext & "%' or Webtext LIKE '%" & Suchtext & "%' or EAN LIKE '%" & Suchtext & "%' or Lieferant LIKE '%" & Suchtext & "%')"
            LadeArtikelDatenbank(0, "")
            ZeigeArtikelInListview()
            ' Jumps to the last row of the filtered list, since Items.Count equals the last
            ' Artikelliste index.
            ArtikelIndexInBearbeitung = listview_Artikel.Items.Count
            ZeigeAktuellenArtikelAmFormular()
            listview_Artikel.Items(listview_Artikel.Items.Count - 1).Selected = True
            listview_Artikel.Items(listview_Artikel.Items.Count - 1).Focused = True
            TextBox_Artikelnummer.Focus()
            ' The fragment is cleared once the load is done. The filtered rows stay visible, but
            ' the next reload brings back all articles.
            ArtikelSucheSQLGlobal = ""
        End If
    End Sub

    ''' <summary>
    ''' Saves pending edits and reloads all articles. It then selects the last row and enables the
    ''' article number box so a number can be typed in.
    ''' </summary>
    Private Sub btn_neuerArtikel_Click(sender As Object, e As EventArgs) Handles btn_neuerArtikel.Click
        Panel_Modifikatoren.Visible = False
        Panel_Alergene.Visible = False
        TextBox_suche.Text = ""
        GeaendertenArtikelSpeichern()
        LadeArtikelDatenbank(0, "")  'Alle Artikel laden
        ZeigeArtikelInListview()
        ArtikelIndexInBearbeitung = listview_Artikel.Items.Count
        ZeigeAktuellenArtikelAmFormular()
        listview_Artikel.Items(listview_Artikel.Items.Count - 1).Selected = True
        listview_Artikel.Items(listview_Artikel.Items.Count - 1).Focused = True
        TextBox_Artikelnummer.Enabled = True
        TextBox_Artikelnummer.Focus()
        ListView_Rezeptur.Items.Clear()
    End Sub

    ''' <summary>
    ''' Drops the search and shows the full list, positioned on its last row.
    ''' </summary>
    Private Sub btn_sucheloeschen_Click(sender As Object, e As EventArgs) Handles btn_sucheloeschen.Click
        Panel_Modifikatoren.Visible = False
        Panel_Alergene.Visible = False
        TextBox_suche.Text = ""
        ArtikelSucheSQLGlobal = ""
        LadeArtikelDatenbank(0, "")
        ZeigeArtikelInListview()
        ArtikelIndexInBearbeitung = listview_Artikel.Items.Count
        ZeigeAktuellenArtikelAmFormular()
        listview_Artikel.Items(listview_Artikel.Items.Count - 1).Selected = True
        listview_Artikel.Items(listview_Artikel.Items.Count - 1).Focused = True
        TextBox_Artikelnummer.Focus()
    End Sub

    Private Sub listview_Artikel_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles listview_Artikel.ColumnClick
        ' Only columns 1 to 5 change the sort. A click on any other column still reloads, keeping
        ' the previous order. The chosen order lasts until FormClosing clears it.
        Select Case e.Column
            Case 1 '"Artikelnummer"
                ArtikelSortierungSQLGlobal = " ORDER BY Artikelnummer"
            Case 2 '"Artikelbezeichnung"
                ArtikelSortierungSQLGlobal = " ORDER BY Artikelbezeichnung"
            Case 3 '"Artikelgruppe"
                ArtikelSortierungSQLGlobal = " ORDER BY Artikelgruppe"
            Case 4 '"Preis"
                ArtikelSortierungSQLGlobal = " ORDER BY Preis1"
            Case 5 '"Steuer"
                ArtikelSortierungSQLGlobal = " ORDER BY Steuer1"
        End Select
        LadeArtikelDatenbank(0, "")
        ZeigeArtikelInListview()
        ' After a resort the edit fields move to the first row's article.
        ArtikelIndexInBearbeitung = 1
        ZeigeAktuellenArtikelAmFormular()
        listview_Artikel.Items(0).Selected = True
        listview_Artikel.Items(0).Focused = True
        TextBox_Artikelbezeichnung.Focus()
    End Sub

    Private Sub listview_Artikel_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles listview_Artikel.MouseDoubleClick
        ' A double-click acts only while frm_Lagerzugang is visible, and then forwards to
        ' btn_Uebernehmen.
        If Not frm_Lagerzugang.Visible Then Exit Sub
        btn_Uebernehmen.PerformClick()
    End Sub
    Private Sub listview_Artikel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listview_Artikel.SelectedIndexChanged
        ' The event also fires when the selection is emptied, with nothing to show.
        If Not listview_Artikel.SelectedItems.Count > 0 Then Exit Sub

        ' Saving before ArtikelIndexInBearbeitung changes makes the edits go to the article that
        ' was being shown, not to the newly selected one.
        GeaendertenArtikelSpeichern()

        ArtikelIndexInBearbeitung = CInt(listview_Artikel.SelectedItems(0).Text)

        ZeigeAktuellenArtikelAmFormular()
    End Sub
End Class
