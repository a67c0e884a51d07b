Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Mitarbeiter-Bonierbericht: alle Bonierungen (Eintragart 10) und Stornos (Eintragart 11), die NeueArtikelVerarbeiten
''' (frm_buchen.NeueArtikelVerarbeiten.vb) in die Protokoll.bfp schreibt, für einen Zeitraum und einen oder alle Mitarbeiter.
''' </summary>
Public Class frm_bonierbericht

    ''' <summary>
    ''' Running totals of the Summe column for the rows currently listed. ZeigeBonierungen resets
    ''' both to 0 before each query, so they always match the visible list.
    ''' </summary>
    Public SummeBoniert As Double
    Public SummeStorniert As Double

    Private Sub frm_bonierbericht_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker_von.Value = Today
        ' Midnight of the next day minus one second gives today 23:59:59, so the inclusive BETWEEN
        ' covers the whole current day.
        DateTimePicker_bis.Value = Today.AddDays(1).AddSeconds(-1)
        ComboBox_Bediener.Items.Clear()
        ComboBox_Bediener.Items.Add("alle Mitarbeiter")
        ' Bediener entries with an empty name are left out, and combo index 0 is the "alle
        ' Mitarbeiter" entry. Combo positions therefore do not match Bediener indexes, which is
        ' why the filter uses the selected name text.
        For BedInd As Integer = 1 To MaxBedienerAnzahlEver - 1
            If Bediener(BedInd).Name <> "" Then ComboBox_Bediener.Items.Add(Bediener(BedInd).Name)
        Next
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, which fires only
        ' on a user choice, so the first list is loaded by the explicit call below.
        ComboBox_Bediener.SelectedIndex = 0
        ZeigeBonierungen()
    End Sub

    ''' <summary>
    ''' Rebuilds columns and rows from scratch on each call, so repeated calls never duplicate
    ''' columns.
    ''' </summary>
    Sub ZeigeBonierungen()
        Me.Cursor = Cursors.WaitCursor
        With ListView_Bonierungen
            .Clear()
            .Columns.Add("Datum", 130, HorizontalAlignment.Left)
            .Columns.Add("Mitarbeiter", 130, HorizontalAlignment.Left)
            .Columns.Add("Tisch", 50, HorizontalAlignment.Right)
            .Columns.Add("PLU", 70, HorizontalAlignment.Left)
            .Columns.Add("Artikel", 260, HorizontalAlignment.Left)
            .Columns.Add("Menge", 65, HorizontalAlignment.Right)
            .Columns.Add("Preis", 75, HorizontalAlignment.Right)
            .Columns.Add("Summe", 80, HorizontalAlignment.Right)
            .Columns.Add("Art", 85, HorizontalAlignment.Left)
        End With
        SummeBoniert = 0
        SummeStorniert = 0
        Dim Verbindung As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & IO.Path.Combine(FlexX_Datenverzeichnis, "Protokoll.bfp") & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        ' OLE DB binds the "?" placeholders by position. The date range parameters are added
        ' first, and the optional Bediener pair is appended after them in the same order as its
        ' placeholders in the text.
        Dim Befehl As New OleDbCommand("SELECT * FROM Protokoll WHERE (Eintragart=10 OR Eintragart=11) AND Datum BETWEEN ? AND ?", Verbindung)
        Befehl.Parameters.AddWithValue("@von", DateTimePicker_von.Value)
        Befehl.Parameters.AddWithValue("@bis", DateTimePicker_bis.Value)
        ' Über PDA gebuchte Einträge tragen den Namen mit angehängter Geräte-ID.
        If ComboBox_Bediener.SelectedIndex > 0 Then
            Befehl.CommandText &= " AND (Bediener=? OR Bediener LIKE ?)"
            Befehl.Parameters.AddWithValue("@Bediener", ComboBox_Bediener.Text)
            ' With a selected name "Anna", the LIKE pattern "Anna %" also matches "Anna 3", while
            ' "Annabel" matches neither condition.
            Befehl.Parameters.AddWithValue("@BedienerPDA", ComboBox_Bediener.Text & " %")
        End If
        Befehl.CommandText &= " ORDER BY Datum"
        Verbindung.Open()
        Dim Leser As OleDbDataReader = Befehl.ExecuteReader()
        While Leser.Read()
            ' A null Summe counts as 0, both in the row and in the totals.
            Dim Summe As Double = If(IsDBNull(Leser("Summe")), 0, CDbl(Leser("Summe")))
            Dim Zeile As ListViewItem = ListView_Bonierungen.Items.Add(CDate(Leser("Datum")).ToString("dd.MM.yyyy HH:mm:ss"))
            Zeile.SubItems.Add(Leser("Bediener").ToString)
            Zeile.SubItems.Add(Leser("Tisch").ToString)
            Zeile.SubItems.Add(Leser("PLU").ToString)
            Zeile.SubItems.Add(Leser("Bezeichnung").ToString)
            Zeile.SubItems.Add(FormatNumber(If(IsDBNull(Leser("Menge")), 0, Leser("Menge")), 2))
            Zeile.SubItems.Add(FormatNumber(If(IsDBNull(Leser("Preis")), 0, Leser("Preis")), 2))
            Zeile.SubItems.Add(FormatNumber(Summe, 2))
            ' The query returns only types 10 and 11, so every row that is not 11 is shown and
            ' summed as boniert.
            If CInt(Leser("Eintragart")) = 11 Then
                Zeile.SubItems.Add("Storno")
                Zeile.ForeColor = Color.OrangeRed
                SummeStorniert += Summe
            Else
                Zeile.SubItems.Add("boniert")
                SummeBoniert += Summe
            End If
        End While
        Leser.Close()
        Verbindung.Close()
        ' gesamt is the plain sum of both totals, whatever sign the stored Storno amounts carry.
        Label_Summe.Text = "boniert: " & FormatNumber(SummeBoniert, 2) & "   storniert: " & FormatNumber(SummeStorniert, 2) & "   gesamt: " & FormatNumber(SummeBoniert + SummeStorniert, 2)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_anzeigen_Click(sender As Object, e As EventArgs) Handles btn_anzeigen.Click
        ZeigeBonierungen()
    End Sub

    Private Sub ComboBox_Bediener_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Bediener.SelectionChangeCommitted
        ZeigeBonierungen()
    End Sub

    Private Sub btn_drucken_Click(sender As Object, e As EventArgs) Handles btn_drucken.Click
        ' The header uses the current picker text, but the totals come from Label_Summe as set by
        ' the last ZeigeBonierungen run. If the dates are changed without pressing Anzeigen, the
        ' two can disagree.
        DruckeListeA4Universal(ListView_Bonierungen, "Mitarbeiter Bonierbericht " & ComboBox_Bediener.Text, DateTimePicker_von.Text & " - " & DateTimePicker_bis.Text & "   " & Label_Summe.Text, 0.019, 8)
    End Sub

    Private Sub btn_export_Click(sender As Object, e As EventArgs) Handles btn_export.Click
        Dim Dialog As New SaveFileDialog With {.Filter = "CSV files (*.CSV)|*.csv", .FileName = "Bonierbericht.csv", .RestoreDirectory = True}
        If Dialog.ShowDialog() = DialogResult.OK Then
            ' The file is opened with its associated program only when ExportListViewToCSV reports
            ' success.
            If ExportListViewToCSV(Dialog.FileName, ListView_Bonierungen) Then Process.Start(Dialog.FileName)
        End If
    End Sub

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

End Class
