Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Umsatz je Kunde im Zeitraum: Summe (bar + unbar) und Anzahl der Rechnungen, deren Feld Gast eine Kundennummer trägt.
''' </summary>
Public Class frm_GastAuswertung

    ''' <summary>
    ''' Lists the databases, falls back to "Umsaetze.bfp" when none is selected, sets the range from
    ''' the first of this month to now, and builds the four columns before the first run of the
    ''' report.
    ''' </summary>
    Private Sub frm_GastAuswertung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BefuelleComboMitUmsatzDatenbanken(ComboBox_Datenbank, False)
        If ComboBox_Datenbank.Text = "" Then ComboBox_Datenbank.Text = "Umsaetze.bfp"
        DateTimePicker_von.Value = New Date(Now.Year, Now.Month, 1)
        DateTimePicker_bis.Value = Now
        With ListView_Auswertung.Columns
            .Clear()
            .Add("Kundennummer", 130) : .Add("Kunde", 330) : .Add("Rechnungen", 110, HorizontalAlignment.Right) : .Add("Umsatz", 130, HorizontalAlignment.Right)
        End With
        ZeigeAuswertung()
    End Sub

    ''' <summary>
    ''' Adds SummeBar and SummeUnbar and counts invoices for each distinct Gast value, then lists
    ''' the customers with the highest total first.
    ''' </summary>
    Public Sub ZeigeAuswertung()
        Dim Umsatz As New Dictionary(Of String, Double)
        Dim Anzahl As New Dictionary(Of String, Integer)
        Dim Verbindung As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & ComboBox_Datenbank.Text & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim Befehl As New OleDbCommand("SELECT Gast, SummeBar, SummeUnbar FROM Rechnungen WHERE Gast <> '' AND Datum >= ? AND Datum <= ?", Verbindung)
        Befehl.Parameters.AddWithValue("?", DateTimePicker_von.Value.Date)
        ' The upper bound is the last second of the chosen end day, so a "bis" date of the 15th
        ' includes invoices up to 23:59:59 on the 15th.
        Befehl.Parameters.AddWithValue("?", DateTimePicker_bis.Value.Date.AddDays(1).AddSeconds(-1))
        Try
            Verbindung.Open()
            Dim Leser As OleDbDataReader = Befehl.ExecuteReader()
            While Leser.Read
                Dim Nr As String = Leser("Gast").ToString
                ' Both entries are created together, so the two dictionaries always hold the same
                ' keys.
                If Not Umsatz.ContainsKey(Nr) Then Umsatz(Nr) = 0 : Anzahl(Nr) = 0
                Umsatz(Nr) += CDbl(Leser("SummeBar")) + CDbl(Leser("SummeUnbar"))
                Anzahl(Nr) += 1
            End While
            Leser.Close()
        Catch ex As Exception
            ' After a read error, any totals already gathered are still listed below.
            MessageboxSelf("Fehler beim Lesen der Rechnungen: " & ex.Message, "Kundenumsätze", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Verbindung.Close()
        End Try

        LadeKundenDatenbank("", " ")
        ListView_Auswertung.Items.Clear()
        Dim Gesamt As Double = 0
        For Each Nr As String In Umsatz.Keys.OrderByDescending(Function(k) Umsatz(k))
            Dim Name As String = ""
            ' Takes the first matching customer. A number with no match is still listed, with an
            ' empty name.
            For i As Integer = 1 To MaxKundenAnzahl
                If KundenListe(i).Kundennummer = Nr Then Name = Trim(KundenListe(i).Firma & " " & KundenListe(i).Vorname & " " & KundenListe(i).Nachname) : Exit For
            Next
            ListView_Auswertung.Items.Add(Nr).SubItems.AddRange({Name, Anzahl(Nr).ToString, FormatNumber(Umsatz(Nr), 2)})
            Gesamt += Umsatz(Nr)
        Next
        ' The sum covers every listed customer.
        lbl_Summe.Text = "Summe: " & FormatNumber(Gesamt, 2)
    End Sub

    Private Sub btn_anzeigen_Click(sender As Object, e As EventArgs) Handles btn_anzeigen.Click
        ZeigeAuswertung()
    End Sub

    Private Sub btn_drucken_Click(sender As Object, e As EventArgs) Handles btn_drucken.Click
        ' The title shows the chosen date range, and the current sum label is passed along with
        ' it.
        DruckeListeA4Universal(ListView_Auswertung, "Kundenumsätze " & DateTimePicker_von.Value.ToShortDateString & " - " & DateTimePicker_bis.Value.ToShortDateString, lbl_Summe.Text, 0.04, 9)
    End Sub

    Private Sub btn_schliessen_Click(sender As Object, e As EventArgs) Handles btn_schliessen.Click
        Close()
    End Sub

End Class
