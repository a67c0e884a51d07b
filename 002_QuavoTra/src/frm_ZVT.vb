Option Compare Text

Imports System.IO

''' <summary>
''' Zahlungsterminal über das ZVT-Protokoll: Anschlussdaten (ZVTKonfigDaten(1), je Station gespeichert) und die
''' Kartenzahlung aus der Abrechnung. Ergebnis, Texte und Belegzeilen des Terminals stehen danach in ZVTKonfigDaten.
''' </summary>
Public Class frm_ZVT

    Private Sub KonfigBereitstellen()
        If ZVTKonfigDaten Is Nothing Then ReDim ZVTKonfigDaten(1)
    End Sub

    Private Sub frm_ZVT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        KonfigBereitstellen()
        FelderAnlegen(TableLayoutPanel_Felder, GetType(ZVTStruct), "EasyZVTLizenz", "Autorisierungsergebnis", "Drucktext", "Drucktext2", "Ergebnislang",
                      "ErgebnisText", "Zahlart", "KartentypLang", "Kontonummer", "BLZ", "BetragZurueck", "Ergebnis")
        FelderZeigen(TableLayoutPanel_Felder, ZVTKonfigDaten(1))
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        Try
            ZVTKonfigDaten(1) = CType(FelderLesen(TableLayoutPanel_Felder, ZVTKonfigDaten(1)), ZVTStruct)
        Catch ex As Exception
            MessageboxSelf("Bitte prüfen Sie die Zahlenfelder: " & ex.Message, "ZVT Konfiguration", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
        SpeichereZVTEinstellungen()
        Close()
    End Sub

    Private Sub btn_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        Close()
    End Sub

    ''' <summary>
    ''' Zahlung (oder mit Storno die Stornierung des Belegs Belegnummer) über das Terminal Nr. Terminal. Ergebnis 0 = bezahlt.
    ''' Jede Buchung wird im Ordner ZVT_Logs protokolliert.
    ''' </summary>
    Public Sub ZVT_Zahlung_Durchfuehren(Betrag As Double, Storno As Boolean, Belegnummer As Integer, Terminal As Integer)
        KonfigBereitstellen()
        ZVTTerminal.Zahlung(ZVTKonfigDaten(Terminal), Betrag, Storno, Belegnummer)
        Try
            File.AppendAllText(Path.Combine(FlexX_Datenverzeichnis, "ZVT_Logs", "ZVT_" & Now.ToString("yyyyMMdd") & ".log"), Now.ToString & " " & FormatNumber(Betrag, 2) & " " & ZVTKonfigDaten(Terminal).Ergebnislang & vbNewLine)
        Catch ex As Exception
            ErrorLog("ZVT Protokoll: " & ex.Message, False)
        End Try
    End Sub

End Class
