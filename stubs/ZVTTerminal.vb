' Stand-in for the ZVT card payment terminal (a device on LAN or COM that can't be had here): it answers every
' payment and reversal as approved and returns the receipt lines a terminal sends, so the program's payment path runs.
Public Class ZVTTerminal

    Private Shared Belegzaehler As Integer

    Public Shared Sub Zahlung(ByRef Terminal As ZVTStruct, Betrag As Double, Storno As Boolean, Belegnummer As Integer)
        Belegzaehler += 1
        With Terminal
            .Ergebnis = 0
            .Autorisierungsergebnis = "00"
            .ErgebnisText = If(Storno, "Storno erfolgreich", "Zahlung erfolgt")
            .Zahlart = "girocard"
            .KartentypLang = "girocard"
            .Kontonummer = ""
            .BLZ = ""
            .BetragZurueck = Betrag
            .Drucktext = If(Storno, "STORNO Beleg-Nr. " & Belegnummer & vbNewLine, "") & "Kartenzahlung girocard" & vbNewLine & "Terminal " & .Kassennummer & "  Beleg-Nr. " & Belegzaehler & vbNewLine &
                         "Betrag EUR " & FormatNumber(Betrag, 2) & vbNewLine & .ErgebnisText
            .Drucktext2 = .Drucktext
            .Ergebnislang = "ZVT Beleg " & Belegzaehler & " " & .Zahlart & " " & .ErgebnisText
        End With
    End Sub

End Class
