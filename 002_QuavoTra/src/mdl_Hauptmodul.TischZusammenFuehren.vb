' Gathers table, configuration and startup routines for the point-of-sale module. The largest
' routine moves the orders of a whole table, or of one seat, onto another table. It works on the
' per-table item files and the shared Tischliste entries, takes database locks on both tables
' first, and writes the files and database rows back afterwards. Two checks decide whether an
' operator may open a table: one shows dialogs and the other returns text for handheld devices.
' The rest loads and saves serialized settings, checks the clock and uptime, runs a signing
' self-test and clears the temp folder; Option Compare Text makes every string comparison here
' ignore case.
Option Compare Text

Imports System.IO.Path
Imports Bytescout.BarCode
Imports System.Printing
Imports System.Management
Imports IDEALSoftware.vpeProfessional
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.IO
Imports System.Security.Permissions
Imports System.Data.OleDb
Imports DPUruNet
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Web.UI.WebControls

Partial Public Module mdl_Hauptmodul


    ''' <summary>
    ''' Inserted into the Jet connection string in PruefeSystemzeitUndDatenbank as the database
    ''' password.
    ''' </summary>
    Public DatenbankPasswort As String = ""

    ''' <summary>
    ''' The EFSTA_TRAC_ globals are shown next to the self-test result and reset at the end of
    ''' TestSignaturBeiStartDurchfuehren; UserMessage is the only one of them not reset there.
    ''' </summary>
    Public EFSTA_TRAC_ResultRC As String
    Public EFSTA_TRAC_Warning As String
    Public EFSTA_TRAC_Link As String
    Public EFSTA_TRAC_Code As String
    Public EFSTA_TRAC_Label As String
    Public EFSTA_TRAC_UserMessage As String

    Public GastroShopDaten() As GastroShopStruct

    ''' <summary>
    ''' Declared with bounds 0..1. The ZVT load routine clears the result fields of element 1 only.
    ''' </summary>
    Public ZVTKonfigDaten(1) As ZVTStruct

    Public MobileDeviceLizenzen() As MobDevStructure

    Public Umsaetze As UmsaetzeStructure

    ''' <summary>
    ''' Loop bound in PruefeObArtikelFISExistiert, which reads Artikelgruppen(1) through
    ''' Artikelgruppen(200), so that array needs an upper bound of at least 200.
    ''' </summary>
    Public MaxArtikelGruppenEver As Integer = 200
    Public Artikelgruppen() As ArtikelGruppenStructure

    ''' <summary>
    ''' Exclusive limit for table numbers: with a value of 100 the open checks accept tables 1 to
    ''' 99.
    ''' </summary>
    Public MaxTischAnzahlEver As Integer


    ''' <summary>
    ''' QuellSitzplatz = -1 moves every item of the source table; any other value moves only the
    ''' items whose Untertisch equals it. Moved items are given Untertisch = ZielSitzplatz. VonPDA
    ''' suppresses all dialogs.
    ''' </summary>
    Public Sub TischZusammenFuehrenEndgueltig(QuellTisch As Integer, QuellSitzplatz As Integer, ZielTisch As Integer, ZielSitzplatz As Integer, Optional VonPDA As Boolean = False)

        Dim QuellPositionen As Integer
        Dim ZielPositionen As Integer

        Dim QuellTischArtikel(MaxArtikelAufTischEver) As TischArtikelStructure
        Dim ZielTischArtikel(MaxArtikelAufTischEver) As TischArtikelStructure

        Dim Dateiname As String
        Dim objStreamWriter As FileStream
        Dim objStreamReader As FileStream

        ' When there is no source file there is nothing to move, so the routine returns before
        ' taking any lock.
        Dateiname = Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, "Tische", QuellTisch & ".bfpdat")
        If Not System.IO.File.Exists(Dateiname) Then Exit Sub

        'Quelltisch laden:
        objStreamReader = New FileStream(Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, "Tische", CStr(QuellTisch) & ".bfpdat"), FileMode.Open, FileAccess.Read)
        Try
            QuellTischArtikel = Deserialize(Of TischArtikelStructure())(objStreamReader)
        Finally
            objStreamReader.Dispose()
        End Try

        'Anzahl der Artikel ermitteln
        For i = 1 To 1000
            ' QuellPositionen becomes the highest index that holds an article, not the number of
            ' articles. Gaps inside the list are kept when the items are appended.
            If QuellTischArtikel(i).Artikelnummer = "" Then Continue For
            QuellPositionen = i
        Next i

        'Zieltisch laden, falls vorhanden:
        If System.IO.File.Exists(Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, "Tische", CStr(ZielTisch) & ".bfpdat")) Then

            ' When the target has no file, ZielTischArtikel stays the empty local array and
            ' ZielPositionen stays 0, so the moved items start at index 1.
            objStreamReader = New FileStream(Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, "Tische", CStr(ZielTisch) & ".bfpdat"), FileMode.Open, FileAccess.Read)
            Try
                ZielTischArtikel = Deserialize(Of TischArtikelStructure())(objStreamReader)
            Finally
                objStreamReader.Dispose()
            End Try

            'Anzahl der Artikel ermitteln
            For i = 1 To 1000
                If ZielTischArtikel(i).Artikelnummer = "" Then Continue For
                ZielPositionen = i
            Next i

        End If

        'größer 1000 Positionen
        If QuellPositionen + ZielPositionen > 999 Then
            ' The limit applies to the combined highest indices. For example, 600 + 399 = 999 is
            ' accepted and fills up to index 999, but 600 + 400 is rejected before anything is
            ' locked or written.
            If VonPDA = False Then
                MessageboxSelf("Die Artikelanzahl von Quell- und Zieltisch überschreitet die maximale Anzahl von 1000 Einträgen.", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If

            QuellTischArtikel = Nothing
            ZielTischArtikel = Nothing

            Exit Sub

        End If


        'Variablen aktualisieren:
        Dim tmpTischgesperrt As Boolean

        ' A False result means the lock could not be taken. The source is locked first, so a
        ' failure here leaves nothing to undo.
        tmpTischgesperrt = mdl_Datenbank.SperreTischNummer(QuellTisch, True, "")
        If tmpTischgesperrt = False Then
            If VonPDA = False Then
                MsgBox("Quelltisch ist gesperrt")
            End If
            Exit Sub
        End If

        tmpTischgesperrt = mdl_Datenbank.SperreTischNummer(ZielTisch, True, "")
        If tmpTischgesperrt = False Then
            If VonPDA = False Then
                MsgBox("Zieltisch ist gesperrt")
            End If
            ' The source lock is already held at this point, so it is released and written back
            ' before leaving.
            Tischliste(QuellTisch).Gesperrt = False
            Tischliste(QuellTisch).GesperrtDurch = ""
            SchreibeTischDatenbank(QuellTisch)
            Exit Sub
        End If

        ' Adds up Menge, not price. It is the item count written to the change log.
        Dim tmpUmsatz As Double = 0

        ' Source item i lands at target index i + ZielPositionen. For example, with target items
        ' at 1 to 5 and source items at 1 to 3, the moved items occupy 6 to 8.
        If QuellSitzplatz = -1 Then
            For i = 1 To QuellPositionen
                QuellTischArtikel(i).Untertisch = ZielSitzplatz
                ZielTischArtikel(i + ZielPositionen) = QuellTischArtikel(i)
                tmpUmsatz = tmpUmsatz + ZielTischArtikel(i + ZielPositionen).Menge
            Next i
        Else
            For i = 1 To QuellPositionen
                If QuellTischArtikel(i).Untertisch = QuellSitzplatz Then
                    QuellTischArtikel(i).Untertisch = ZielSitzplatz
                    ZielTischArtikel(i + ZielPositionen) = QuellTischArtikel(i)
                    tmpUmsatz = tmpUmsatz + ZielTischArtikel(i + ZielPositionen).Menge
                    ' When only one seat is moved, the moved slot in the source is reset to the
                    ' default structure. The remaining source file then keeps only the other
                    ' seats.
                    QuellTischArtikel(i) = Nothing
                End If
            Next i
        End If

        ' FileMode.Create replaces the whole target file with the merged array.
        objStreamWriter = New FileStream(Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, "Tische", CStr(ZielTisch) & ".bfpdat"), FileMode.Create, FileAccess.Write)

        'zum Schluss speichern:
        Serialize(objStreamWriter, ZielTischArtikel)
        objStreamWriter.Dispose()


        ' The target takes over operator, booking ID and timestamps from the source. Customer data
        ' and the output number are reset, and the target's lock is released here.
        Tischliste(ZielTisch).belegt = True
        Tischliste(ZielTisch).BedienerIndex = Tischliste(QuellTisch).BedienerIndex
        Tischliste(ZielTisch).BedienerName = Tischliste(QuellTisch).BedienerName
        Tischliste(ZielTisch).Buchungs_ID = Tischliste(QuellTisch).Buchungs_ID
        Tischliste(ZielTisch).Erstellungsdatum = Tischliste(QuellTisch).Erstellungsdatum
        Tischliste(ZielTisch).LetzteAenderung = Tischliste(QuellTisch).LetzteAenderung
        Tischliste(ZielTisch).Kundennummer = ""
        Tischliste(ZielTisch).Kundenname = ""
        Tischliste(ZielTisch).Gesperrt = False
        Tischliste(ZielTisch).GesperrtDurch = ""
        Tischliste(ZielTisch).Ausgabenummer = 0

        ' A seat number above 0 marks the target as split into seats. Merging into seat 0 or below
        ' leaves the flag unchanged.
        If ZielSitzplatz > 0 Then
            Tischliste(ZielTisch).MultiTisch = True
        End If

        ' Only a whole-table move frees the source entry. A seat move keeps the source table
        ' occupied with its remaining seats.
        If QuellSitzplatz = -1 Then
            Tischliste(QuellTisch).belegt = False
            Tischliste(QuellTisch).BedienerIndex = 0
            Tischliste(QuellTisch).BedienerName = ""
            Tischliste(QuellTisch).Buchungs_ID = ""
            Tischliste(QuellTisch).Erstellungsdatum = Nothing
            Tischliste(QuellTisch).LetzteAenderung = Nothing
            Tischliste(QuellTisch).Kundennummer = ""
            Tischliste(QuellTisch).Kundenname = ""
        End If

        Dim tmpQuellUmsatz As Double = 0
        Dim tmpZielUmsatz As Double = 0

        ' Both totals are recomputed from price × quantity over slots 1 to 1000, so they match the
        ' arrays just written.
        For i = 1 To 1000
            tmpQuellUmsatz = tmpQuellUmsatz + (QuellTischArtikel(i).Preis * QuellTischArtikel(i).Menge)
            tmpZielUmsatz = tmpZielUmsatz + (ZielTischArtikel(i).Preis * ZielTischArtikel(i).Menge)
        Next i

        ' After a whole-table move the source array still holds its items, so its sum is 0.
        Tischliste(QuellTisch).Summe = If(QuellSitzplatz = -1, 0, tmpQuellUmsatz)
        Tischliste(ZielTisch).Summe = tmpZielUmsatz

        ' Releases the source lock taken above, even when the source stays occupied.
        Tischliste(QuellTisch).MultiTisch = False
        Tischliste(QuellTisch).Gesperrt = False
        Tischliste(QuellTisch).GesperrtDurch = ""

        ' Both Tischliste rows are written before the files, so the database already shows the
        ' final totals and lock state.
        SchreibeTischDatenbank(QuellTisch)
        SchreibeTischDatenbank(ZielTisch)

        ' A whole-table move deletes the source file. A seat move rewrites it with the cleared
        ' slots.
        If QuellSitzplatz = -1 Then
            LoescheTischFile(QuellTisch)
        Else
            objStreamWriter = New FileStream(Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, "Tische", CStr(QuellTisch) & ".bfpdat"), FileMode.Create, FileAccess.Write)
            Serialize(objStreamWriter, QuellTischArtikel)
            objStreamWriter.Dispose()
        End If

        ' The log text holds source > target, the target seat and the moved quantity from
        ' tmpUmsatz.
        mdl_Datenbank.SchreibeAenderungsProtokollEintrag(1, 0, BedienerIndex, QuellTisch, "Tisch dazusetzen " & QuellTisch.ToString & " > " & ZielTisch.ToString & " (#" & ZielSitzplatz.ToString & ") " & tmpUmsatz.ToString & " Artikel", "", 0)

        QuellTischArtikel = Nothing
        ZielTischArtikel = Nothing

    End Sub

    ''' <summary>
    ''' Returns True when opening must be refused, after showing the reason. False allows opening.
    ''' </summary>
    Public Function DarfTischNichtOeffnen(TN As Integer, Bed As Integer) As Boolean

        ' Table 0 is refused without a dialog.
        If TN = 0 Then Return True

        If TN > MaxTischAnzahlEver - 1 Or TN < 1 Then
            MessageboxSelf("Tischnummern erlaubt bis maximal " & CStr(MaxTischAnzahlEver - 1) & vbCrLf & "Sie können diese Grenze in den Tischeinstellungen jederzeit ändern.", "Überschreitung", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return True
        End If

        If Not Tischliste(TN).aktiv Then
            MessageboxSelf("Tischnummer " & CStr(TN) & " ist im System nicht verfügbar!", "Sie dürfen diesen Tisch nicht aufrufen.", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return True
        End If

        ' A zone rule applies only when both bounds are non-zero. For example, with 10 to 20,
        ' table 25 is refused, and with a bound of 0 any table number passes this step.
        If Bediener(Bed).Revierzwang Then

            If Bediener(Bed).RevierzwangVonTisch <> 0 And Bediener(Bed).RevierzwangBisTisch <> 0 And (TN < Bediener(Bed).RevierzwangVonTisch Or TN > Bediener(Bed).RevierzwangBisTisch) Then
                MessageboxSelf("Sie dürfen nur Tische von " & CStr(Bediener(Bed).RevierzwangVonTisch) & " bis " & CStr(Bediener(Bed).RevierzwangBisTisch) & " öffnen!", "Revierzwang", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                Return True
            End If

            ' Under a zone rule an operator may open free tables and their own tables only.
            ' Without a zone rule, every active table in range is allowed.
            If Not Tischliste(TN).belegt Then Return False
            If Tischliste(TN).BedienerIndex = Bed Then Return False

            MessageboxSelf("Sie dürfen nur leere oder eigen Tische öffnen! Belegt von :" & Tischliste(TN).BedienerName, "Revierzwang", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return True

        End If

        Return False

    End Function

    ''' <summary>
    ''' Same checks as DarfTischNichtOeffnen, but it returns the refusal text instead of showing it,
    ''' and an empty string means allowed. Table 0 is not handled on its own here and gets the range
    ''' message.
    ''' </summary>
    Public Function DarfTischNichtOeffnenPDA(TN As Integer, Bed As Integer) As String

        If TN > MaxTischAnzahlEver - 1 Or TN < 1 Then
            Return "Tischnummern erlaubt bis maximal " & CStr(MaxTischAnzahlEver - 1)
        End If

        If Not Tischliste(TN).aktiv Then
            Return "Tischnummer " & CStr(TN) & " ist laut System nicht verfügbar!"
        End If

        If Bediener(Bed).Revierzwang Then

            If Bediener(Bed).RevierzwangVonTisch <> 0 And Bediener(Bed).RevierzwangBisTisch <> 0 And (TN < Bediener(Bed).RevierzwangVonTisch Or TN > Bediener(Bed).RevierzwangBisTisch) Then
                Return "Sie dürfen nur Tische von " & CStr(Bediener(Bed).RevierzwangVonTisch) & " bis " & CStr(Bediener(Bed).RevierzwangBisTisch) & " öffnen!"
            End If

            If Not Tischliste(TN).belegt Then Return ""
            If Tischliste(TN).BedienerIndex = Bed Then Return ""

            Return "Sie dürfen nur leere oder eigen Tische öffnen! Belegt von :" & Tischliste(TN).BedienerName

        End If

        Return ""

    End Function

    Public Sub SpeichereMobileLizenzen()

        ' FileMode.Create overwrites the previous licence file completely.
        Dim objStreamWriter As New FileStream(Combine(FlexX_Datenverzeichnis, "mobile.bfpdat"), FileMode.Create, FileAccess.Write)

        Serialize(objStreamWriter, MobileDeviceLizenzen)
        objStreamWriter.Dispose()

    End Sub

    Public Sub LadeMobileLizenzen()

        ' Without a file the array keeps 52 default entries (0..51). With a file, its length comes
        ' from the serialized data.
        ReDim MobileDeviceLizenzen(51)

        If Not System.IO.File.Exists(Combine(FlexX_Datenverzeichnis, "mobile.bfpdat")) Then Return

        Dim objStreamReader As New FileStream(Combine(FlexX_Datenverzeichnis, "mobile.bfpdat"), FileMode.Open, FileAccess.Read)

        MobileDeviceLizenzen = Deserialize(Of MobDevStructure())(objStreamReader)
        objStreamReader.Dispose()

    End Sub

    Public Sub SpeichereZVTEinstellungen()

        ' The file name carries the station identifier from the settings, so each station keeps
        ' its own terminal configuration.
        Dim objStreamWriter As New FileStream(Combine(FlexX_Datenverzeichnis, "ZVT_Logs", "ZVT_Konfig_" & My.Settings.Stationskennung & ".bfpdat"), FileMode.Create, FileAccess.Write)

        Serialize(objStreamWriter, ZVTKonfigDaten)
        objStreamWriter.Dispose()

    End Sub

    Public Sub LadeZVTEinstellungen()

        If Not System.IO.File.Exists(Combine(FlexX_Datenverzeichnis, "ZVT_Logs", "ZVT_Konfig_" & My.Settings.Stationskennung & ".bfpdat")) Then Exit Sub

        Dim objStreamReader As New FileStream(Combine(FlexX_Datenverzeichnis, "ZVT_Logs", "ZVT_Konfig_" & My.Settings.Stationskennung & ".bfpdat"), FileMode.Open, FileAccess.Read)

        ZVTKonfigDaten = Deserialize(Of ZVTStruct())(objStreamReader)
        objStreamReader.Dispose()

        ' The per-transaction result fields of element 1 are emptied after loading, so results
        ' saved with the configuration do not carry into the next payment.
        ZVTKonfigDaten(1).Autorisierungsergebnis = ""
        ZVTKonfigDaten(1).Drucktext = ""
        ZVTKonfigDaten(1).Drucktext2 = ""
        ZVTKonfigDaten(1).Ergebnislang = ""
        ZVTKonfigDaten(1).ErgebnisText = ""
        ZVTKonfigDaten(1).Zahlart = ""
        ZVTKonfigDaten(1).KartentypLang = ""
        ZVTKonfigDaten(1).Kontonummer = ""
        ZVTKonfigDaten(1).BLZ = ""
        ZVTKonfigDaten(1).BetragZurueck = 0


    End Sub

    Public Sub PruefeSystemzeitUndDatenbank()

        ' Sind Rechnungen vorhanden, die zur Zeit im Kunden-PC abgespeichert sind, DEREN Uhrzeit dann um vielviele Stunden oder Minuten GRÖSSER ist?

        Dim JetzigeZeit As String
        Dim LetzteRechnungszeit As String

        ' The data directory is joined to the file name without a separator, so
        ' FlexX_Datenverzeichnis has to end with one.
        Dim DBConnectionString As String =
            "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & "Umsaetze.bfp; Jet OLEDB:Database Password=" & mdl_Hauptmodul.DatenbankPasswort & ";"


        Dim oleDBconnection As New OleDbConnection
        Dim oleDBcommand As New OleDbCommand

        oleDBcommand.Connection = oleDBconnection

        Dim SQLstring As String

        oleDBconnection.ConnectionString = DBConnectionString
        oleDBconnection.Open()

        SQLstring = "SELECT MAX(Datum) FROM Rechnungen"

        oleDBcommand = New OleDbCommand(SQLstring, oleDBconnection)

        ' On an empty invoice table MAX returns DBNull, whose text is empty, so the comparison
        ' below is skipped.
        LetzteRechnungszeit = oleDBcommand.ExecuteScalar.ToString
        If LetzteRechnungszeit Is Nothing Then LetzteRechnungszeit = ""

        ' Both times go through the current culture's text form and back, which drops fractional
        ' seconds.
        JetzigeZeit = Now.ToString

        If LetzteRechnungszeit <> "" Then

            Dim dt1 As DateTime = DateTime.Parse(LetzteRechnungszeit)
            Dim dt2 As DateTime = DateTime.Parse(JetzigeZeit)
            ' DateDiff(second, now, last) is positive when the newest invoice lies in the future.
            ' For example, an invoice at 12:10 checked at 12:00 gives 600, which exceeds the
            ' 300-second limit and shows the warning.
            Dim Differenzsekunden As Long = DateDiff(DateInterval.Second, dt2, dt1)

            If Differenzsekunden > 300 Then
                ' mehr als 5 Min im Voraus
                MessageboxSelf("###################### ACHTUNG ######################" & vbCrLf & vbCrLf & "Bitte überprüfen Sie die Uhrzeit Ihrer Rechner im Netzwerk. Die lokale Uhrzeit liegt vor einem Datumseintrag in der Rechnungsdatenbank! Womöglich geht Ihre Uhr nach." & vbCrLf & vbCrLf & "Wenn Sie mit falscher Uhrzeit weiterarbeiten, dann führt das zu Dateninkonsistenzen. Bitte sofort Zeit kontrollieren und ggf. den Support kontaktieren BEVOR Sie eine Rechnung erstellen." & vbCrLf & vbCrLf & "###################### ACHTUNG ######################", "Bitte Uhrzeit prüfen", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End If

        oleDBconnection.Close()


    End Sub

    Public Sub PruefeObArtikelFISExistiert()

        Dim ArtGrpIndex As Integer

        Dim ArtikelExistiert As Boolean = False

        For i = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
            ' Because of Option Compare Text, any capitalisation of "FIS" counts as a match.
            If Artikelliste(i).Artikelbezeichnung = "FIS" Then
                ArtikelExistiert = True
                Exit For
            End If
        Next


        If Not ArtikelExistiert Then

            ArtGrpIndex = 0

            ' Only the existence of a named group is checked. The group found serves as a gate,
            ' and the new article is filed under group "FIS".
            For i = 1 To mdl_Hauptmodul.MaxArtikelGruppenEver
                If Artikelgruppen(i).Name = "" Then Continue For
                If Not Artikelgruppen(i).Name = "" Then
                    ArtGrpIndex = i
                    Exit For
                End If
            Next

            If ArtGrpIndex > 0 Then

                'Anlegen: FIS-Artikel anlegen:
                Artikelliste(mdl_Hauptmodul.MaxArtikelAnzahlLoaded + 1).Artikelbezeichnung = "FIS"
                Artikelliste(mdl_Hauptmodul.MaxArtikelAnzahlLoaded + 1).Artikelnummer = "FIS"
                Artikelliste(mdl_Hauptmodul.MaxArtikelAnzahlLoaded + 1).Artikelgruppe = "FIS"
                Artikelliste(mdl_Hauptmodul.MaxArtikelAnzahlLoaded + 1).LetzteAenderung = Now
                Artikelliste(mdl_Hauptmodul.MaxArtikelAnzahlLoaded + 1).Steuer1 = 0

                ' Inserts the row first and then updates it from the in-memory slot. The full
                ' reload afterwards rebuilds Artikelliste from the database.
                mdl_Datenbank.ErstelleArtikelInDatenbank(mdl_Hauptmodul.MaxArtikelAnzahlLoaded + 1)
                ' Aktualisieren der Datenbank
                mdl_Datenbank.AktualisiereArtikelInDatenbank(mdl_Hauptmodul.MaxArtikelAnzahlLoaded + 1)

                ' Neu einlesen vom Datenbank
                mdl_Datenbank.LadeArtikelDatenbank(0, "")

            End If

        End If


    End Sub

    Public Function PruefeObArtikelExistiert(ArtNr As String) As Boolean

        ' A linear search over the loaded articles; the match on article number ignores case.
        For ai = 1 To mdl_Hauptmodul.MaxArtikelAnzahlLoaded
            If Artikelliste(ai).Artikelnummer = ArtNr Then
                Return True
            End If
        Next

        Return False

    End Function

    Public Sub ZeigeHilfe(Fenstername As String)

        ' Opens the manual page through the shell's default handler for web addresses.
        System.Diagnostics.Process.Start("https://www.kassenhersteller.example/handbuch.asp?Handbuch=bfp")

    End Sub

    Public Sub TestSignaturBeiStartDurchfuehren()

        'Signaturtest durchführen:
        Dim EFSTA_Input_String As String = ""

        Dim tmpDatum As String

        ' Format copies the T literally, giving an ISO-style local timestamp in single quotes for
        ' the D attribute.
        tmpDatum = "'" & Format(Now(), "yyyy-MM-ddTHH:mm:ss") & "'"

        ' The timestamp suffix down to the second keeps each startup test's transaction name
        ' distinct.
        Dim tmpTN As String = "Programmstartsignatur" & Format(Now(), "yyMMddHHmmss")

        ' A zero-amount receipt with a single zero tax line, enough to exercise signing without
        ' any revenue.
        EFSTA_Input_String = "<Tra><ESR D=" & tmpDatum & " TT='" & My.Settings.EFSTA_Kassennummer & "' TN='" & tmpTN & "' T='0.00'>" & "<TaxA><Tax TaxG='D' Prc='0' Net='0.00' TAmt='0.00' Amt='0.00'/></TaxA></ESR></Tra>"

        Dim EFSTA_Output_String As String = SendEFSTA_V2(EFSTA_Input_String)

        ' Each of the four known answers is logged with the test transaction name. Any other
        ' answer is neither shown nor logged.
        Select Case EFSTA_Output_String
            Case "ERROR" '. If the EFSTA software/device is not reacting or when communication cannot be established.

                MessageboxSelf("EFSTA Register konnte nicht erreicht werden oder lieferte einen Fehler zurück.", "Test-Ergebnis", MessageBoxButtons.OK, MessageBoxIcon.Information)

                SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "EFSTA " & tmpTN & " 0,00 ERROR", "0", 0)

            Case "BAD" '- Unexpected error. The links might be incomplete, but you can continue recording in Tra mode instead of cashing out.

                MessageboxSelf("EFSTA lieferte einen Fehler zurück (BAD)." & vbCrLf & vbCrLf & EFSTA_Output_String & vbCrLf & EFSTA_TRAC_Warning & vbCrLf & EFSTA_TRAC_Link & vbCrLf & EFSTA_TRAC_Label & vbCrLf & vbCrLf & EFSTA_TRAC_Code, "Test-Ergebnis", MessageBoxButtons.OK, MessageBoxIcon.Information)

                SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "EFSTA " & tmpTN & " 0,00 BAD", "0", 0)

            Case "NO" '- Device error. The receipt must never leave the cash register. You cannot record or cash out.

                MessageboxSelf("EFSTA lieferte einen Fehler zurück (NO)." & vbCrLf & vbCrLf & EFSTA_Output_String & vbCrLf & EFSTA_TRAC_Warning & vbCrLf & EFSTA_TRAC_Link & vbCrLf & EFSTA_TRAC_Label & vbCrLf & vbCrLf & EFSTA_TRAC_Code, "Test-Ergebnis", MessageBoxButtons.OK, MessageBoxIcon.Information)

                SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "EFSTA " & tmpTN & " 0,00 NO", "0", 0)

            Case "OK" '- Connection to registration system successful. Your cashbox might have a temporary error, but you can still work with Tra receipt and cash out normally. The Sig property will be null.
                'Kein Fehler gefunden, nix zu melden :-)

                SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "EFSTA " & tmpTN & " 0,00 OK", "0", 0)

        End Select

        ' The message text is also used as the dialog title. "Sicherheitseinrichtung ausgefallen"
        ' is deliberately not shown.
        If EFSTA_TRAC_UserMessage <> "" And EFSTA_TRAC_UserMessage <> "Sicherheitseinrichtung ausgefallen" Then
            MessageboxSelf(EFSTA_TRAC_UserMessage, EFSTA_TRAC_UserMessage, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        EFSTA_TRAC_ResultRC = ""
        EFSTA_TRAC_Link = ""
        EFSTA_TRAC_Code = ""
        EFSTA_TRAC_Label = ""
        EFSTA_TRAC_Warning = ""

    End Sub

    Public Sub CheckUserConfig()

    End Sub


    Public Sub PruefenObAnwendunglauft(Dateiname As String)

        Try

            ' More than one process with this executable's base name means another instance is
            ' running. Only the first process the system returns is checked for its start time.
            If Process.GetProcessesByName(System.IO.Path.GetFileNameWithoutExtension(Dateiname)).Length > 1 Then
                Dim prcStartTime As Date = Process.GetProcessesByName(System.IO.Path.GetFileNameWithoutExtension(Dateiname))(0).StartTime
                Dim durationSinceStart As Integer
                durationSinceStart = CInt(DateDiff(DateInterval.Second, prcStartTime, Now))

                ' An instance started less than five seconds ago is taken as a restart in
                ' progress, so the routine waits before going on.
                If durationSinceStart < 5 Then
                    ' FlexX läuft bereits!
                    mdl_AllgemeineFunktionen.Warte(5)
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Sub PruefeObSoftwareSchonZuLangeLaeuft(Optional Stunden As Integer = 120)

        '120 Volle Stunden seit dem Start der Uhr - also 5 volle Tage - neu aufsetzen - obwohl die Lizenzierung aktiviert wurde und ein Ablaufschutz existiert

        Dim Laenge As TimeSpan = TimeSpan.FromMilliseconds(My.Computer.Clock.TickCount)

        ' TickCount counts milliseconds since system start. With the default of 120 hours, uptime
        ' beyond five days triggers the restart.
        If Laenge.TotalHours > Stunden Then
            ErrorLog("PC läuft bereits länger als " & Stunden.ToString & " Stunden - Neustart erzwungen", False)

            MessageboxSelf("Ihr Windows PC läuft bereits länger als " & Stunden.ToString & " Stunden ohne Neustart. Der Computer muss aus Stabilitätsgründen neu gestartet werden!" & vbCrLf & vbCrLf & "Schließen Sie alle Anwendungen und speichern Ihre Daten ab und klicken anschließend auf 'OK' um den Computer neu zu starten!", "Computer-Neustart erforderlich!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Schedules a restart 20 seconds later, then End stops the application at once without
            ' further cleanup.
            System.Diagnostics.Process.Start("shutdown", "/r /t 20")
            End

        End If

    End Sub

    Public Sub LeereTempOrdner()

        Try
            ' Deletes only files; subfolders stay. The first file that cannot be deleted, or a
            ' missing Temp folder, stops the loop and shows the warning.
            For Each foundFile As String In System.IO.Directory.GetFiles(System.IO.Path.Combine(FlexX_Datenverzeichnis, "Temp"))
                System.IO.File.Delete(foundFile)
            Next

        Catch
            MessageboxSelf("Eine oder mehrere Dateien im Ordner " & System.IO.Path.Combine(FlexX_Datenverzeichnis, "Temp") & " konnten nicht entfernt werden. Bitte löschen Sie diese manuell!", "Dateifehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try


    End Sub

    Public Sub UeberPruefeArtikelgruppenAufKorrekteSteuersaetze()

    End Sub

    Public Sub SpeichereGastroShop()
        ' Without a GastroShop folder nothing is written, so the feature stays inactive on
        ' stations that lack it.
        If Not System.IO.Directory.Exists(System.IO.Path.Combine(FlexX_Datenverzeichnis, "GastroShop")) Then Return

        Dim objStreamWriter As New FileStream(Combine(FlexX_Datenverzeichnis, "GastroShop", "konfig.bfpdat"), FileMode.Create, FileAccess.Write)

        Serialize(objStreamWriter, GastroShopDaten)
        objStreamWriter.Dispose()
    End Sub

    Public Sub LadeGastroshop()
        ' Starts with two default entries (0..1). When no file exists, these defaults are saved,
        ' provided the folder exists.
        ReDim GastroShopDaten(1)
        If Not System.IO.File.Exists(System.IO.Path.Combine(FlexX_Datenverzeichnis, "GastroShop", "konfig.bfpdat")) Then
            SpeichereGastroShop()
            Return
        End If

        Dim objStreamReader As New FileStream(Combine(FlexX_Datenverzeichnis, "GastroShop", "konfig.bfpdat"), FileMode.Open, FileAccess.Read)
        GastroShopDaten = Deserialize(Of GastroShopStruct())(objStreamReader)
        objStreamReader.Dispose()
    End Sub

End Module
