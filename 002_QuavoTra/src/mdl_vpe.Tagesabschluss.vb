' Builds and previews an end-of-day report from an Access database: it reads the invoices in a
' time window, then their line items, and totals them by payment type, tax rate, article group,
' table, hour and operator. It then lays everything out in a VPE document, either on a narrow
' receipt or on A4. The module-level RenderHoehe is the single vertical cursor: each written box
' adds nHeight to it, and on A4 it is handed to DruckeA4SeitenUmbruch whenever it passes a
' threshold. Module state shared with other code includes the Backup_* fields, the
' SteuersatzSammlung and ArtikelgruppenSammlung collections reset on each call, the EFSTA_* result
' fields and GlobalGesamtBerichtsSumme. For a real closing with EFSTA_active set, a fiscal closing
' is also sent, and a CSV summary may be written after the preview. Option Compare Text makes
' every string "=" and "<>" below case-insensitive, and that affects how payment types, article
' groups and articles are matched.
Option Compare Text
Option Explicit On
Option Strict On

'################################################################################################################################################
'------------------------------------------------------------------------------------------------------------------------------------------------
'-------------------------------------------------- Hauptprojekt der torlevia FlexX ----------------------------------------------------------------
'------------------------------------------------------------------------------------------------------------------------------------------------
'################################################################################################################################################
'Version für Visual Basic, .Net 4.8


Partial Module mdl_vpe

    ''' <summary>
    ''' Renders one report into VPEReport, which is hosted inside Begrenzungspanel. AufBonDrucker
    ''' picks the narrow receipt layout (7.2 cm body) over A4 (19 cm). A non-empty
    ''' MitarbeiterVorwahl filters invoices by operator name and line items by
    ''' MitarbeiterNummerVorwahl, so both must describe the same operator or the two sections will
    ''' disagree. Titel also steers behaviour: "Tagesabschluss Vorschau" marks a preview,
    ''' "Tageszwischenbericht" adds open sums, and these titles, or any title starting "Mitarb",
    ''' suppress the CSV export. Most optional sections are switched by checkboxes on
    ''' frm_tagesabschluss.
    ''' </summary>
    Public Sub TagesabschlussDruck(ByVal VPEReport As IDEALSoftware.VpeProfessional.VpeControl, ByVal Begrenzungspanel As Panel, ByVal TagabNummer As Long, ByVal StartTAZeit As DateTime, ByVal EndTaZeit As DateTime, ByVal AufBonDrucker As Boolean, ByVal Titel As String, ByVal Datenbank As String, ByVal Zieldrucker As String, Optional ByVal MitarbeiterVorwahl As String = "", Optional ByVal MitarbeiterNummerVorwahl As Integer = 0)

        'Dieser Programmteil ist recht übersichtlich aufgebaut, nach Möglichkeit nachträgliche Änderungen immer ans Ende stellen.
        'Hoffe der Code bleibt über die Jahre übersichtlich und ist nicht total unübersichtlich geworden.
        'Seitennummer Reset
        Seitennummer = 1

        ' Keeps the call's parameters in module fields so the same report can be produced again
        ' later. When NachdruckTagabNr is non-zero, it wins over TagabNummer as the stored number.
        Backup_TagabNummer = TagabNummer
        If NachdruckTagabNr <> 0 Then Backup_TagabNummer = NachdruckTagabNr
        Backup_StartTAZeit = StartTAZeit
        Backup_EndTaZeit = EndTaZeit
        Backup_Titel = Titel

        ' Minutes from start to end. A negative value means the end lies before the start, and up
        ' to one hour backwards is tolerated. For example, start 10:00 and end 08:30 give -90,
        ' which shows the warning and reveals the problem button. The report is still built
        ' afterwards.
        Dim ZeitFehler As Integer = CInt(DateDiff(DateInterval.Minute, StartTAZeit, EndTaZeit))
        If ZeitFehler < -60 Then
            MessageboxSelf("Achtung! Sie haben Buchungen mit falschem Datum und falscher Uhrzeit im System - Windows-Zeitfehler!" & vbCrLf & vbCrLf & "Sie müssen eine Rechnung mit einem korrekten Zeitstempel erstellen. Danach können Sie einen Tagesabschluss starten. Für den 'falschen' Zeitraum wird zusätzlich ein Tagesabschluss erstellt!" & vbCrLf & vbCrLf & "Bis zur Problemlösung (Windows Uhrzeit richtig stellen und eine Rechnung erstellen) können Sie keinen Tagesabschluss machen!", "Zeitfehler " & ZeitFehler.ToString & " Minuten", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            frm_tagesabschluss.btn_problem.Visible = True
        End If
        ' Every query below uses this window, widened by one second on each side, with an
        ' inclusive BETWEEN. With start 08:00:00, a booking stamped exactly 08:00:00 or at
        ' 07:59:59 is still counted.
        Dim VonDatum As DateTime = StartTAZeit.AddSeconds(-1)
        Dim BisDatum As DateTime = EndTaZeit.AddSeconds(1)
        ' One Jet OLE DB connection to the given database file in the data directory is reused by
        ' all four queries and is opened and closed around each one, so it is never left open
        ' between steps.
        Dim bfpConnection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & Datenbank & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim bfpCommand As New OleDb.OleDbCommand
        Dim bfpReader As OleDb.OleDbDataReader
        '----------------------------------------------------
        'Anzahl Datensätze holen
        Dim SQL_String As String = ""
        If MitarbeiterVorwahl <> "" Then
            ' Dates are written as #yyyy-MM-dd HH:mm:ss# literals, so the SQL text does not depend
            ' on regional date formats. The operator name goes in as the positional "?"
            ' placeholder. The TagabNr filter takes the module-level NachdruckTagabNr, not the
            ' TagabNummer argument.
            SQL_String = "SELECT COUNT(*) FROM Rechnungen WHERE Bedienername = ? AND TagabNr=" & NachdruckTagabNr.ToString & " AND Datum BETWEEN #" & VonDatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & BisDatum.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        Else
            SQL_String = "SELECT COUNT(*) FROM Rechnungen WHERE TagabNr=" & NachdruckTagabNr.ToString & " AND Datum BETWEEN #" & VonDatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & BisDatum.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        End If
        ' Invoice count for the window. It is printed as "Anzahl Rechnungen" and is the divisor
        ' for the average basket further down.
        Dim RchCNT As Integer
        Dim accessCMD = New OleDb.OleDbCommand(SQL_String, bfpConnection)
        ' The parameter is added only in the filtered branch because only that SQL text has a
        ' placeholder. OleDb binds by position, so the "@Bedienername" label is not matched
        ' against the SQL.
        If MitarbeiterVorwahl <> "" Then accessCMD.Parameters.AddWithValue("@Bedienername", MitarbeiterVorwahl)
        accessCMD.Connection.Open()
        ' COUNT(*) comes back as an object, and CInt turns it into the invoice count. The command
        ' is disposed right away, and the variable is reused later for the line-item count.
        RchCNT = CInt(accessCMD.ExecuteScalar)
        accessCMD.Connection.Close()
        accessCMD.Dispose()
        '----------------------------------------------------

        'Standard Tischabrechnung
        bfpCommand.Connection = bfpConnection
        'Tischabrechnung
        If MitarbeiterVorwahl <> "" Then
            ' Same WHERE clause as the count query, so the reader below walks the invoices that
            ' were just counted. The command stays attached to bfpConnection and is reused for the
            ' line-item query after its parameters are cleared.
            bfpCommand.CommandText = "SELECT * FROM Rechnungen WHERE Bedienername = ? AND  TagabNr=" & NachdruckTagabNr.ToString & " AND Datum BETWEEN #" & VonDatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & BisDatum.ToString("yyyy-MM-dd HH:mm:ss") & "#"
            ' This parameter stays on bfpCommand until Parameters.Clear runs before the line-item
            ' query, whose SQL has no placeholder.
            bfpCommand.Parameters.AddWithValue("@Bedienername", MitarbeiterVorwahl)
        Else
            bfpCommand.CommandText = "SELECT * FROM Rechnungen WHERE TagabNr=" & NachdruckTagabNr.ToString & " AND Datum BETWEEN #" & VonDatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & BisDatum.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        End If
        bfpConnection.Open()

        '----------------------------------------------------
        'Variabeln erstellen 
        '----------------------------------------------------

        'Gesamtumsätze aller Tische und Zahlarten
        Dim Tischumsaetze(MaxTischAnzahlEver) As Double
        ' Slots 1 to 200 collect distinct payment type names in the order they first appear; slot
        ' 0 is never used. Slot 201 is reserved for the cash part of split payments. Because its
        ' name is preset, the print loop always lists it, even with a sum of 0.
        Dim ZahlartenBezeichnung(201) As String
        ZahlartenBezeichnung(201) = "Teilbetrag bar"
        ' Parallel to ZahlartenBezeichnung: the amount booked per slot and the number of invoices
        ' per slot.
        Dim Zahlarten(201) As Double
        Dim ZahlartenCount(201) As Integer
        Dim TISZahlart As String = ""
        ' GesamtBrutto sums the SummeBar column and GesamtNetto sums SummeUnbar, so they are the
        ' cash and non-cash gross totals. They are printed as "brutto bar" and "brutto unbar", and
        ' their sum is the gross total.
        Dim GesamtBrutto As Double = 0   'Distinctes Feld
        Dim GesamtNetto As Double = 0    'Distinctes Feld
        ' The purchase price total feeds the manager-only net revenue line. The normal price total
        ' is only accumulated here.
        Dim GesamtEinkaufspreis As Double = 0
        Dim GesamtNormalpreis As Double = 0


        'Steuerblock weil Steuerstruct public in anderer Class
        ReDim SteuersatzSammlung(100)
        ' ReDim wipes both module-level collections at every call, so sums never carry over from
        ' an earlier report. A slot with an empty Bezeichnung counts as free. Index 0 is skipped
        ' by every loop, which leaves 100 tax slots and 500 group slots.
        ReDim ArtikelgruppenSammlung(500)

        ' Running totals of the SummeA to SummeD columns, one per tax category. They are used only
        ' in the CSV export at the end.
        Dim Umsatz_Steuer1_Netto As Double = 0
        Dim Umsatz_Steuer2_Netto As Double = 0
        Dim Umsatz_Steuer3_Netto As Double = 0
        Dim Umsatz_Steuer4_Netto As Double = 0

        '------------------------------------------------
        'Umsaetze und Zahlweise holen
        '------------------------------------------------
        Dim TischSumBar As Double
        Dim TischSumUnbar As Double
        Dim TischNummer As Integer
        Dim ZahlartGefunden As Boolean
        Dim BedienerNr As Integer
        ' These arrays are indexed directly by the operator number stored on each invoice, so that
        ' number must lie between 0 and MaxBedienerAnzahlEver.
        Dim BedienerSummen(MaxBedienerAnzahlEver) As Double
        Dim BedienerSummenBar(MaxBedienerAnzahlEver) As Double
        Dim BedienerBonAnzahl(MaxBedienerAnzahlEver) As Integer
        Dim BedienerName(MaxBedienerAnzahlEver) As String
        ' Slots 0 to 24 exist, but only 0 to 23 are filled from the hour of day and printed.
        Dim Stundenumsatz(24) As Double


        bfpReader = bfpCommand.ExecuteReader()
        Dim i As Integer = 1
        Do While bfpReader.Read()
            'Array Zahlarten erstellen
            ZahlartGefunden = False
            ' Each invoice row carries a cash part (SummeBar) and a non-cash part (SummeUnbar).
            ' Both are added to the totals before the payment type is looked at.
            TischSumBar = CDbl(bfpReader.Item("SummeBar"))
            TischSumUnbar = CDbl(bfpReader.Item("SummeUnbar"))
            TischNummer = CInt(bfpReader.Item("Tisch"))
            GesamtBrutto += TischSumBar
            GesamtNetto += TischSumUnbar
            GesamtEinkaufspreis += CDbl(bfpReader.Item("Einkaufspreis"))
            GesamtNormalpreis += CDbl(bfpReader.Item("Normalpreis"))

            'Steuerkategorien aufsummieren
            Umsatz_Steuer1_Netto += CDbl(bfpReader.Item("SummeA"))  'SummeA enthält immer den Netto Wert für Steuer 1, SummeB enthält Netto Wert für Steuer 2 usw. (für angeschaltete Steuerkategorien)
            Umsatz_Steuer2_Netto += CDbl(bfpReader.Item("SummeB"))
            Umsatz_Steuer3_Netto += CDbl(bfpReader.Item("SummeC"))
            Umsatz_Steuer4_Netto += CDbl(bfpReader.Item("SummeD"))

            'Zahlarten
            TISZahlart = bfpReader.Item("Zahlart").ToString
            'Gibt es die eingetragene Zahlart bereits?
            For x As Integer = 1 To 200
                ' The match is case-insensitive because of Option Compare Text. "Karte" and
                ' "KARTE" share one slot, which keeps the spelling that was seen first.
                If ZahlartenBezeichnung(x) = TISZahlart Then
                    'Teilbetrag bar muss in der Summe mitzählen, aber die Anzahl von dem eigentlichen Kassenbereich getrennt sein
                    If TischSumBar <> 0 And TischSumUnbar <> 0 Then
                        Zahlarten(x) += TischSumUnbar
                        Zahlarten(201) += TischSumBar
                        ZahlartenCount(201) += 1
                    Else
                        Zahlarten(x) += TischSumBar + TischSumUnbar
                    End If

                    ZahlartenCount(x) += 1
                    ZahlartGefunden = True
                    Exit For
                End If
            Next
            'Gibt es bereits einen leeren Eintrag? Wenn ja, eintragen
            If ZahlartGefunden = False Then
                ' A payment type not seen before takes the first empty slot. If all 200 slots
                ' already hold other names, the invoice adds to no payment-type line, although it
                ' is still in the overall totals.
                For x As Integer = 1 To 200
                    If ZahlartenBezeichnung(x) = "" Then
                        If TischSumBar <> 0 And TischSumUnbar <> 0 Then
                            Zahlarten(x) += TischSumUnbar
                            Zahlarten(201) += TischSumBar
                            ZahlartenCount(201) += 1
                        Else
                            Zahlarten(x) += TischSumBar + TischSumUnbar
                        End If

                        ZahlartenCount(x) += 1
                        ZahlartenBezeichnung(x) = TISZahlart
                        Exit For
                    End If
                Next
            End If

            'Umsätze der Tische
            If TischNummer > MaxTischAnzahlEver Then TischNummer = MaxTischAnzahlEver
            ' Table numbers above MaxTischAnzahlEver were clamped to it just before, so oversized
            ' numbers pile up in the last slot of the table statistics.
            Tischumsaetze(TischNummer) += TischSumBar + TischSumUnbar
            'Stundenumsatz
            Dim zeitDatum As DateTime = CDate(bfpReader.Item("Datum"))
            ' The "HH" format gives the hour from 00 to 23. An invoice dated 14:35 adds its full
            ' amount (cash plus non-cash) to slot 14.
            Stundenumsatz(CInt(zeitDatum.ToString("HH"))) += TischSumBar + TischSumUnbar

            'BedienerSummen
            BedienerNr = CInt(bfpReader.Item("BedienerNummer"))
            ' BedienerSummen gets the cash part and BedienerSummenBar the non-cash part. Only
            ' their sum is printed, so the split does not matter for the output.
            BedienerSummen(BedienerNr) += TischSumBar
            BedienerSummenBar(BedienerNr) += TischSumUnbar
            BedienerBonAnzahl(BedienerNr) += 1
            ' The operator's name is taken from the first invoice seen for that number; later rows
            ' with a different name do not change it.
            If BedienerName(BedienerNr) = "" Then BedienerName(BedienerNr) = bfpReader.Item("BedienerName").ToString
            i += 1
        Loop

        ' The reader must be closed before the shared connection is closed and opened again for
        ' the next queries.
        bfpReader.Close()
        bfpConnection.Close()


        '----------------------------------------------------
        'Anzahl Datensätze holen
        If MitarbeiterVorwahl <> "" Then
            ' Line items are filtered by operator number, whereas invoices were filtered by name.
            ' The TagabNr filter again uses NachdruckTagabNr.
            SQL_String = "SELECT COUNT(*) FROM Umsaetze WHERE Bedienernummer =" & MitarbeiterNummerVorwahl.ToString & " AND TagabNr=" & NachdruckTagabNr.ToString & " AND Datum BETWEEN #" & VonDatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & BisDatum.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        Else
            SQL_String = "SELECT COUNT(*) FROM Umsaetze WHERE TagabNr=" & NachdruckTagabNr.ToString & " AND Datum BETWEEN #" & VonDatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & BisDatum.ToString("yyyy-MM-dd HH:mm:ss") & "#"
        End If

        ' Line-item count. It sizes the arrays below and bounds every later loop over line items,
        ' because rows are stored at indices 1 to CNT.
        Dim CNT As Integer
        accessCMD = New OleDb.OleDbCommand(SQL_String, bfpConnection)
        accessCMD.Connection.Open()
        CNT = CInt(accessCMD.ExecuteScalar)
        accessCMD.Connection.Close()
        accessCMD.Dispose()
        '---------------------------------------------------------------
        Dim Has_Deleted_Data(CNT + 1) As UmsaetzeAbschluss
        Dim Has_Deleted_DataDummy(CNT + 1) As UmsaetzeAbschluss
        ' The return lists are filled compactly from index 1 by counter z. Sizing them to CNT
        ' leaves room even if every line item is negative.
        Dim DeletedRchName(CNT) As String
        Dim DeletedRchWert(CNT) As Double
        Dim DeletedPLUName(CNT) As String
        Dim GesamtSummeGestrichenerBuchungen As Double = 0
        'Eventuellen Nachdruck korrigieren: Menge = Menge (! doppelte Storno Einträge entfernen !)
        Dim z As Integer = 1
        bfpCommand.Connection = bfpConnection
        ' Removes the operator-name parameter left over from the invoice query. The line-item SQL
        ' has no placeholder and concatenates the operator number instead.
        bfpCommand.Parameters.Clear()
        If MitarbeiterVorwahl <> "" Then
            ' Numeric PLUs are left-padded with zeros to 100 characters so that they sort by
            ' value. For example, "7" becomes 99 zeros plus "7" and sorts before "12" (98 zeros
            ' plus "12"). Non-numeric PLUs sort as plain text after them.
            bfpCommand.CommandText = "SELECT * FROM Umsaetze WHERE Bedienernummer =" & MitarbeiterNummerVorwahl.ToString & " AND TagabNr=" & NachdruckTagabNr.ToString & " AND Datum BETWEEN #" & VonDatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & BisDatum.ToString("yyyy-MM-dd HH:mm:ss") & "#  ORDER BY IIF(ISNUMERIC(PLU),STRING(100 - LEN(PLU),'0') + PLU,PLU)"
        Else
            bfpCommand.CommandText = "SELECT * FROM Umsaetze WHERE TagabNr=" & NachdruckTagabNr.ToString & " AND Datum BETWEEN #" & VonDatum.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & BisDatum.ToString("yyyy-MM-dd HH:mm:ss") & "#  ORDER BY IIF(ISNUMERIC(PLU),STRING(100 - LEN(PLU),'0') + PLU,PLU)"
        End If
        bfpConnection.Open()
        bfpReader = bfpCommand.ExecuteReader()
        ' Restarts the row index so that the first line item fills slot 1, matching the 1 to CNT
        ' loops used later.
        i = 1
        Dim GefundenArtGru As Boolean = False
        Do While bfpReader.Read()
            Has_Deleted_Data(i).Artikelnummer = bfpReader.Item("PLU").ToString
            Has_Deleted_Data(i).Artikelbezeichnung = bfpReader.Item("Bezeichnung").ToString
            ' A negative Menge marks a cancellation or return line. These lines are summed like
            ' any other here and are also collected separately further down.
            Has_Deleted_Data(i).Menge = CDbl(bfpReader.Item("Menge"))
            Has_Deleted_Data(i).Verkaufspreis = CDbl(bfpReader.Item("Verkaufspreis"))
            Has_Deleted_Data(i).Einkaufspreis = CDbl(bfpReader.Item("Einkaufspreis"))
            Has_Deleted_Data(i).Normalpreis = CDbl(bfpReader.Item("Normalpreis"))
            Has_Deleted_Data(i).Steuer = CDbl(bfpReader.Item("Steuer"))
            Has_Deleted_Data(i).Artikelgruppe = bfpReader.Item("Artikelgruppe").ToString
            Has_Deleted_Data(i).Bedienernummer = CInt(bfpReader.Item("BedienerNummer"))
            Has_Deleted_Data(i).Rechnungsnummer = CLng(bfpReader.Item("Rechnungsnummer"))
            '----------------------------------------
            'Steuersatzsammlung 
            GefundenArtGru = False

            ' Tax totals are keyed by rate alone, and a slot counts as used once its Bezeichnung
            ' is non-empty. Net equals gross / (100 + rate) × 100. Example: price 12, quantity 1,
            ' rate 20 gives brutto 12, netto 10 and tax 2.
            For w As Integer = 1 To SteuersatzSammlung.Count - 1
                If SteuersatzSammlung(w).SteuersatzProzent = Has_Deleted_Data(i).Steuer And SteuersatzSammlung(w).Bezeichnung <> "" Then
                    GefundenArtGru = True
                    SteuersatzSammlung(w).Netto += (Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge) / (100 + Has_Deleted_Data(i).Steuer) * 100
                    SteuersatzSammlung(w).Brutto += Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge
                    SteuersatzSammlung(w).Steuerhoehe += (Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge) / (100 + Has_Deleted_Data(i).Steuer) * Has_Deleted_Data(i).Steuer
                    Exit For
                End If
            Next

            'Wenn die Steuer noch nicht eingetragen ist, eintragen
            If GefundenArtGru = False Then
                'Gibt es einen noch leeren Eintrag?
                For w As Integer = 1 To SteuersatzSammlung.Count - 1
                    If SteuersatzSammlung(w).Bezeichnung = "" Then
                        ' "#" only marks the slot as taken. The printout shows the rate, not this
                        ' text. A rate of 0 works too, with netto equal to brutto and no tax.
                        SteuersatzSammlung(w).Bezeichnung = "#"
                        SteuersatzSammlung(w).Netto = (Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge) / (100 + Has_Deleted_Data(i).Steuer) * 100
                        SteuersatzSammlung(w).Brutto = Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge
                        SteuersatzSammlung(w).Steuerhoehe = (Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge) / (100 + Has_Deleted_Data(i).Steuer) * Has_Deleted_Data(i).Steuer
                        SteuersatzSammlung(w).SteuersatzProzent = Has_Deleted_Data(i).Steuer
                        Exit For
                    End If
                Next
            End If

            '----------------------------------------
            'Artikelgruppensammlung befüllen
            GefundenArtGru = False
            ' Article groups are keyed by name and tax rate together. A group sold at both 10 and
            ' 20 percent produces two separate statistic lines. Name matching is case-insensitive.
            For w As Integer = 1 To ArtikelgruppenSammlung.Count - 1
                If Has_Deleted_Data(i).Artikelgruppe = ArtikelgruppenSammlung(w).Bezeichnung And ArtikelgruppenSammlung(w).Bezeichnung <> "" And ArtikelgruppenSammlung(w).SteuersatzProzent = Has_Deleted_Data(i).Steuer Then
                    ArtikelgruppenSammlung(w).Brutto += (Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge)
                    ArtikelgruppenSammlung(w).Netto += (Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge / (100 + Has_Deleted_Data(i).Steuer) * 100)
                    ArtikelgruppenSammlung(w).Steuerhoehe += (Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge / (100 + Has_Deleted_Data(i).Steuer) * Has_Deleted_Data(i).Steuer)
                    GefundenArtGru = True
                    Exit For
                End If
            Next
            'Wenn die Artikelgruppe noch nicht eingetragen ist, eintragen
            If GefundenArtGru = False Then
                'Gibt es einen noch leeren Eintrag?
                For w As Integer = 1 To ArtikelgruppenSammlung.Count - 1
                    ' A new group or rate pair takes the first free slot. If all 500 are used,
                    ' that line item is left out of the group statistics only.
                    If ArtikelgruppenSammlung(w).Bezeichnung = "" Then
                        ArtikelgruppenSammlung(w).Bezeichnung = Has_Deleted_Data(i).Artikelgruppe
                        ArtikelgruppenSammlung(w).SteuersatzProzent = Has_Deleted_Data(i).Steuer
                        ArtikelgruppenSammlung(w).Brutto = Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge
                        ArtikelgruppenSammlung(w).Netto = (Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge) / (100 + Has_Deleted_Data(i).Steuer) * 100
                        ArtikelgruppenSammlung(w).Steuerhoehe = Has_Deleted_Data(i).Verkaufspreis * Has_Deleted_Data(i).Menge / (100 + Has_Deleted_Data(i).Steuer) * Has_Deleted_Data(i).Steuer
                        Exit For
                    End If
                Next
            End If

            '----------------------------------------
            'Stornos normieren alle Minus Positionen ausfiltern
            If Has_Deleted_Data(i).Menge < 0 Then
                ' Negative lines are listed as returns. The label is the operator's name from the
                ' Bediener table, the operator number, and the invoice number prefixed "R". The
                ' value stays negative: quantity -2 at 3.50 gives -7.00, and the running sum
                ' decides later whether the section is printed at all.
                DeletedRchName(z) = Bediener(Has_Deleted_Data(i).Bedienernummer).Name & " (" & Has_Deleted_Data(i).Bedienernummer.ToString & ")  R" & Has_Deleted_Data(i).Rechnungsnummer.ToString
                DeletedPLUName(z) = Has_Deleted_Data(i).Menge.ToString & " " & Has_Deleted_Data(i).Artikelnummer & " " & Has_Deleted_Data(i).Artikelbezeichnung
                DeletedRchWert(z) = Has_Deleted_Data(i).Menge * Has_Deleted_Data(i).Verkaufspreis
                GesamtSummeGestrichenerBuchungen += DeletedRchWert(z)
                ' z only moves on for negative rows, so the return entries form a gap-free list
                ' starting at 1.
                z += 1
            End If
            i += 1
        Loop
        bfpReader.Close()
        bfpConnection.Close()

        'Mehrfacheinträge durchsuchen und zusammenfügen
        For v As Integer = 1 To CNT
            Dim mini As Integer = v + 1
            For s As Integer = mini To CNT
                'Wenn Name gleich, Name nicht nichts oder MWST gleich, Verkaufspreis gleich, Artikelbezeichnung gleich 
                If Has_Deleted_Data(v).Artikelnummer = Has_Deleted_Data(s).Artikelnummer And Has_Deleted_Data(s).Artikelnummer <> "" And Has_Deleted_Data(v).Steuer = Has_Deleted_Data(s).Steuer And Has_Deleted_Data(v).Verkaufspreis = Has_Deleted_Data(s).Verkaufspreis And Has_Deleted_Data(v).Artikelbezeichnung = Has_Deleted_Data(s).Artikelbezeichnung Then
                    Has_Deleted_Data(s).Artikelnummer = ""
                    Has_Deleted_Data(s).Artikelbezeichnung = ""
                    Has_Deleted_Data(v).Menge += Has_Deleted_Data(s).Menge
                    Has_Deleted_Data(s).Menge = 0
                    Has_Deleted_Data(s).Verkaufspreis = 0
                End If
            Next
        Next

        '----------------------------------------------------
        'POS Drucker oder ganzes A4 Dokument?
        'Variabeln ist hässlich abgespeichert - Es hat nur alles stimmen sollen (Hauptdokument ist breiter als POS)
        Dim XOffset As Double
        ' XOffset is the left margin in cm: 0 on the receipt printer and 2 on A4.
        If AufBonDrucker = True Then   'AufBonDrucker
            XOffset = 0
        Else
            XOffset = 2
        End If

        'Druckbreite
        Dim BreiteHauptDokument As Double
        ' This is the right edge used for right-aligned amounts and horizontal rules, not a box
        ' width.
        If AufBonDrucker = True Then   'POS-Druck
            BreiteHauptDokument = 7.2     'Masse für POS-Druck
        Else
            BreiteHauptDokument = 19     'Masse für A4-Druck
        End If

        'Globale Druckerverschiebung immer mit einrechnen
        Dim DruckerIndex As Integer
        ' The first printer entry whose name matches Zieldrucker shifts both the left margin and
        ' the right edge by its report offset. If no entry matches, both stay as they are.
        For DruckerIndex = 0 To 255
            If DruckerHardware(DruckerIndex).Druckername = Zieldrucker Then
                XOffset += DruckerHardware(DruckerIndex).XOffsetBerichte
                BreiteHauptDokument += DruckerHardware(DruckerIndex).XOffsetBerichte
                Exit For
            End If
        Next

        '----------------------------------------------------

        If VPEReport.IsOpen Then VPEReport.CloseDoc()
        ' The VPE control is placed inside the panel, 4 pixels smaller than it and offset by 1, so
        ' it renders as an embedded preview rather than in a separate window.
        Begrenzungspanel.Controls.Add(VPEReport)

        VPEReport.Width = Begrenzungspanel.Width - 4
        VPEReport.Height = Begrenzungspanel.Height - 4
        VPEReport.ExternalWindow = False
        VPEReport.Left = 1
        VPEReport.Top = 1

        'diverse Eigenschaften setzen (die wichtigsten jeweils als Kommentar)
        VPEReport.Rulers = False        ' Rulers aktivieren
        VPEReport.ToolBar = True        ' Toolbar aktivieren
        VPEReport.tbClose = False       ' wenn dieser Button aktiviert wird, muss vor Beendigung ein subClose aufgerufen werden
        VPEReport.tbGrid = False        ' Achtung bei ControlsPlus ...
        VPEReport.tbOpen = False        ' Öffnen
        VPEReport.tbPrintSetup = True   ' PrinterSetup
        VPEReport.tbPrint = False       ' Drucken
        VPEReport.tbScale = True        ' Zoom
        VPEReport.tbSave = True         ' Speichern
        VPEReport.tbMail = False        ' Mail
        VPEReport.tbHelp = False        ' Help
        VPEReport.tbNavigate = False    ' Navigate
        VPEReport.tbAbout = False       ' About
        VPEReport.StatusBar = True      ' Statusbar aktivieren
        VPEReport.PageScroller = True   ' (VPE-)Seitennavigator aktivieren
        VPEReport.GridVisible = False   ' Raster zur besseren Platzierung einblenden
        VPEReport.BorderStyle = BorderStyle.None

        ' This caption and SaveFileName below both contain TagabNummer, which identifies the
        ' document in the viewer and in saved PDFs.
        VPEReport.Text = "Tagesabschluss_" & TagabNummer.ToString & "_TorleViaFlexX"

        ' If the document is still open after the close call above, nothing is rendered: the event
        ' is logged, a message is shown, and the method returns before any output.
        If VPEReport.IsOpen Then
            ErrorLog(" VPE Dokument noch offen Tagab (Doppelklick)", False)
            MsgBox("Debug-Info: zu schnell hintereinander, vpe dokument noch offen")
            Exit Sub
        End If

        ' OpenDoc must come before the page setup and every WriteBox call that follows.
        VPEReport.OpenDoc()

        ' Default file name offered by the toolbar Save button, which is enabled above.
        VPEReport.SaveFileName = "Tagesabschluss_" & TagabNummer.ToString & "_TorleViaFlexX.pdf"

        VPEReport.DevCopies = 1
        VPEReport.StatusText = Zieldrucker   'Neue VPE Version
        VPEReport.PrintOptions = CType(20, IDEALSoftware.VpeProfessional.PrintOptions)

        ' The receipt page is 7.2 cm plus twice the margin wide and starts 297 cm long. Its height
        ' is cut down to the actual content at the end. RenderHoehe starts at 0 here, and the
        ' printer's top clamp margin is added further down.
        If AufBonDrucker = True Then   'POS-Druck
            RenderHoehe = 0
            VPEReport.PageFormat = IDEALSoftware.VpeProfessional.PageFormat.UserDefined
            VPEReport.PageWidth = 7.2 + (XOffset * 2)     'Masse für POS-Druck
            VPEReport.PageHeight = 297    ' A4 Breite bei POS Druck
            VPEReport.DevPaperWidth = 7.6
            VPEReport.DevPaperHeight = 297
            VPEReport.PerformAutoScale()
        Else
            'Immer mit RenderHoehe 1.5 cm beginnen, wegen den VPE Optionsseiten vom Kopfzeile 1 cm
            RenderHoehe = 1.5
            ' On A4, output starts 1.5 cm down. PerformAutoScale is called for both formats once
            ' the page size is set.
            VPEReport.PageFormat = IDEALSoftware.VpeProfessional.PageFormat.A4
            VPEReport.PerformAutoScale()
        End If

        ' Output goes to the named printer, with the device print offset zeroed, so horizontal
        ' placement comes only from XOffset.
        VPEReport.Device = Zieldrucker
        VPEReport.SetPrintOffset(0, 0)

        'Threadsicher - Kommt bei der Fernsteurung zu komischen Werten in Eingabefeldern
        VPEReport.PenSize = 0


        '----------------------------------------
        'Bei POS-Rolldruck wird Logo weggelassen
        Dim DruckerGefunden As Integer = 0
        ' The printer is looked up a second time, this time for its index. If nothing matches,
        ' index 0 stays, so entry 0's top margin is used.
        For DruckerIndex2 As Integer = 0 To 255
            If DruckerHardware(DruckerIndex2).Druckername = Zieldrucker Then
                DruckerGefunden = DruckerIndex2
                Exit For
            End If
        Next
        '---------------------------------------
        'Obere Randverschiebung vom Einstellungsformular herauslesen. 
        'Startrand grundsätzlich einrechnen
        Dim DruckerRand As Double = DruckerHardware(DruckerGefunden).KlemmleisteOben
        ' Only the receipt adds the printer's top clamp margin plus 0.1 cm before the first line.
        If AufBonDrucker = True Then RenderHoehe += DruckerRand + 0.1   'AufBonDrucker

        'Logo Hinzufügen
        Dim xlp As String = IO.Path.Combine(FlexX_Datenverzeichnis, "xXlogo.jpg")
        ' The logo is written once from the embedded resource into the data directory and reused
        ' on later calls. It is drawn only on A4, between 17 and 19 cm.
        If Not IO.File.Exists(xlp) Then
            IO.File.WriteAllBytes(xlp, My.Resources.xXlogo)
        End If

        If IO.File.Exists(xlp) And AufBonDrucker = False Then VPEReport.Picture(17, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, xlp)   'A4 Drucker wegen Logo immer 2cm Abstand nach oben

        '-----------------------------------------------------------------------
        'Kopfzeilen eintragen Titel / Kennungs Nummer / usw.
        '-----------------------------------------------------------------------
        VPEReport.SetFont("Arial", 16)
        VPEReport.TextBold = True
        VPEReport.TextItalic = False

        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        ' Each WriteBox leaves the height of the box it wrote in nHeight. Adding it to RenderHoehe
        ' moves the cursor below the text, which is the pattern used for every row that follows.
        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Titel)  'Nur einen Datensatz?

        RenderHoehe += VPEReport.nHeight + 0.2

        If MitarbeiterVorwahl <> "" Then
            ' The operator subtitle is pulled 0.1 cm up toward the title and followed by a larger
            ' gap.
            RenderHoehe -= 0.1
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "für " & MitarbeiterVorwahl)   'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight + 0.4
        End If

        VPEReport.SetFont("Arial", 10)
        VPEReport.TextBold = False
        VPEReport.TextItalic = False

        ' An exact title comparison (case-insensitive) marks the preview. It prints a notice and,
        ' further down, labels the Z-number as expected only.
        If Titel = "Tagesabschluss Vorschau" Then
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "(Dies ist noch kein gültiger Tagesabschluss!)")   'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight + 0.4
        End If

        'Zusatztext
        If frm_tagesabschluss.CheckBox_Zusatztitel.Checked = True And frm_tagesabschluss.TextBox_Zusatztitel.Text <> "" Then
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, frm_tagesabschluss.TextBox_Zusatztitel.Text)   'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight + 0.4
        End If

        ' The Z-number block appears only for a non-zero number. The fiscal calls inside it run
        ' only for a real closing, meaning not the preview and with NachdruckTagabNr = 0, so
        ' reprints never signal the fiscal service again.
        If TagabNummer <> 0 Then
            VPEReport.TextBold = True
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Z-Nummer:")   'Nur einen Datensatz?
            If Titel = "Tagesabschluss Vorschau" Then
                VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, TagabNummer.ToString & " (voraussichtlich)")   'Nur einen Datensatz?
            Else
                If DemoModus = True Then
                    VPEReport.TextStrikeOut = True
                    ' In demo mode the number is printed struck through, with a fixed suffix
                    ' appended.
                    VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Demo " & TagabNummer.ToString & "345")
                    VPEReport.TextStrikeOut = False
                Else
                    VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, TagabNummer.ToString)   'Nur einen Datensatz?
                End If
                'GetEFSTA ECR sofern ein Tagesabschluss durchgeführt wird - Nur wirklich EFSTA, alle anderen Modelle stornieren ab diesem Punkt die Funktion
                If My.Settings.EFSTA_active = True And NachdruckTagabNr = 0 And My.Settings.EFSTA_Land <> 2 Then
                    Dim State As String = GetEFSTA_STATE_V2()
                    'Parameter
                    Dim PayloadString As String = ""
                    Dim Datum As String = "'" & Format(Now, "yyyy-MM-ddTHH:mm:ss") & "'"

                    ' Builds a single ESR element inside Tra. D holds the current time in quotes,
                    ' TT the register number, NFS a readable label, and TN the closing number with
                    ' a "T" prefix; closing 57 gives TN='T57'.
                    PayloadString = "<Tra><ESR D=" & Datum & " TT='" & My.Settings.EFSTA_Kassennummer & "' NFS='Tagesabschluss Nr." & TagabNummer.ToString & "' TN='T" & TagabNummer.ToString & "' ></ESR></Tra>"

                    ' The reply is not examined here. Afterwards most result fields are cleared,
                    ' but EFSTA_TRAC_Code is kept so that the fiscal settings block can print it
                    ' as a QR code.
                    Dim result As String = SendEFSTA_V2(PayloadString)

                    RenderHoehe += 1

                    EFSTA_TRAC_ResultRC = ""
                    EFSTA_TRAC_Link = ""
                    EFSTA_TRAC_Label = ""
                    EFSTA_TRAC_Warning = ""
                    EFSTA_TRAC_UserMessage = ""


                ElseIf My.Settings.EFSTA_active = True And NachdruckTagabNr = 0 And My.Settings.EFSTA_Land = 2 Then

                    ' Warns when the TSE expires within three months. Example: expiry 15 March and
                    ' today 1 January give 15 December < 1 January, so the warning shows, a
                    ' protocol entry is written, and a notice line is printed on the report.
                    Dim TSEAblauf As DateTime = PruefeTSEExpire(GetTSE_STATE)
                    Dim Jetzt As DateTime = Now
                    If TSEAblauf.AddMonths(-3) < Jetzt Then
                        MessageboxSelf("Ihre TSE läuft am " & TSEAblauf.ToString("dd. MMMM yyyy") & " ab und MUSS DRINGEND erneuert werden um weiterhin den Finanzvorgaben zu entsprechen!", "TSE Zertifikat läuft ab", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Hinweis TSE läuft am " & TSEAblauf.ToString("dd. MMMM yyyy") & " ab", "", 0)
                        RenderHoehe += VPEReport.nHeight + 0.4
                        VPEReport.SetFont("Arial", 10)
                        VPEReport.TextBold = True
                        VPEReport.TextItalic = False
                        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "## TSE läuft ab: " & TSEAblauf.ToString("dd. MMMM yyyy") & " ##")
                    End If

                    ' Sends the TSE closing with the gross total (cash plus non-cash) and a text
                    ' giving the number and period. The first EFSTA_D_TRA entry then supplies the
                    ' code and the TSE Z-number that are used below.
                    TSE_Tagesabschluss(CInt(TagabNummer), (GesamtBrutto + GesamtNetto), "Tagesabschluss Nr. " & TagabNummer.ToString & " (" & StartTAZeit.ToString("dd.MM.yyyy  HH:mm") & " - " & EndTaZeit.ToString("dd.MM.yyyy  HH:mm") & ")")
                    EFSTA_TRAC_Code = EFSTA_D_TRA(1).Code
                    RenderHoehe += VPEReport.nHeight
                    ' The extra-title text box was already printed earlier, so the TSE Z-number
                    ' added here appears on the form and on later runs. In this document it is
                    ' written separately just below.
                    If frm_tagesabschluss.TextBox_Zusatztitel.Text <> "" Then
                        frm_tagesabschluss.TextBox_Zusatztitel.Text += vbCrLf & "TSE Z-Nummer: " & EFSTA_D_TRA(1).ZI
                    Else
                        frm_tagesabschluss.TextBox_Zusatztitel.Text = "TSE Z-Nummer: " & EFSTA_D_TRA(1).ZI

                    End If
                    My.Settings.D_6 = True
                    frm_tagesabschluss.CheckBox_Zusatztitel.Checked = True

                    VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "TSE Z-Nummer:") 'Nur einen Datensatz?
                    VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, EFSTA_D_TRA(1).ZI)   'Nur einen Datensatz?
                    RenderHoehe += VPEReport.nHeight + 0.4

                    Dim PayloadString As String = ""
                    ' Compact mode joins up to ten non-empty tags into one line separated by " | "
                    ' and then drops the trailing three characters; "A 1 | B 2 | " becomes "A 1 |
                    ' B 2". Otherwise each tag gets its own line.
                    If My.Settings.EFSTAD_CompactBon = True Then
                        For zef As Integer = 1 To 10
                            If EFSTA_D_TRA(1).Tag_Label(zef) <> "" Then
                                PayloadString += EFSTA_D_TRA(1).Tag_Label(zef) & " " & EFSTA_D_TRA(1).Tag_Value(zef) & " | "
                            End If
                        Next
                        If PayloadString.Length > 3 Then PayloadString = Left(PayloadString, PayloadString.Length - 3)   'Abschliessenden Pipe Char entfernen
                    Else
                        For zef As Integer = 1 To 10
                            If EFSTA_D_TRA(1).Tag_Label(zef) <> "" Then
                                PayloadString += EFSTA_D_TRA(1).Tag_Label(zef) & " " & EFSTA_D_TRA(1).Tag_Value(zef) & vbCrLf
                            End If
                        Next
                    End If

                    If PayloadString <> "" Then
                        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, PayloadString)
                        RenderHoehe += VPEReport.nHeight + 0.4
                    End If

                    ' In the TSE branch every result field, including the code, is cleared after
                    ' printing, so no QR code is left over for the settings block.
                    EFSTA_TRAC_ResultRC = ""
                    EFSTA_TRAC_Link = ""
                    EFSTA_TRAC_Code = ""
                    EFSTA_TRAC_Label = ""
                    EFSTA_TRAC_Warning = ""
                    EFSTA_TRAC_UserMessage = ""
                End If
            End If
            ' Adds the gap after the Z-number block and turns bold off again, because some
            ' branches above switched it on.
            RenderHoehe += 0.4
            VPEReport.TextBold = False

        End If

        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Buchung von:")   'Nur einen Datensatz?
        VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, StartTAZeit.ToString("dd.MM.yyyy  HH:mm"))   'Nur einen Datensatz?
        RenderHoehe += VPEReport.nHeight
        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Buchung bis:")   'Nur einen Datensatz?
        VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, EndTaZeit.ToString("dd.MM.yyyy  HH:mm"))   'Nur einen Datensatz?
        RenderHoehe += VPEReport.nHeight

        'Offene Tische eintragen (und mit ausdrucken)
        If Titel = "Tageszwischenbericht" Then
            ' Only the interim report loads the table data and prints the current open sums in the
            ' header. The open-table figures used near the end of the report are printed for every
            ' title.
            LadeTischDatenbank(0)
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Offene Summen:")  'Nur einen Datensatz?
            VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(GlobalOffeneTischSummen, 2) & "")  'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight
        End If

        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gedruckt am:")   'Nur einen Datensatz?
        VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Now.ToString("dd.MM.yyyy  HH:mm"))   'Nur einen Datensatz?
        RenderHoehe += VPEReport.nHeight
        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gedruckt von:")   'Nur einen Datensatz?
        ' Names the operator at BedienerIndex as the one who printed the report, independent of
        ' any operator filter.
        VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Bediener(BedienerIndex).Name)   'Nur einen Datensatz?
        RenderHoehe += VPEReport.nHeight
        If frm_tagesabschluss.CheckBox_Stationskennung.Checked = True Then
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Stationskennung:")   'Nur einen Datensatz?
            VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, My.Settings.Stationskennung)   'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight
        End If
        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Währung:")   'Nur einen Datensatz?
        VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, My.Settings.Waehrungskuerzel)   'Nur einen Datensatz?
        RenderHoehe += VPEReport.nHeight

        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Versionsnummer:")  'Nur einen Datensatz?
        VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, My.Settings.ProduktVersion)  'Nur einen Datensatz?
        RenderHoehe += VPEReport.nHeight

        'Trennstrich setzen
        RenderHoehe += 0.4

        RenderHoehe += 0.1
        ' Horizontal rules run from the left margin to the right edge, both of which include the
        ' printer's shift.
        VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
        RenderHoehe += 0.1

        ' The first entry of RTFTexteFuerRechnungen is printed as a free text block between two
        ' rules.
        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, RTFTexteFuerRechnungen(0))   'Nur einen Datensatz?
        RenderHoehe += VPEReport.nHeight
        RenderHoehe += 0.2

        RenderHoehe += 0.1
        VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
        RenderHoehe += 0.1

        'EFSTA Einstellungen
        If My.Settings.EFSTA_active = True Then
            RenderHoehe += 0.2
            VPEReport.TextBold = True
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "EFSTA Fiskal Einstellungen")   'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight
            VPEReport.TextBold = False
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Kassen-ID:")   'Nur einen Datensatz?
            VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, My.Settings.EFSTA_Kassennummer)   'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight

            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Lokale IP: ")   'Nur einen Datensatz?
            VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Serveradresse)   'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "EFR-Server-IP:")   'Nur einen Datensatz?
            VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, My.Settings.EFSTA_IP & ":" & My.Settings.EFSTA_Port)   'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight

            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "EFR Version: ")   'Nur einen Datensatz?
            VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, EFSTA_STATE_version)   'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "EFR Register: ")   'Nur einen Datensatz?
            VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, EFSTA_STATE_RNcloud & "")   'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight
            If My.Settings.EFSTA_Land <> 2 Then 'Bei TSE fällt Smartcard weg
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Smartcard: ")   'Nur einen Datensatz?
                RenderHoehe += VPEReport.nHeight
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, EFSTA_STATE_SC)    'Nur einen Datensatz?
                RenderHoehe += VPEReport.nHeight

                ' Draws the code left by the non-TSE closing as a 3 × 3 cm QR code, then clears it
                ' so a later report does not repeat it.
                VPEReport.QRCode(XOffset, RenderHoehe, XOffset + 3, RenderHoehe + 3, EFSTA_TRAC_Code)
                RenderHoehe += 3
                EFSTA_TRAC_Code = ""
            End If

            RenderHoehe += 0.2

            RenderHoehe += 0.1
            VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
            RenderHoehe += 0.1
        End If


        ' The article list uses the merged line items. The receipt layout shows quantity,
        ' description and total; A4 adds article number, unit price and tax rate.
        If frm_tagesabschluss.CheckBox_Artikeldetails.Checked = True Then
            'Artikeldetails mit Menge, Einzelpreis, Gesamtpreis
            If AufBonDrucker = True Then   'AufBonDrucker Textsatzspiegel
                VPEReport.TextBold = True
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Stk.")  'Nur einen Datensatz?
                VPEReport.WriteBox(XOffset + 1.1, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Artikelbezeichnung")  'Nur einen Datensatz?
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gesamtpreis")  'Nur einen Datensatz?
                RenderHoehe += VPEReport.nHeight
                RenderHoehe += 0.1
                VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
                RenderHoehe += 0.1

                VPEReport.TextBold = False
                ' Only rows whose quantity is non-zero after merging are printed, which hides both
                ' blanked duplicates and articles whose sales and returns cancel out.
                For g As Integer = 1 To CNT   'Only Printed Data
                    If Has_Deleted_Data(g).Menge <> 0 Then
                        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                        'Mit Menge anzeigen wenn Menge <> 1
                        If AufBonDrucker = True And Has_Deleted_Data(g).Menge.ToString.Length > 4 Then  'Wenn Menge >9999
                            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                            VPEReport.WriteBox(XOffset, RenderHoehe, 6, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Has_Deleted_Data(g).Menge.ToString)
                            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                            RenderHoehe += VPEReport.nHeight  'Ein Umbruch
                        Else
                            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                            VPEReport.WriteBox(XOffset, RenderHoehe, XOffset + 0.8, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Has_Deleted_Data(g).Menge.ToString)
                        End If
                        VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Has_Deleted_Data(g).Verkaufspreis * Has_Deleted_Data(g).Menge, 2))  'Nur einen Datensatz?
                        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                        VPEReport.WriteBox(XOffset + 1.1, RenderHoehe, 6, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Left(Has_Deleted_Data(g).Artikelbezeichnung, My.Settings.MaxZeichenAmBericht))
                        RenderHoehe += VPEReport.nHeight  'Ein Umbruch
                    End If
                    If AufBonDrucker = False And RenderHoehe > 26 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
                    ' A second safeguard beyond 200 cm applies to any layout, the receipt
                    ' included, and calls the same page-break routine.
                    If RenderHoehe > 200 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)  'Für die zweite Seite wenn Seitenumbruch bereits gemacht
                Next
            Else 'A4 Format
                VPEReport.TextBold = True
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Artikelnummer")  'Nur einen Datensatz?
                VPEReport.WriteBox(XOffset + 3, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Artikelbezeichnung")  'Nur einen Datensatz?
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                ' The A4 columns are right-aligned to fixed edges at 13, 15, 17 and 19 cm for
                ' quantity, unit price, total and tax rate.
                VPEReport.WriteBox(XOffset, RenderHoehe, 13, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Menge")  'Nur einen Datensatz?
                VPEReport.WriteBox(XOffset, RenderHoehe, 15, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Einzel")  'Nur einen Datensatz?
                VPEReport.WriteBox(XOffset, RenderHoehe, 17, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gesamt")  'Nur einen Datensatz?
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "MWST")  'Nur einen Datensatz?
                RenderHoehe += VPEReport.nHeight
                RenderHoehe += 0.1
                VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
                RenderHoehe += 0.1
                VPEReport.TextBold = False
                For g As Integer = 1 To CNT   'Only Printed Data
                    If Has_Deleted_Data(g).Menge <> 0 Then
                        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                        VPEReport.WriteBox(XOffset, RenderHoehe, 13, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Has_Deleted_Data(g).Menge, 2))  'Nur einen Datensatz?
                        VPEReport.WriteBox(XOffset, RenderHoehe, 15, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Has_Deleted_Data(g).Verkaufspreis, 2))  'Nur einen Datensatz?
                        VPEReport.WriteBox(XOffset, RenderHoehe, 17, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Has_Deleted_Data(g).Verkaufspreis * Has_Deleted_Data(g).Menge, 2))  'Nur einen Datensatz?
                        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Has_Deleted_Data(g).Steuer, 2) & "%")  'Nur einen Datensatz?
                        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Has_Deleted_Data(g).Artikelnummer)  'Nur einen Datensatz?
                        VPEReport.WriteBox(XOffset + 3, RenderHoehe, 12.6, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Left(Has_Deleted_Data(g).Artikelbezeichnung, My.Settings.MaxZeichenAmBericht))  'Nur einen Datensatz?
                        RenderHoehe += VPEReport.nHeight
                    End If
                    If AufBonDrucker = False And RenderHoehe > 26 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
                Next
            End If

            'Trennstrich setzen
            RenderHoehe += 0.1
            VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
            RenderHoehe += 0.1
        End If

        '-----------------------------------------------------------------------
        'Summen (Nettosumme zuerst) eintragen
        '-----------------------------------------------------------------------
        RenderHoehe += 0.4

        ' The page-break threshold changes from block to block (23 to 26 cm) so that a block
        ' starts on a fresh page when too little room is left.
        If AufBonDrucker = False And RenderHoehe > 24 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)

        ' A 0.08 pen draws a heavier rule around the gross total. The pen is reset to 0 right
        ' after each of these lines.
        VPEReport.PenSize = 0.08

        'Trennstrich setzen
        RenderHoehe += 0.1
        VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
        RenderHoehe += 0.1
        VPEReport.PenSize = 0

        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        VPEReport.TextBold = True
        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gesamtumsatz brutto:")  'Nur einen Datensatz?
        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
        'Hier zurückstehen oder modifizieren
        GlobalGesamtBerichtsSumme = GesamtBrutto + GesamtNetto
        If DemoModus = True Then
            VPEReport.TextStrikeOut = True
            ' Demo mode prints 1.5 times the total, struck through; a total of 100 shows as "DEMO:
            ' 150,00".
            VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "DEMO: " & FormatNumber((GesamtBrutto + GesamtNetto) * 1.5, 2))
            VPEReport.TextStrikeOut = False
        Else
            VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(GesamtBrutto + GesamtNetto, 2))   'Nur einen Datensatz?
        End If
        VPEReport.TextBold = False
        RenderHoehe += VPEReport.nHeight
        VPEReport.PenSize = 0.08

        'Trennstrich setzen
        RenderHoehe += 0.1
        VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
        RenderHoehe += 0.1
        VPEReport.PenSize = 0
        RenderHoehe += VPEReport.nHeight + 0.2

        ' Net revenue comes from the line items' tax collection, not from the invoice columns, so
        ' it follows the line-item filter and window.
        Dim NettoSumme As Double = 0
        For x As Integer = 1 To SteuersatzSammlung.Count - 1
            If SteuersatzSammlung(x).Bezeichnung <> "" Then NettoSumme += SteuersatzSammlung(x).Netto
        Next

        If AufBonDrucker = False And RenderHoehe > 26 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)

        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gesamtumsatz netto:")  'Nur einen Datensatz?
        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
        VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(NettoSumme, 2))   'Nur einen Datensatz?
        RenderHoehe += VPEReport.nHeight
        If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)


        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gesamtumsatz brutto bar:")  'Nur einen Datensatz?
        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
        VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(GesamtBrutto, 2))  'Nur einen Datensatz?
        RenderHoehe += VPEReport.nHeight
        If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)

        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gesamtumsatz brutto unbar:")  'Nur einen Datensatz?
        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
        VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(GesamtNetto, 2))  'Nur einen Datensatz?
        RenderHoehe += VPEReport.nHeight + 0.2

        If AufBonDrucker = False And RenderHoehe > 26 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)


        For w As Integer = 1 To SteuersatzSammlung.Count - 1
            If SteuersatzSammlung(w).Bezeichnung <> "" Then

                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                ' Three lines are printed per used tax rate. A 20 percent rate with brutto 12
                ' prints 12.00, netto 10.00 and Steuer 2.00.
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(SteuersatzSammlung(w).SteuersatzProzent, 2) & " brutto:")  'Nur einen Datensatz?
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(SteuersatzSammlung(w).Brutto, 2))  'Nur einen Datensatz?
                RenderHoehe += VPEReport.nHeight
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(SteuersatzSammlung(w).SteuersatzProzent, 2) & " netto:")  'Nur einen Datensatz?
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(SteuersatzSammlung(w).Netto, 2))  'Nur einen Datensatz?
                RenderHoehe += VPEReport.nHeight
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(SteuersatzSammlung(w).SteuersatzProzent, 2) & " Steuer:")  'Nur einen Datensatz?
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(SteuersatzSammlung(w).Steuerhoehe, 2))  'Nur einen Datensatz?
                RenderHoehe += VPEReport.nHeight + 0.2
                If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)

            End If
        Next

        RenderHoehe += 0.2

        If AufBonDrucker = False And RenderHoehe > 26 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Anzahl Rechnungen:")  'Nur einen Datensatz?
        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
        VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, RchCNT.ToString)  'Nur einen Datensatz?
        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        RenderHoehe += VPEReport.nHeight

        If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)

        'Warenkorb Schnitt
        If frm_tagesabschluss.CheckBox_Warenkorb.Checked = True Then
            ' Average basket is the gross total divided by the invoice count; 500 over 20 invoices
            ' gives 25. With no invoices, the Double division gives NaN instead of raising an
            ' exception.
            Dim Warenkorb As Double = (GesamtBrutto + GesamtNetto) / RchCNT
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Warenkorb Schnitt:")  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Warenkorb, 2))  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            RenderHoehe += VPEReport.nHeight
        End If

        'Nur bei Managersumme Nettoerlöse drucken
        If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)

        ' Shown only to operators with the manager right and only when purchase prices exist. It
        ' is the line-item net total minus the invoices' purchase total; net 1000 with cost 400
        ' prints 600.
        If Bediener(BedienerIndex).ManagerRecht = True And GesamtEinkaufspreis <> 0 Then
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Netto Erlös:")  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            Dim NettoSumme2 As Double = 0
            For x As Integer = 1 To SteuersatzSammlung.Count - 1
                If SteuersatzSammlung(x).Bezeichnung <> "" Then NettoSumme2 += SteuersatzSammlung(x).Netto
            Next
            NettoSumme2 -= GesamtEinkaufspreis
            VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(NettoSumme2, 2))  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            RenderHoehe += VPEReport.nHeight
        End If

        'Nur bei Managersumme Nettoerlöse drucken
        If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)

        If My.Settings.NachPersonenanzahlFragen = True Then
            ' The customer counter is read from a fixed file name, not from the Datenbank
            ' argument, and is labelled as the running count to date.
            Dim Kundenzaehler As Long = GetPersonenAnzahl("Umsaetze.bfp")
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Kundenzähler bis jetzt:")  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Kundenzaehler.ToString)  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            RenderHoehe += VPEReport.nHeight
        End If


        If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)


        ' Open table count and sum are shown when either one is non-zero, unless
        ' Handelskassenmodus is 3. The same mode value relabels the table statistics as bookings.
        If (GlobalOffenetischAnzahl > 0 Or GlobalOffeneTischSummen <> 0) And My.Settings.Handelskassenmodus <> 3 Then
            RenderHoehe += 0.5
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Noch offene Tische:")  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, GlobalOffenetischAnzahl.ToString)  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            RenderHoehe += VPEReport.nHeight

            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Noch offene Tischsummen:")  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(GlobalOffeneTischSummen, 2))  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            RenderHoehe += VPEReport.nHeight
        End If

        '-----------------------------------------------------------------------
        'Zahlart(en) eintragen
        '-----------------------------------------------------------------------
        If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
        RenderHoehe += 0.4
        VPEReport.TextBold = True
        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Zahlarten:")  'Nur einen Datensatz?
        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
        VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "brutto")  'Nur einen Datensatz?
        VPEReport.TextBold = False
        RenderHoehe += VPEReport.nHeight
        'Trennstrich setzen
        RenderHoehe += 0.1
        VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
        RenderHoehe += 0.1

        ' Runs up to 201 so that the split-payment cash slot is included. Empty slots are skipped.
        For Printx As Integer = 1 To 201
            If ZahlartenBezeichnung(Printx) <> "" Then
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, ZahlartenBezeichnung(Printx))  'Nur einen Datensatz?
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Zahlarten(Printx), 2))  'Nur einen Datensatz?
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                ' The invoice count column is added only when the right edge lies beyond 10 cm,
                ' which holds for A4 (19 cm) but not for the receipt (7.2 cm) unless a printer
                ' shift pushes it past 10 cm.
                If BreiteHauptDokument > 10 Then
                    VPEReport.WriteBox(XOffset + 10, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, ZahlartenCount(Printx).ToString & " Rechnungen")  'Nur einen Datensatz?
                End If
                RenderHoehe += VPEReport.nHeight
                If AufBonDrucker = False And RenderHoehe > 26 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
            End If
        Next

        '-----------------------------------------------------------------------
        'Bedienersummen eintragen
        '-----------------------------------------------------------------------
        If frm_tagesabschluss.CheckBox_Bedienersummen.Checked = True Then
            If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
            RenderHoehe += 0.4
            VPEReport.TextBold = True
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Mitarbeiterumsätze:")  'Nur einen Datensatz?
            VPEReport.TextBold = False
            RenderHoehe += VPEReport.nHeight
            'Trennstrich setzen
            RenderHoehe += 0.1
            VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
            RenderHoehe += 0.1
            ' Every operator number with at least one invoice is listed, with cash and non-cash
            ' parts added together.
            For I3 As Integer = 1 To MaxBedienerAnzahlEver
                If BedienerBonAnzahl(I3) <> 0 Then
                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                    VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, I3.ToString & " " & BedienerName(I3))  'Nur einen Datensatz?
                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                    VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(BedienerSummen(I3) + BedienerSummenBar(I3), 2))  'Nur einen Datensatz?
                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                    If BreiteHauptDokument > 10 Then
                        VPEReport.WriteBox(XOffset + 10, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, BedienerBonAnzahl(I3).ToString & " Rechnungen")  'Nur einen Datensatz?
                    End If
                    RenderHoehe += VPEReport.nHeight
                    If AufBonDrucker = False And RenderHoehe > 26 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
                End If
            Next
        End If

        '-----------------------------------------------------------------------
        'Warengruppensummen eintragen
        '-----------------------------------------------------------------------
        If frm_tagesabschluss.CheckBox_Artikelgruppenstatistik.Checked = True Then
            If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
            RenderHoehe += 0.4
            VPEReport.TextBold = True
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Artikelgruppenstatistik:")  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "brutto")  'Nur einen Datensatz?
            VPEReport.TextBold = False
            RenderHoehe += VPEReport.nHeight
            'Trennstrich setzen
            RenderHoehe += 0.1
            VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
            RenderHoehe += 0.1

            ' The group name is cut to 25 characters and followed by its tax rate, because one
            ' group can appear once per rate.
            For I3 As Integer = 1 To ArtikelgruppenSammlung.Count - 1
                If ArtikelgruppenSammlung(I3).Bezeichnung <> "" Then
                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                    VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Left(ArtikelgruppenSammlung(I3).Bezeichnung, 25) & " (" & FormatNumber(ArtikelgruppenSammlung(I3).SteuersatzProzent, 2) & "%)")  'Nur einen Datensatz?
                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                    VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(ArtikelgruppenSammlung(I3).Brutto, 2))  'Nur einen Datensatz?
                    VPEReport.TextBold = False
                    RenderHoehe += VPEReport.nHeight
                    If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
                End If
            Next
            If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
        End If
        '-----------------------------------------------------------------------
        'Stundenumsätze eintragen
        '-----------------------------------------------------------------------
        If frm_tagesabschluss.CheckBox_Tischstatistik.Checked = True Then
            If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
            RenderHoehe += 0.4
            VPEReport.TextBold = True
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            If My.Settings.Handelskassenmodus = 3 Then
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Buchungsstatistik:")   'Nur einen Datensatz?
            Else
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Tischstatistik:")  'Nur einen Datensatz?
            End If
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "brutto")  'Nur einen Datensatz?
            VPEReport.TextBold = False
            RenderHoehe += VPEReport.nHeight
            'Trennstrich setzen
            RenderHoehe += 0.1
            VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
            RenderHoehe += 0.1
            ' Lists tables with non-zero revenue, named from Tischliste at the same index. Clamped
            ' numbers therefore show under the last table.
            For w As Integer = 1 To MaxTischAnzahlEver
                If Tischumsaetze(w) <> 0 Then
                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                    If My.Settings.Handelskassenmodus = 3 Then
                        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Buchung  " & w.ToString & " " & Tischliste(w).NameBildschirm)  'Nur einen Datensatz?
                    Else
                        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Tisch " & w.ToString & " " & Tischliste(w).NameBildschirm)  'Nur einen Datensatz?
                    End If

                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                    VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Tischumsaetze(w), 2))  'Nur einen Datensatz?
                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                    RenderHoehe += VPEReport.nHeight
                    If AufBonDrucker = False And RenderHoehe > 26 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
                End If
            Next
        End If


        '-----------------------------------------------------------------------
        'Stundenauswertung eintragen
        '-----------------------------------------------------------------------
        If frm_tagesabschluss.CheckBox_Stundenauswertung.Checked = True Then
            If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
            RenderHoehe += 0.4
            VPEReport.TextBold = True
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Stundenauswertung:")  'Nur einen Datensatz?
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "brutto")  'Nur einen Datensatz?
            VPEReport.TextBold = False
            RenderHoehe += VPEReport.nHeight
            'Trennstrich setzen
            RenderHoehe += 0.1
            VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
            RenderHoehe += 0.1

            ' All 24 hours are printed, including those with a sum of 0, so the hourly table
            ' always has the same length.
            For ii As Integer = 0 To 23
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Format(ii, "00") & ":00 - " & Format(ii, "00") & ":59")  'Nur einen Datensatz?
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Stundenumsatz(ii), 2))  'Nur einen Datensatz?
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                RenderHoehe += VPEReport.nHeight
                If AufBonDrucker = False And RenderHoehe > 26 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
            Next
        End If


        '-----------------------------------------------------------------------
        'Rücknahmen eintragen
        '-----------------------------------------------------------------------
        If frm_tagesabschluss.CheckBox_storni.Checked = True Then
            ' The return section appears only when the summed return value is non-zero. The loop
            ' prints just the filled entries, which run from 1 with no gaps.
            If GesamtSummeGestrichenerBuchungen <> 0 Then
                If AufBonDrucker = False And RenderHoehe > 25 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
                RenderHoehe += 0.4
                VPEReport.TextBold = True
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Rücknahmen:")  'Nur einen Datensatz?
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "brutto")  'Nur einen Datensatz?
                VPEReport.TextBold = False
                RenderHoehe += VPEReport.nHeight
                'Trennstrich setzen
                RenderHoehe += 0.1
                VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
                RenderHoehe += 0.1
                For w As Integer = 1 To CNT
                    If DeletedRchName(w) <> "" Then
                        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                        VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, DeletedRchName(w))  'Nur einen Datensatz?
                        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                        VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(DeletedRchWert(w), 2))  'Nur einen Datensatz?
                        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                        ' On the receipt, the article text goes on the next line, indented 1 cm.
                        ' On A4 it shares the line, starting 9 cm in.
                        If AufBonDrucker = True Then
                            RenderHoehe += VPEReport.nHeight
                            VPEReport.WriteBox(XOffset + 1, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, DeletedPLUName(w))  'Nur einen Datensatz?
                        Else
                            VPEReport.WriteBox(XOffset + 9, RenderHoehe, 17, IDEALSoftware.VpeProfessional.VpeControl.VFREE, DeletedPLUName(w))  'Nur einen Datensatz?
                        End If
                        RenderHoehe += VPEReport.nHeight
                        If AufBonDrucker = False And RenderHoehe > 26 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)
                    End If
                Next
            End If
        End If
        '---------------------------------------------------------------------------------------------------------------------
        'Freifeld für eigene Bemerkungen
        '--------------------------------------------------------------------------------------------------------------------
        If frm_tagesabschluss.CheckBox_Freifeld.Checked = True Then
            ' The lower threshold of 23 cm leaves room for the roughly 5 cm notes area below.
            If AufBonDrucker = False And RenderHoehe > 23 Then RenderHoehe = DruckeA4SeitenUmbruch(VPEReport, XOffset, RenderHoehe)  'Standard 24 plus Freitext
            RenderHoehe += 0.4
            VPEReport.TextBold = True
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(XOffset, RenderHoehe, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Eigene Bemerkungen:")  'Nur einen Datensatz?
            RenderHoehe += VPEReport.nHeight

            'Trennstrich setzen
            RenderHoehe += 0.1
            VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
            RenderHoehe += 0.1


            ' Leaves 5 cm of blank space between two rules for handwritten notes.
            RenderHoehe += 5

            'Trennstrich setzen
            RenderHoehe += 0.1
            VPEReport.Line(XOffset, RenderHoehe, BreiteHauptDokument, RenderHoehe)
            RenderHoehe += 0.1


        End If

        RenderHoehe += 0.2
        VPEReport.TextBold = False

        'Softwarekennung eintragen
        VPEReport.SetFont("Arial", 8)

        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
        ' Small centred footer carrying the current year.
        VPEReport.WriteBox(XOffset, RenderHoehe, BreiteHauptDokument, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "TorleVia FlexX PRO ©" & Now.Year.ToString & " torlevia.at Software OG")  'Nur einen Datensatz?

        ' The page height is trimmed to the content plus 1 cm. For the receipt this shortens the
        ' 297 cm roll page to the actual length.
        VPEReport.PageHeight = RenderHoehe + 1
        VPEReport.Preview()

        '-------------------------------------------------------------------------------------------------------------
        'Spezial Funktion für Email CSV Option (immer auf ganz A4 drucken)
        '-------------------------------------------------------------------------------------------------------------
        If My.Settings.EmailCSV = True And Titel <> "Tagesabschluss Vorschau" And Titel <> "Tageszwischenbericht" And Left(Titel, 6) <> "Mitarb" Then
            ' The CSV is written only for real closings with the EmailCSV setting on, after the
            ' preview. It goes to the PDF folder under the data directory configured in settings
            ' and is named after the closing number.
            Dim filename As String = IO.Path.Combine(My.Settings.FlexX_Datenverzeichnis, "PDF", "TagesabschlussNr" & TagabNummer.ToString & ".csv")
            Dim trennzeichen As String = ";"
            ' The header row has 21 semicolon-separated columns. The tax columns are named after
            ' the configured rates Steuersatz(1) to (4).
            Dim output As String = "Kassenkennung" & trennzeichen & "DatumDurchfuehrung" & trennzeichen & "StartDatum" & trennzeichen & "EndDatum" & trennzeichen & "TagabNr" & trennzeichen & "SummeBrutto" & trennzeichen & "SummeNetto" & trennzeichen & "SummeBar" & trennzeichen & "SummeUnbar" & trennzeichen & "Netto" & Steuersatz(1).ToString & trennzeichen & "Netto" & Steuersatz(2).ToString & trennzeichen & "Netto" & Steuersatz(3).ToString & trennzeichen & "Netto" & Steuersatz(4).ToString & trennzeichen & "Steuer" & Steuersatz(1).ToString & trennzeichen & "Steuer" & Steuersatz(2).ToString & trennzeichen & "Steuer" & Steuersatz(3).ToString & trennzeichen & "Steuer" & Steuersatz(4).ToString & trennzeichen & "Brutto" & Steuersatz(1).ToString & trennzeichen & "Brutto" & Steuersatz(2).ToString & trennzeichen & "Brutto" & Steuersatz(3).ToString & trennzeichen & "Brutto" & Steuersatz(4).ToString & vbCrLf
            'Header eintragen
            If My.Settings.EFSTA_active = True Then
                ' The register column holds the fiscal register number when EFSTA_active is set,
                ' otherwise the station identifier.
                output &= My.Settings.EFSTA_Kassennummer & trennzeichen   'Kassennummer
            Else
                output &= My.Settings.Stationskennung & trennzeichen
            End If
            output &= Now.ToString("dd.MM.yyyy  HH:mm") & trennzeichen & StartTAZeit.ToString("dd.MM.yyyy  HH:mm") & trennzeichen & EndTaZeit.ToString("dd.MM.yyyy  HH:mm") & trennzeichen & TagabNummer.ToString & trennzeichen
            output &= FormatNumber(GesamtBrutto + GesamtNetto, 2) & trennzeichen & FormatNumber(NettoSumme, 2) & trennzeichen & FormatNumber(GesamtBrutto, 2) & trennzeichen & FormatNumber(GesamtNetto, 2) & trennzeichen     'Netto Summe
            ' Here each SummeA to SummeD total is treated as gross for its rate. Net is gross /
            ' (100 + rate) × 100 and tax is gross / (100 + rate) × rate, so 120 at 20 gives 100
            ' and 20. The -1 digits setting lets FormatNumber use the regional default number of
            ' decimals.
            output &= FormatNumber(Umsatz_Steuer1_Netto / (100 + Steuersatz(1)) * 100, -1) & trennzeichen & FormatNumber(Umsatz_Steuer2_Netto / (100 + Steuersatz(2)) * 100, -1) & trennzeichen & FormatNumber(Umsatz_Steuer3_Netto / (100 + Steuersatz(3)) * 100, -1) & trennzeichen & FormatNumber(Umsatz_Steuer4_Netto / (100 + Steuersatz(4)) * 100, -1) & trennzeichen  'Netto Wert
            output &= FormatNumber(Umsatz_Steuer1_Netto / (100 + Steuersatz(1)) * Steuersatz(1), -1) & trennzeichen & FormatNumber(Umsatz_Steuer2_Netto / (100 + Steuersatz(2)) * Steuersatz(2), -1) & trennzeichen & FormatNumber(Umsatz_Steuer3_Netto / (100 + Steuersatz(3)) * Steuersatz(3), -1) & trennzeichen & FormatNumber(Umsatz_Steuer4_Netto / (100 + Steuersatz(4)) * Steuersatz(4), -1) & trennzeichen  'Steuersumme
            output &= FormatNumber(Umsatz_Steuer1_Netto, -1) & trennzeichen & FormatNumber(Umsatz_Steuer2_Netto, -1) & trennzeichen & FormatNumber(Umsatz_Steuer3_Netto, -1) & trennzeichen & FormatNumber(Umsatz_Steuer4_Netto, -1)  'Brutto Summe

            'IOSTREAM
            Dim oWrite As System.IO.StreamWriter
            ' Append is False, so an existing file for the same closing number is overwritten. The
            ' file holds the header line and one data line.
            oWrite = My.Computer.FileSystem.OpenTextFileWriter(filename, False)
            oWrite.WriteLine(output)
            oWrite.Close()
        End If
    End Sub

End Module
