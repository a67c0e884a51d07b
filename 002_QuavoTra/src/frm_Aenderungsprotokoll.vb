Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Zeigt die Einträge der Protokoll.bfp (SchreibeAenderungsProtokollEintrag, Bonierungen und Stornos aus frm_buchen.NeueArtikelVerarbeiten.vb)
''' für einen Zeitraum, wahlweise nach einem Suchtext gefiltert; Liste drucken und als CSV exportieren.
''' </summary>
Public Class frm_Aenderungsprotokoll

    ''' <summary>
    ''' The end picker is set to one second before tomorrow, so the inclusive BETWEEN covers all of
    ''' today. For example, today 00:00:00 plus one day is tomorrow 00:00:00, and minus one second
    ''' is today 23:59:59. The next midnight is left out.
    ''' </summary>
    Private Sub frm_Aenderungsprotokoll_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker_von.Value = Today
        DateTimePicker_bis.Value = Today.AddDays(1).AddSeconds(-1)
        TextBox_Suche.Text = ""
        ZeigeProtokoll()
    End Sub

    ''' <summary>
    ''' Load, the show button and Enter in the search box all call this method. Each call runs a
    ''' fresh query with the current pickers and search text.
    ''' </summary>
    Sub ZeigeProtokoll()
        Me.Cursor = Cursors.WaitCursor
        With ListView_Protokoll
            ' ListView.Clear removes the columns as well as the rows, so the columns are added
            ' again on every call. Their order must match the order of the SubItems added in the
            ' read loop below.
            .Clear()
            .Columns.Add("Datum", 130, HorizontalAlignment.Left)
            .Columns.Add("Art", 40, HorizontalAlignment.Right)
            .Columns.Add("Bediener", 110, HorizontalAlignment.Left)
            .Columns.Add("Tisch", 50, HorizontalAlignment.Right)
            .Columns.Add("Menge", 60, HorizontalAlignment.Right)
            .Columns.Add("Bezeichnung", 160, HorizontalAlignment.Left)
            .Columns.Add("Summe", 75, HorizontalAlignment.Right)
            .Columns.Add("Eintrag", 230, HorizontalAlignment.Left)
            .Columns.Add("Buchungsnr.", 95, HorizontalAlignment.Left)
        End With
        Dim Verbindung As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & IO.Path.Combine(FlexX_Datenverzeichnis, "Protokoll.bfp") & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        ' OLE DB binds the question marks by position, not by name. The two date parameters must
        ' therefore be added before the search parameters, and the @ names play no part in
        ' binding.
        Dim Befehl As New OleDbCommand("SELECT * FROM Protokoll WHERE Datum BETWEEN ? AND ?", Verbindung)
        Befehl.Parameters.AddWithValue("@von", DateTimePicker_von.Value)
        Befehl.Parameters.AddWithValue("@bis", DateTimePicker_bis.Value)
        If TextBox_Suche.Text <> "" Then
            Befehl.CommandText &= " AND (Logeintrag LIKE ? OR Bezeichnung LIKE ? OR Bediener LIKE ? OR PLU LIKE ?)"
            ' The filter has four LIKE placeholders, so the same text wrapped in % is added four
            ' times. A row matches when any one of the four columns contains the text.
            For i As Integer = 1 To 4
                Befehl.Parameters.AddWithValue("@Suche", "%" & TextBox_Suche.Text & "%")
            Next
        End If
        ' ORDER BY is appended after the optional filter, so it always ends the statement.
        Befehl.CommandText &= " ORDER BY Datum"
        Verbindung.Open()
        Dim Leser As OleDbDataReader = Befehl.ExecuteReader()
        While Leser.Read()
            Dim Zeile As ListViewItem = ListView_Protokoll.Items.Add(CDate(Leser("Datum")).ToString("dd.MM.yyyy HH:mm:ss"))
            Zeile.SubItems.Add(Leser("Eintragart").ToString)
            Zeile.SubItems.Add(Leser("Bediener").ToString)
            Zeile.SubItems.Add(Leser("Tisch").ToString)
            ' A NULL Menge is shown as an empty cell instead of 0.00. Summe below is handled the
            ' same way.
            Zeile.SubItems.Add(If(IsDBNull(Leser("Menge")), "", FormatNumber(Leser("Menge"), 2)))
            Zeile.SubItems.Add(Leser("Bezeichnung").ToString)
            Zeile.SubItems.Add(If(IsDBNull(Leser("Summe")), "", FormatNumber(Leser("Summe"), 2)))
            Zeile.SubItems.Add(Leser("Logeintrag").ToString)
            Zeile.SubItems.Add(Leser("Buchungsnummer").ToString)
        End While
        Leser.Close()
        Verbindung.Close()
        ' The count is of the rows shown, so it reflects the date range and search filter.
        Label_Summe.Text = ListView_Protokoll.Items.Count.ToString & " Einträge"
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_anzeigen_Click(sender As Object, e As EventArgs) Handles btn_anzeigen.Click
        ZeigeProtokoll()
    End Sub

    Private Sub TextBox_Suche_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Suche.KeyUp
        If e.KeyCode = Keys.Enter Then ZeigeProtokoll()
    End Sub

    Private Sub btn_drucken_Click(sender As Object, e As EventArgs) Handles btn_drucken.Click
        DruckeListeA4Universal(ListView_Protokoll, "Änderungsprotokoll", DateTimePicker_von.Text & " - " & DateTimePicker_bis.Text, 0.019, 8)
    End Sub

    Private Sub btn_export_Click(sender As Object, e As EventArgs) Handles btn_export.Click
        Dim Dialog As New SaveFileDialog With {.Filter = "CSV files (*.CSV)|*.csv", .FileName = "Aenderungsprotokoll.csv", .RestoreDirectory = True}
        If Dialog.ShowDialog() = DialogResult.OK Then
            ' The exported file is opened with its associated program only when the export returns
            ' True.
            If ExportListViewToCSV(Dialog.FileName, ListView_Protokoll) Then Process.Start(Dialog.FileName)
        End If
    End Sub

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

End Class
