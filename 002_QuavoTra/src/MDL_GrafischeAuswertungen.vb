' Reads sales rows for a date range from a password-protected Jet database, groups them by article
' description into the shared array ArtikelAuswertungen and shows the articles with the highest
' net profit as a bar chart, with totals on two labels. Option Compare Text makes the description
' comparisons case-insensitive, so descriptions that differ only by case fall into one group. The
' method runs in three steps: it fills the array, sorts it, and then builds the chart from the
' sorted result.
Option Compare Text

Imports System.Data.OleDb
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Module MDL_GrafischeAuswertungen

    Public Sub ZeigeArtikelChart(ByVal BaseChart As Chart, ByVal DatumVon As Date, ByVal DatumBis As Date, ByVal maxElements As Integer, ByVal LabelUmsatz As Label, ByVal LabelErloes As Label, Optional ByVal Datenbank As String = "Umsaetze.bfp")
        Dim anz As Integer = 5000
        Dim GesUmsatz As Double
        Dim GesErloes As Double
        Dim dVon, dBis As Date
        ' Both bounds are widened by one second, so rows stamped up to a second outside the given
        ' values still match the BETWEEN filter.
        dVon = DatumVon.AddSeconds(-1)
        dBis = DatumBis.AddSeconds(1)
        Dim E_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & Datenbank & "; Jet OLEDB:Database Password=" & mdl_Hauptmodul.DatenbankPasswort & ";")
        Dim E_Command As New OleDbCommand
        ' ReDim without Preserve clears every group on each call. Grouping starts at index 1, so
        ' index 0 stays empty.
        ReDim ArtikelAuswertungen(anz + 1)
        Dim ER As OleDb.OleDbDataReader
        Dim GruppierteSaetze As Integer = 1
        Dim MerkBez As String = ""
        Dim Steuer As Double
        Dim Verkaufspreis As Double
        Dim Einkaufspreis As Double
        Dim Menge As Double
        Dim Erloes As Double
        Dim BereitsVorhanden As Boolean = False

        E_Command.Connection = E_Connection
        E_Command.CommandText = "SELECT * FROM Umsaetze WHERE Datum BETWEEN #" & dVon.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & dBis.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        Try
        E_Connection.Open()
        ER = E_Command.ExecuteReader
        ' GruppierteSaetze always points at the next free slot, so reading stops once anz - 1
        ' distinct descriptions are stored.
        While ER.Read() And (GruppierteSaetze < anz)
            If Not IsDBNull(ER("Bezeichnung")) Then
                MerkBez = ER("Bezeichnung").ToString
                If MerkBez <> "" Then
                    Steuer = ER("Steuer")
                    Verkaufspreis = ER("Verkaufspreis")
                    Einkaufspreis = ER("Einkaufspreis")
                    Menge = ER("Menge")
                    ' Net profit per unit is the price without tax minus the purchase price. For
                    ' example, a price of 119 with tax 19 gives 119 / 119 * 100 = 100, and 100 -
                    ' 60 = 40.
                    Erloes = Verkaufspreis / (100 + Steuer) * 100 - Einkaufspreis
                    BereitsVorhanden = False
                    ' Groups are filled one after another from index 1, so the first empty
                    ' description marks the end of the search.
                    For j As Integer = 1 To anz
                        If ArtikelAuswertungen(j).Bezeichnung = "" Then
                            Exit For
                        End If
                        If ArtikelAuswertungen(j).Bezeichnung = MerkBez Then
                            BereitsVorhanden = True
                            ArtikelAuswertungen(j).Gesamt += (Verkaufspreis * Menge)
                            ArtikelAuswertungen(j).Erloes += (Erloes * Menge)
                            ArtikelAuswertungen(j).Menge += Menge
                            GesUmsatz += (Verkaufspreis * Menge)
                            GesErloes += (Erloes * Menge)
                            Exit For
                        End If
                    Next
                    ' When no match is found, the search has stopped at the empty slot
                    ' GruppierteSaetze, and the new group is stored there.
                    If BereitsVorhanden = False Then
                        ' Neuen Satz anhängen
                        ArtikelAuswertungen(GruppierteSaetze).Bezeichnung = MerkBez
                        ArtikelAuswertungen(GruppierteSaetze).Gesamt = (Verkaufspreis * Menge)
                        ArtikelAuswertungen(GruppierteSaetze).Erloes = (Erloes * Menge)
                        ArtikelAuswertungen(GruppierteSaetze).Menge = Menge
                        GesUmsatz += Verkaufspreis * Menge
                        GesErloes += Erloes * Menge
                        GruppierteSaetze += 1

                    End If
                End If
            End If

        End While
        Finally
            ' The reader and connection are closed even if the query throws, and the exception
            ' still reaches the caller.
            If ER IsNot Nothing Then ER.Close()
            E_Connection.Close()
        End Try

        ' False sorts before True, so filled groups come first, ordered by profit from high to
        ' low. Empty slots, including index 0, come last.
        Dim sortList = ArtikelAuswertungen.OrderBy(Function(s) s.Bezeichnung = "").ThenByDescending(Function(s) s.Erloes)

        ' An empty first entry means no row matched the range, so the totals are shown as zero and
        ' the chart is hidden.
        If sortList(0).Bezeichnung = "" Then
            LabelUmsatz.Text = FormatNumber(0, 2)
            LabelErloes.Text = FormatNumber(0, 2)
            BaseChart.Visible = False
            Exit Sub
        End If

        With BaseChart
            .Series.Clear()
            ' Setzen der Chartareas wie Achsen
            .ChartAreas("ChartArea1").AxisX.MajorGrid.LineColor = Color.WhiteSmoke
            .ChartAreas("ChartArea1").AxisY.MajorGrid.LineColor = Color.WhiteSmoke
            .ChartAreas("ChartArea1").AxisX.Interval = 1

            ' Legend positions are percentages of the chart, so this pins the legend as a strip
            ' across the top.
            .Legends(0).Position.Auto = False
            .Legends(0).Position.X = 0
            .Legends(0).Position.Y = 0
            .Legends(0).Position.Width = 100
            .Legends(0).Position.Height = 8
            .Legends(0).Title = ""

            .Series.Add("Umsätze")
            .Series("Umsätze").IsValueShownAsLabel = True
            .Series("Umsätze").LabelToolTip = "Umsätze bto."
            .Series("Umsätze").LabelBorderWidth = 1
            .Series("Umsätze").SmartLabelStyle.Enabled = False
            .Series("Umsätze").LabelAngle = 0
            .Series("Umsätze").LabelForeColor = Color.FromArgb(64, 64, 64)
            .Series("Umsätze").Color = Color.FromArgb(64, 64, 64)
            .Series("Umsätze").ChartType = DataVisualization.Charting.SeriesChartType.Bar

            .Series.Add("Erlöse")
            .Series("Erlöse").IsValueShownAsLabel = True
            .Series("Erlöse").LabelToolTip = "Erlöse nto."
            .Series("Erlöse").SmartLabelStyle.Enabled = False
            .Series("Erlöse").LabelAngle = 0
            .Series("Erlöse").LabelForeColor = Color.OrangeRed
            .Series("Erlöse").Color = Color.OrangeRed
            .Series("Erlöse").ChartType = DataVisualization.Charting.SeriesChartType.Bar

            Dim maxValue As Long = 0
            ' Empty entries add no bars, so fewer than maxElements bars appear when there are
            ' fewer groups.
            For i As Integer = 0 To (maxElements - 1)
                If sortList(i).Bezeichnung <> "" Then
                    ' Only the revenue bar's label shows the quantity in brackets. Both series use
                    ' the description cut to 80 characters.
                    .Series("Umsätze").Points.AddXY(Left(sortList(i).Bezeichnung, 80) & " (" & sortList(i).Menge.ToString & ")", Round(sortList(i).Gesamt, 2, MidpointRounding.AwayFromZero))
                    .Series("Erlöse").Points.AddXY(Left(sortList(i).Bezeichnung, 80), Round(sortList(i).Erloes, 2, MidpointRounding.AwayFromZero))
                    ' Only the revenue values set the scale, and each is converted to Long when
                    ' stored.
                    If maxValue < sortList(i).Gesamt Then maxValue = sortList(i).Gesamt
                End If
            Next
            ' The extra 30% leaves room for the value labels. For example, a top revenue of 1000
            ' gives an axis maximum of 1300.
            .ChartAreas("ChartArea1").AxisY.Maximum = maxValue * 1.3

            .Visible = True
        End With

        ' The totals cover every grouped row, including articles that were not shown in the chart.
        LabelUmsatz.Text = FormatNumber(GesUmsatz, 2)
        LabelErloes.Text = FormatNumber(GesErloes, 2)

    End Sub


End Module
