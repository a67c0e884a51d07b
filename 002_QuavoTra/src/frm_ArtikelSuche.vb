' Runs an article search dialog. Search builds a filter and an optional sort into the shared
' strings ArtikelSucheSQLGlobal and ArtikelSortierungSQLGlobal, reloads through
' LadeArtikelDatenbank and lists Artikelliste. Choosing a row stores its article number in
' GlobalSuchArtikel, which is the dialog's result, while cancel or Escape clear it. Closing
' empties both strings and reloads, so the shared article list is unfiltered again. With Option
' Compare Text, comparisons such as GlobalSuchArtikel = "" ignore case.
Option Compare Text

Imports System.ComponentModel

Public Class frm_ArtikelSuche

    ''' <summary>
    ''' Bound to btn_buchen; closes without clearing GlobalSuchArtikel, so the selected article is
    ''' returned.
    ''' </summary>
    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_buchen.Click
        Me.Close()
    End Sub

    Private Sub btn_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        GlobalSuchArtikel = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Activated fires whenever the form becomes active, not just on first show, so each time the
    ''' list, label, search text and result are reset.
    ''' </summary>
    Private Sub frm_ArtikelSuche_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ListView_ArtikelSuche.Clear()
        Label_ausgewaehlt.Text = ""
        textbox_suche.Text = ""
        textbox_suche.Focus()

        GlobalSuchArtikel = ""

    End Sub

    ''' <summary>
    ''' Emptying both fragments before reloading makes LadeArtikelDatenbank run without the search
    ''' filter.
    ''' </summary>
    Private Sub frm_ArtikelSuche_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ArtikelSortierungSQLGlobal = ""
        ArtikelSucheSQLGlobal = ""

        Me.Cursor = Cursors.WaitCursor

        LadeArtikelDatenbank(0, "")

        Me.Cursor = Cursors.Default

        ' Setting Checked in code raises CheckedChanged but not Click, so this restore starts no
        ' new search.
        CheckBox_Sortierung.Checked = My.Settings.ArtikelSucheSortierung
    End Sub

    Private Sub frm_ArtikelSuche_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frm_ArtikelSuche_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the standard help-cursor mode; ZeigeHilfe is called with the form name
        ' instead.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_ArtikelSuche_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "TorleVia FlexX Pro - Artikelsuche (" & MaxArtikelAnzahlLoaded.ToString & " Artikel)"
        textbox_suche.Text = ""
    End Sub

    Private Sub btn_suchen_Click(sender As Object, e As EventArgs) Handles btn_suchen.Click
        ' Minimum term length is 3 when more than 1000 articles are loaded, otherwise 2; with 1500
        ' articles, "ab" is ignored.
        If textbox_suche.Text.Length < If(MaxArtikelAnzahlLoaded > 1000, 3, 2) Then Exit Sub

        ArtikelSortierungSQLGlobal = ""

        If CheckBox_Sortierung.Checked = True Then ArtikelSortierungSQLGlobal = " ORDER BY Artikelbezeichnung"

        ' Doubling single quotes keeps the term inside the SQL string literal, e.g. O'Neil becomes
        ' O''Neil.
        Dim suchbegriff As String = textbox_suche.Text.Replace("'", "''")

        ' Substring match (LIKE '%term%') on any of five columns.
        ArtikelSucheSQLGlobal = " WHERE Artikelnummer LIKE '%" & suchbegriff & "%'" & _
                                " OR Artikelbezeichnung LIKE '%" & suchbegriff & "%'" & _
                                " OR EAN LIKE '%" & suchbegriff & "%'" & _
                                " OR Zusatztext LIKE '%" & suchbegriff & "%'" & _
                                " OR Webtext LIKE '%" & suchbegriff & "%'"

        LadeArtikelDatenbank(0, "")
        With ListView_ArtikelSuche
            ' Clear also removes the columns, so they are added again on every search.
            .Clear()
            .Columns.Add("Artikelnummer", 200, HorizontalAlignment.Left)
            .Columns.Add("Artikelbezeichnung", 250, HorizontalAlignment.Left)
            .Columns.Add("Preis", 100, HorizontalAlignment.Center)
            .Columns.Add("Lager 1/2/3", 140, HorizontalAlignment.Center)
        End With

        ListView_ArtikelSuche.Font = New Font("Tahoma", 14)
        ListView_ArtikelSuche.GridLines = False

        ' Artikelliste is read from index 1 up to MaxArtikelAnzahlLoaded after the reload.
        For x = 1 To MaxArtikelAnzahlLoaded
            With ListView_ArtikelSuche.Items.Add(Artikelliste(x).Artikelnummer)
                ' Needed for sub-items to keep their own style instead of the row's.
                .UseItemStyleForSubItems = False
                .SubItems.Add(Artikelliste(x).Artikelbezeichnung)
                .SubItems.Add(FormatNumber(Artikelliste(x).Preis1, 2))
                .SubItems.Add(FormatNumber(Artikelliste(x).Lager1, 0) & " / " & FormatNumber(Artikelliste(x).Lager2, 0) & " / " & FormatNumber(Artikelliste(x).Lager3, 0))
            End With
        Next

        textbox_suche.Focus()
    End Sub

    Private Sub ListView_ArtikelSuche_DoubleClick(sender As Object, e As EventArgs) Handles ListView_ArtikelSuche.DoubleClick

        ' Double-click closes only after a selection has set the result.
        If Not GlobalSuchArtikel = "" Then
            Me.Close()
        End If
    End Sub

    Private Sub ListView_ArtikelSuche_KeyUp(sender As Object, e As KeyEventArgs) Handles ListView_ArtikelSuche.KeyUp
        If e.KeyCode = Keys.Enter And Not GlobalSuchArtikel = "" Then Me.Close()
        If e.KeyCode = Keys.Escape Then
            GlobalSuchArtikel = ""
            Me.Close()
        End If
    End Sub

    Private Sub ListView_ArtikelSuche_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_ArtikelSuche.SelectedIndexChanged
        If ListView_ArtikelSuche.SelectedItems.Count > 0 Then
            ' The first column, the article number, is what the dialog returns.
            GlobalSuchArtikel = ListView_ArtikelSuche.SelectedItems.Item(0).Text
            Label_ausgewaehlt.Text = ListView_ArtikelSuche.SelectedItems.Item(0).Text & " " & ListView_ArtikelSuche.SelectedItems.Item(0).SubItems(1).Text

        End If
    End Sub

    Private Sub textbox_suche_KeyUp(sender As Object, e As KeyEventArgs) Handles textbox_suche.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' The Enter key's limits grow with the article count: up to 1000 needs 2 characters,
            ' over 1000 needs 3, over 4000 needs 4 and over 7000 needs 5. With 5000 articles,
            ' Enter needs 4, but btn_suchen itself accepts 3.
            If MaxArtikelAnzahlLoaded < 1001 And textbox_suche.Text.Length < 2 Then Exit Sub
            If MaxArtikelAnzahlLoaded > 1000 And textbox_suche.Text.Length < 3 Then Exit Sub
            If MaxArtikelAnzahlLoaded > 4000 And textbox_suche.Text.Length < 4 Then Exit Sub
            If MaxArtikelAnzahlLoaded > 7000 And textbox_suche.Text.Length < 5 Then Exit Sub

            Label_ausgewaehlt.Text = ""
            btn_suchen.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            GlobalSuchArtikel = ""
            Me.Close()
        End If
    End Sub

    Private Sub textbox_suche_TextChanged(sender As Object, e As EventArgs) Handles textbox_suche.TextChanged

    End Sub

    Private Sub btn_tastatur_Click(sender As Object, e As EventArgs) Handles btn_tastatur.Click
        ZeigeOnScreenTastatur()
        textbox_suche.Focus()
    End Sub

    Private Sub CheckBox_Sortierung_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Sortierung.CheckedChanged

    End Sub

    Private Sub CheckBox_Sortierung_Click(sender As Object, e As EventArgs) Handles CheckBox_Sortierung.Click
        ' The search runs again with the new sort state, then the choice is saved to settings.
        btn_suchen.PerformClick()
        My.Settings.ArtikelSucheSortierung = CheckBox_Sortierung.Checked
    End Sub
End Class
