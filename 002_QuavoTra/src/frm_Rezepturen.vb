' Shows and edits the recipe or bill-of-materials rows of the article currently open in
' frm_Artikelstamm. ZeigeRezeptur calls LadeArtikelRezeptur to fill the shared Rezepturen array,
' then looks up each row's article in Artikelliste. It runs on load and again after every save or
' delete. Option Compare Text makes the string comparisons here case-insensitive, including the
' article number match.
Option Compare Text

Imports System.ComponentModel

Public Class frm_Rezepturen

    Private Sub btn_schließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

    Public Sub ZeigeRezeptur(Artikelnummer As String, Artikelbezeichnung As String)
        Dim Artikelbez As String = ""
        Dim Rezeptbezeichnung As String = ""
        Dim Art_gebinde As String = ""

        With ListView_rezeptur
            .Clear()
            ' The zero width hides the ID column. Sub-item indices 1 to 5 map to the following
            ' columns, and the delete and selection handlers read them by those indices.
            .Columns.Add("ID", 0, HorizontalAlignment.Left)
            .Columns.Add("Artikelnummer", 90, HorizontalAlignment.Center)
            .Columns.Add("Artikel", 150, HorizontalAlignment.Left)
            .Columns.Add("Lager", 50, HorizontalAlignment.Center)
            .Columns.Add("RezeptMenge", 90, HorizontalAlignment.Center)
            .Columns.Add("Klartext Erklärung", 330, HorizontalAlignment.Left)
        End With

        LadeArtikelRezeptur(Artikelnummer)

        ListView_rezeptur.Items.Clear()
        ' Rezepturen is read 1-based up to MaxRezepturenLoaded - 1. For example, if
        ' MaxRezepturenLoaded is 4, rows 1 to 3 are listed.
        For zaehler = 1 To MaxRezepturenLoaded - 1
            Dim x As ListViewItem = ListView_rezeptur.Items.Add(zaehler)
            x.UseItemStyleForSubItems = False

            'loop durch alle artikel
            Artikelbez = "## Artikel existiert nicht ##"
            ' Reset for every row, so an article missing from Artikelliste shows the placeholder
            ' and an empty explanation instead of the previous row's text.
            Rezeptbezeichnung = ""
            For zähler2 = 1 To MaxArtikelAnzahlLoaded
                ' A linear search where the first matching article number wins.
                If Artikelliste(zähler2).Artikelnummer = Rezepturen(zaehler).RezepturArtikelnummer Then
                    Artikelbez = Artikelliste(zähler2).Artikelbezeichnung
                    Art_gebinde = Artikelliste(zähler2).Gebinde
                    ' Example: a quantity of 25, Gebinde "Flasche" and name "Sirup" give "25 % von
                    ' einem/einer Flasche Sirup".
                    Rezeptbezeichnung = Rezepturen(zaehler).RezepturMenge & " % von einem/einer " & Artikelliste(zähler2).Gebinde & " " & Artikelliste(zähler2).Artikelbezeichnung
                    Exit For
                End If
            Next
            x.SubItems.Add(Rezepturen(zaehler).RezepturArtikelnummer)
            x.SubItems.Add(Artikelbez)
            x.SubItems.Add(Rezepturen(zaehler).Lager)
            ' The " %" suffix is stripped again when a row is selected.
            x.SubItems.Add(Rezepturen(zaehler).RezepturMenge & " %")
            x.SubItems.Add(Rezeptbezeichnung)
        Next

    End Sub


    Private Sub frm_Rezepturen_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ' Cancelling the event stops the default help handling, and ZeigeHilfe is chosen by form
        ' name.
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
        Exit Sub
    End Sub


    Private Sub frm_Rezepturen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Depends on frm_Artikelstamm already holding the article number and name.
        Me.Text = "TorleVia FlexX Rezeptur / Stückliste für Artikel " & frm_Artikelstamm.TextBox_Artikelbezeichnung.Text & " [" & frm_Artikelstamm.TextBox_Artikelnummer.Text & "]"
        ZeigeRezeptur(frm_Artikelstamm.TextBox_Artikelnummer.Text, frm_Artikelstamm.TextBox_Artikelbezeichnung.Text)

        ComboBox_Artikel.Items.Clear()
        combobox_Artikelnummer.Items.Clear()
        ' Both comboboxes are filled in parallel, with Nothing replaced by "" so the same index
        ' refers to the same article in each.
        For zaehler = 1 To MaxRezepturArtikelLoaded
            ComboBox_Artikel.Items.Add(If(AlleRezepturartikel(zaehler).Artikelbezeichnung Is Nothing, "", AlleRezepturartikel(zaehler).Artikelbezeichnung))
            combobox_Artikelnummer.Items.Add(If(AlleRezepturartikel(zaehler).Artikelnummer Is Nothing, "", AlleRezepturartikel(zaehler).Artikelnummer))
        Next
        ComboBox_Artikel.Text = ""
        ComboBox_Lager.Text = "1"
        TextBox_Menge.Text = "100"

        Return

    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click

        ' Invalid input exits silently. Rules: the number must be non-empty, the quantity numeric
        ' and non-zero, and Lager numeric and between 1 and 3 (so "4" is rejected).
        If combobox_Artikelnummer.Text = "" Then Exit Sub
        If Not IsNumeric(TextBox_Menge.Text) Then Exit Sub
        If Not IsNumeric(ComboBox_Lager.Text) Then Exit Sub
        If CDbl(TextBox_Menge.Text) = 0 Then Exit Sub
        If CInt(ComboBox_Lager.Text) < 1 Or CInt(ComboBox_Lager.Text) > 3 Then Exit Sub
        ' The list is reloaded afterwards so the new row appears.
        ErstelleRezepturInDatenbank(frm_Artikelstamm.TextBox_Artikelnummer.Text, combobox_Artikelnummer.Text, CInt(ComboBox_Lager.Text), CDbl(TextBox_Menge.Text))
        ZeigeRezeptur(frm_Artikelstamm.TextBox_Artikelnummer.Text, frm_Artikelstamm.TextBox_Artikelbezeichnung.Text)

    End Sub

    Private Sub btn_loeschen_Click(sender As Object, e As EventArgs) Handles btn_loeschen.Click

        If ListView_rezeptur.SelectedItems.Count = 0 Then Exit Sub

        Dim zeile As Integer = ListView_rezeptur.SelectedItems(0).Index

        ' Deletes by the component article number held in sub-item 1 of the selected row.
        LoescheRezeptur(frm_Artikelstamm.TextBox_Artikelnummer.Text, ListView_rezeptur.Items(zeile).SubItems(1).Text)
        ZeigeRezeptur(frm_Artikelstamm.TextBox_Artikelnummer.Text, frm_Artikelstamm.TextBox_Artikelbezeichnung.Text)
        ' The rebuilt list has no selection, so deleting is disabled until a row is chosen again.
        btn_loeschen.Enabled = False
    End Sub

    Private Sub ComboBox_Artikel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Artikel.SelectedIndexChanged
        ' Relies on the parallel fill order from the Load handler to keep the name and number
        ' aligned.
        combobox_Artikelnummer.SelectedIndex = ComboBox_Artikel.SelectedIndex
    End Sub

    Private Sub ListView_rezeptur_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_rezeptur.SelectedIndexChanged
        If ListView_rezeptur.SelectedItems.Count > 0 Then
            btn_loeschen.Enabled = True
            combobox_Artikelnummer.Text = ListView_rezeptur.SelectedItems(0).SubItems(1).Text
            ComboBox_Artikel.Text = ListView_rezeptur.SelectedItems(0).SubItems(2).Text
            ComboBox_Lager.Text = ListView_rezeptur.SelectedItems(0).SubItems(3).Text
            ' The percent sign is removed so the quantity can be edited and saved again as a
            ' number.
            TextBox_Menge.Text = Trim(Replace(ListView_rezeptur.SelectedItems(0).SubItems(4).Text, "%", "", , , CompareMethod.Text))
        End If
    End Sub

    Private Sub ComboBox_Lager_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox_Lager.KeyPress
        ' Typed keys are discarded, so Lager changes only through the list or by code.
        e.Handled = True
    End Sub
End Class
