Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Zahlartbericht: summiert die Rechnungen der gewählten Umsatzdatenbank im Zeitraum je Zahlart (Anzahl, bar, unbar).
''' </summary>
Public Class frm_Zahlartenauswertung

    ''' <summary>
    ''' GesamtSumme holds the grand total, bar plus unbar over all payment types, from the last run
    ''' of ZeigeZahlarten, which resets it to 0 first.
    ''' </summary>
    Public GesamtSumme As Double

    Private Sub frm_Zahlartenauswertung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BefuelleComboMitUmsatzDatenbanken(ComboBox_Datenbank, False)
        ComboBox_Datenbank.Text = "Umsaetze.bfp"
        DateTimePicker_von.Value = Today
        ' The end of the range is the last second of today, so the default span covers every
        ' invoice dated today, from 00:00:00 up to 23:59:59.
        DateTimePicker_bis.Value = Today.AddDays(1).AddSeconds(-1)
        ZeigeZahlarten()
    End Sub

    Sub ZeigeZahlarten()
        Me.Cursor = Cursors.WaitCursor
        With ListView_Zahlarten
            ' Clear removes the columns as well as the items, so the columns are added again on
            ' every refresh.
            .Clear()
            .Columns.Add("Zahlart", 330, HorizontalAlignment.Left)
            .Columns.Add("Rechnungen", 120, HorizontalAlignment.Right)
            .Columns.Add("bar", 160, HorizontalAlignment.Right)
            .Columns.Add("unbar", 160, HorizontalAlignment.Right)
            .Columns.Add("Summe", 180, HorizontalAlignment.Right)
        End With
        GesamtSumme = 0
        ' The four lists run in parallel: position i in Anzahl, Bar and Unbar belongs to the
        ' payment type at position i in Zahlarten.
        Dim Zahlarten As New List(Of String), Anzahl As New List(Of Integer), Bar As New List(Of Double), Unbar As New List(Of Double)
        Dim Verbindung As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & IO.Path.Combine(FlexX_Datenverzeichnis, ComboBox_Datenbank.Text) & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim Befehl As New OleDbCommand("SELECT * FROM Rechnungen WHERE Datum BETWEEN ? AND ? ORDER BY Zahlart", Verbindung)
        ' OLE DB binds the ? placeholders by position, not by name, so the start date must be
        ' added before the end date.
        Befehl.Parameters.AddWithValue("@von", DateTimePicker_von.Value)
        Befehl.Parameters.AddWithValue("@bis", DateTimePicker_bis.Value)
        Verbindung.Open()
        Dim Leser As OleDbDataReader = Befehl.ExecuteReader()
        While Leser.Read()
            ' An unseen payment type text gets a new slot in all four lists, so the rows keep the
            ' order in which the types first appear, which follows ORDER BY Zahlart.
            Dim i As Integer = Zahlarten.IndexOf(Leser("Zahlart").ToString)
            If i < 0 Then
                Zahlarten.Add(Leser("Zahlart").ToString) : Anzahl.Add(0) : Bar.Add(0) : Unbar.Add(0)
                i = Zahlarten.Count - 1
            End If
            Anzahl(i) += 1
            ' A null amount adds nothing, but the invoice is still counted. For example, a row
            ' with SummeBar null and SummeUnbar 12.50 adds 1 to Anzahl and 12.50 only to Unbar.
            If Not IsDBNull(Leser("SummeBar")) Then Bar(i) += CDbl(Leser("SummeBar"))
            If Not IsDBNull(Leser("SummeUnbar")) Then Unbar(i) += CDbl(Leser("SummeUnbar"))
        End While
        Leser.Close()
        Verbindung.Close()
        For i As Integer = 0 To Zahlarten.Count - 1
            Dim Zeile As ListViewItem = ListView_Zahlarten.Items.Add(Zahlarten(i))
            Zeile.SubItems.Add(Anzahl(i).ToString)
            Zeile.SubItems.Add(FormatNumber(Bar(i), 2))
            Zeile.SubItems.Add(FormatNumber(Unbar(i), 2))
            Zeile.SubItems.Add(FormatNumber(Bar(i) + Unbar(i), 2))
            GesamtSumme += Bar(i) + Unbar(i)
        Next
        ' The total row is always added; with no invoices in the range, it shows 0 in every
        ' column, because Sum of an empty list is 0.
        Dim Summenzeile As ListViewItem = ListView_Zahlarten.Items.Add("Gesamt")
        Summenzeile.SubItems.Add(Anzahl.Sum().ToString)
        Summenzeile.SubItems.Add(FormatNumber(Bar.Sum(), 2))
        Summenzeile.SubItems.Add(FormatNumber(Unbar.Sum(), 2))
        Summenzeile.SubItems.Add(FormatNumber(GesamtSumme, 2))
        Summenzeile.Font = New Font(ListView_Zahlarten.Font, FontStyle.Bold)
        Label_Summe.Text = ComboBox_Datenbank.Text & ": " & FormatNumber(GesamtSumme, 2) & " " & My.Settings.Waehrungskuerzel
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_anzeigen_Click(sender As Object, e As EventArgs) Handles btn_anzeigen.Click
        ZeigeZahlarten()
    End Sub

    Private Sub btn_drucken_Click(sender As Object, e As EventArgs) Handles btn_drucken.Click
        DruckeListeA4Universal(ListView_Zahlarten, "Zahlartbericht", DateTimePicker_von.Text & " - " & DateTimePicker_bis.Text & " (" & ComboBox_Datenbank.Text & ")", 0.019, 9)
    End Sub

    Private Sub btn_export_Click(sender As Object, e As EventArgs) Handles btn_export.Click
        Dim Dialog As New SaveFileDialog With {.Filter = "CSV files (*.CSV)|*.csv", .FileName = "Zahlartbericht.csv", .RestoreDirectory = True}
        If Dialog.ShowDialog() = DialogResult.OK Then
            ' The CSV file is opened only when the export reports success.
            If ExportListViewToCSV(Dialog.FileName, ListView_Zahlarten) Then Process.Start(Dialog.FileName)
        End If
    End Sub

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

End Class
