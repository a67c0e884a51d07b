Option Compare Text

''' <summary>
''' Artikelliste drucken: alle Artikel der Artikel.bfp, wahlweise nur einer Artikelgruppe oder nur mit Lagerstand, als Liste
''' mit Preis, Steuer, Einkaufspreis und Lagerstand; drucken und als CSV exportieren.
''' </summary>
Public Class frm_Artikelliste

    ''' <summary>
    ''' Index 0, "alle Artikelgruppen", means no group filter. Groups with an empty name are not
    ''' offered.
    ''' </summary>
    Private Sub frm_Artikelliste_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox_Artikelgruppe.Items.Clear()
        ComboBox_Artikelgruppe.Items.Add("alle Artikelgruppen")
        For i As Integer = 1 To MaxArtikelGruppenEver
            If Artikelgruppen(i).Name <> "" Then ComboBox_Artikelgruppe.Items.Add(Artikelgruppen(i).Name)
        Next
        ComboBox_Artikelgruppe.SelectedIndex = 0
        CheckBox_Lagerartikel.Checked = False
        ZeigeArtikelliste()
    End Sub

    ''' <summary>
    ''' Every call reloads all articles and then filters them in memory by group and stock.
    ''' </summary>
    Sub ZeigeArtikelliste()
        Me.Cursor = Cursors.WaitCursor
        With ListView_Artikel
            .Clear()
            .Columns.Add("ArtNr.", 80, HorizontalAlignment.Left)
            .Columns.Add("Bezeichnung", 300, HorizontalAlignment.Left)
            .Columns.Add("Artikelgruppe", 150, HorizontalAlignment.Left)
            .Columns.Add("Preis", 80, HorizontalAlignment.Right)
            .Columns.Add("Steuer", 60, HorizontalAlignment.Right)
            .Columns.Add("EK", 80, HorizontalAlignment.Right)
            .Columns.Add("Lager", 80, HorizontalAlignment.Right)
            .Columns.Add("Mindestlager", 100, HorizontalAlignment.Right)
        End With
        ' The search filter is cleared so that a filter set elsewhere does not limit this load.
        ArtikelSucheSQLGlobal = ""
        LadeArtikelDatenbank(0, "")
        ' Index 0 is the slot that LadeArtikelDatenbank(0, "") is called with. The list runs from
        ' 1 to MaxArtikelAnzahlLoaded - 1.
        For i As Integer = 1 To MaxArtikelAnzahlLoaded - 1
            With Artikelliste(i)
                ' The sum of the three stocks drives the stock filter, the Lager column and the
                ' warning colour.
                Dim Lager As Double = .Lager1 + .Lager2 + .Lager3
                ' The group is matched by name, and Option Compare Text makes the comparison
                ' ignore case.
                If ComboBox_Artikelgruppe.SelectedIndex > 0 And .Artikelgruppe <> ComboBox_Artikelgruppe.Text Then Continue For
                ' Only a total stock of exactly 0 is filtered out, so negative stock is still
                ' listed.
                If CheckBox_Lagerartikel.Checked And Lager = 0 Then Continue For
                Dim Zeile As ListViewItem = ListView_Artikel.Items.Add(.Artikelnummer)
                Zeile.SubItems.Add(.Artikelbezeichnung)
                Zeile.SubItems.Add(.Artikelgruppe)
                Zeile.SubItems.Add(FormatNumber(.Preis1, 2))
                Zeile.SubItems.Add(FormatNumber(.Steuer1, 2))
                Zeile.SubItems.Add(FormatNumber(.EK, 2))
                Zeile.SubItems.Add(FormatNumber(Lager, 2))
                Zeile.SubItems.Add(FormatNumber(.Mindestlagerstand, 2))
                ' A row turns orange-red when total stock is below the minimum. For example, 3 + 0
                ' + 1 = 4 against a minimum of 5.
                If Lager < .Mindestlagerstand Then Zeile.ForeColor = Color.OrangeRed
            End With
        Next
        Label_Summe.Text = ListView_Artikel.Items.Count.ToString & " Artikel"
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_anzeigen_Click(sender As Object, e As EventArgs) Handles btn_anzeigen.Click
        ZeigeArtikelliste()
    End Sub

    ''' <summary>
    ''' Committing a group and clicking the stock checkbox both rebuild the list straight away.
    ''' </summary>
    Private Sub ComboBox_Artikelgruppe_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Artikelgruppe.SelectionChangeCommitted, CheckBox_Lagerartikel.Click
        ZeigeArtikelliste()
    End Sub

    Private Sub btn_drucken_Click(sender As Object, e As EventArgs) Handles btn_drucken.Click
        ' The subtitle shows the selected group and the article count from Label_Summe.
        DruckeListeA4Universal(ListView_Artikel, "Artikelliste", ComboBox_Artikelgruppe.Text & " (" & Label_Summe.Text & ")", 0.019, 8)
    End Sub

    Private Sub btn_export_Click(sender As Object, e As EventArgs) Handles btn_export.Click
        Dim Dialog As New SaveFileDialog With {.Filter = "CSV files (*.CSV)|*.csv", .FileName = "Artikelliste.csv", .RestoreDirectory = True}
        If Dialog.ShowDialog() = DialogResult.OK Then
            If ExportListViewToCSV(Dialog.FileName, ListView_Artikel) Then Process.Start(Dialog.FileName)
        End If
    End Sub

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

End Class
