' Holds module-wide state for receipt texts, printer layouts, touch keys and table bookings, and
' loads and saves that state as files in FlexX_Datenverzeichnis. Receipt texts and the per-station
' printer layout get defaults the first time they are used and are read back from disk after that.
' LadeTischInhalt reads a table file into HilfsTischArtikelListe, clears zero-quantity rows,
' merges identical plain bookings, copies the result into TischArtikelListe and may apply a
' quantity discount; SpeichereTischInhalt writes TischArtikelListe back to the same file.
' IstGeradeHappyHour returns the price level of the first happy hour that matches the current
' weekday and time. Option Compare Text makes the string comparisons in this module
' case-insensitive, including article-number matches.
Option Compare Text

Imports System.IO


Partial Public Module mdl_Hauptmodul

    ''' <summary>
    ''' Set by IstGeradeHappyHour to the index of the matching HappyHour entry, not to the price
    ''' level it returns.
    ''' </summary>
    Public GlobalPreisEbene As Integer

    ''' <summary>
    ''' Six slots, 0 to 5, each mirrored one-to-one by a file FTXT0.dat to FTXT5.dat in the data
    ''' folder.
    ''' </summary>
    Public RTFTexteFuerRechnungen(5) As String

    'Datensammler:
    Public Speisenfolgen(10) As String
    ''' <summary>
    ''' When True, LadeTischInhalt applies quantity discounts to loaded bookings.
    ''' </summary>
    Public MengenstaffelAktiv As Boolean

    'Ferndisplay-Programm:
    Public Ferndisplay As FerndisplayStructure

    'Drucker - Hardware:
    Public DruckerHardware() As DruckerHardwareStructure

    'Preisebenen:

    'Happy Hour:

    'Artikelliste:
    Public MaxArtikelAnzahlLoaded As Integer
    ''' <summary>
    ''' Searched from index 1 up to MaxArtikelAnzahlLoaded, so index 0 can serve as a "not found"
    ''' result.
    ''' </summary>
    Public Artikelliste() As ArtikelStructure

    'Tischartikel:
    Public MaxArtikelAufTischEver As Integer = 1000

    ''' <summary>
    ''' Filled only for rows 0 to the last booked row, and each copied row gets its index as
    ''' InterneID; SpeichereTischInhalt serializes this whole array.
    ''' </summary>
    Public TischArtikelListe() As TischArtikelStructure       'liest Buchungen eines Tisches aus
    ''' <summary>
    ''' Receives the raw deserialized table file and is cleaned and merged in place before it is
    ''' copied into TischArtikelListe.
    ''' </summary>
    Public HilfsTischArtikelListe() As TischArtikelStructure  'Hilfsliste für interne Verarbeitung der akt. Buchung
    ''' <summary>
    ''' Indexed directly by table number; its Summe is written to the change log when an expected
    ''' table file is missing.
    ''' </summary>
    Public Tischliste(2000) As TischStructure



    ''' <summary>
    ''' Only the presence of FTXT0.dat decides whether defaults are created. In both cases the loop
    ''' then reads all six files, so the in-memory texts always come from disk.
    ''' </summary>
    Public Sub LadeRTFTexteFuerRechnungen()
        Dim RTFCheckdatei As String = Path.Combine(FlexX_Datenverzeichnis, ("FTXT0.dat"))
        If Not File.Exists(RTFCheckdatei) Then
            RTFTexteFuerRechnungen(0) = vbCrLf & "Beispiel Kassensysteme GmbH" & vbCrLf & "Musterstraße 1" & vbCrLf & "1234 Musterstadt"
            RTFTexteFuerRechnungen(1) = "Ust.-ID-Nr.: ATU00000000" & vbCrLf & "Vielen Dank für Ihren Besuch!"
            RTFTexteFuerRechnungen(2) = "ZIMMER Nr.: " & vbCrLf & "Unterschrift Gast:" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "Bitte kontrollieren Sie die Zimmernummer und Konsumation vor Ihrer Unterschrift!" & vbCrLf & vbCrLf
            RTFTexteFuerRechnungen(3) = "Angaben zum Nachweis der Höhe und der betrieblichen Veranlassung von Bewirtungs " &
                       "Aufwendungen (Par.4 Abs.5 Ziff.2 EStG)" & vbCrLf & vbCrLf & "Tag und Ort der Bewirtung:" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "Bewirtete Person(en):" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "Anlaß der Bewirtung:" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            RTFTexteFuerRechnungen(4) = "Grund der Einladung:" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "Genehmigt durch:" &
vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            RTFTexteFuerRechnungen(5) = "Mit diesem Gutschein erhalten Sie vom 15. - 18. April auf alle alkoholfreien Getränke -15 % "

            ' Writing the defaults first lets the read loop below find all six files on a first
            ' start.
            SchreibeRTFTexteFuerRechnungen()
        End If

        For i As Integer = 0 To 5
            RTFTexteFuerRechnungen(i) = My.Computer.FileSystem.ReadAllText(Path.Combine(FlexX_Datenverzeichnis, ("FTXT" & i.ToString & ".dat")))
        Next

    End Sub

    ''' <summary>
    ''' WriteAllText with append False overwrites each file, so the files hold exactly the current
    ''' array contents.
    ''' </summary>
    Public Sub SchreibeRTFTexteFuerRechnungen()
        For i As Integer = 0 To 5
            My.Computer.FileSystem.WriteAllText(Path.Combine(FlexX_Datenverzeichnis, ("FTXT" & i.ToString & ".dat")), RTFTexteFuerRechnungen(i), False)
        Next
    End Sub

    ''' <summary>
    ''' One layout file per station, named from My.Settings.Stationskennung; FileMode.Create
    ''' truncates any earlier file.
    ''' </summary>
    Public Sub SpeichereBonLayout()
        Dim fs As FileStream = New FileStream(Path.Combine(FlexX_Datenverzeichnis, My.Settings.Stationskennung & "_bonlayout.bfpdat"), FileMode.Create, FileAccess.Write)
        Serialize(fs, DruckerHardware)
        fs.Dispose()
    End Sub

    Public Sub LadeBonLayout()
        ' Allocates 257 default entries. This array is used only when no file exists; otherwise
        ' the deserialized array replaces it and takes its own length.
        ReDim DruckerHardware(0 To 256)
        If Not File.Exists(Path.Combine(FlexX_Datenverzeichnis, My.Settings.Stationskennung & "_bonlayout.bfpdat")) Then
            ' Creates one entry per installed Windows printer, in the order Windows lists them,
            ' with the printer name as both name and port. Entries past the installed count keep
            ' default values.
            For i As Integer = 0 To Printing.PrinterSettings.InstalledPrinters.Count - 1
                DruckerHardware(i).Druckername = Printing.PrinterSettings.InstalledPrinters(i)
                DruckerHardware(i).Anschluss = Printing.PrinterSettings.InstalledPrinters(i)
                DruckerHardware(i).aktiv = True
                DruckerHardware(i).Artikelgross = False
                DruckerHardware(i).Artikelpreise = True
                DruckerHardware(i).Bedienername = True
                DruckerHardware(i).Bondatum = True
                DruckerHardware(i).Bonnummer = False
                DruckerHardware(i).EinzelbonsProArtikelnummer = False
                DruckerHardware(i).Gastname = True
                DruckerHardware(i).GastnameGross = True
                DruckerHardware(i).Gesamtsumme = True
                DruckerHardware(i).Kassenkennung = False
                DruckerHardware(i).KlemmleisteOben = 0
                DruckerHardware(i).KlemmleisteUnten = 0
                DruckerHardware(i).Kopien = 1
                DruckerHardware(i).XOffsetRechnungen = 0
                DruckerHardware(i).XOffsetBerichte = 0
                DruckerHardware(i).TischErstbuchungsdatum = False
                DruckerHardware(i).Tischnummer = True
                DruckerHardware(i).TischnummerGross = True
                DruckerHardware(i).SchriftartGross = New Font("Verdana", 14, FontStyle.Bold)
                DruckerHardware(i).SchriftartKlein = New Font("Verdana", 12, FontStyle.Regular)
                DruckerHardware(i).Artikelzusatztexte = True
                DruckerHardware(i).ArtikelAnzahl = True
                DruckerHardware(i).Speisenfolgen = True
                DruckerHardware(i).Skalierung = 100
            Next i
            ' Saves the generated defaults right away, so the next start takes the deserialize
            ' branch.
            SpeichereBonLayout()
        Else
            Dim fs As FileStream = New FileStream(Path.Combine(FlexX_Datenverzeichnis, My.Settings.Stationskennung & "_bonlayout.bfpdat"), FileMode.Open, FileAccess.Read)
            DruckerHardware = Deserialize(Of DruckerHardwareStructure())(fs)
            fs.Dispose()
            For i As Integer = 0 To DruckerHardware.Count - 1
                ' Keeps the scale factor between 50 and 200 percent. For example, 30, or the 0 of
                ' an unused default entry, becomes 100, while 150 is kept.
                If DruckerHardware(i).Skalierung < 50 Or DruckerHardware(i).Skalierung > 200 Then DruckerHardware(i).Skalierung = 100
            Next

        End If

    End Sub


    ''' <summary>
    ''' Rebuilds the touchscreen level whose number comes from My.Settings.Ebene28 as a fixed
    ''' function page. It renames and saves the level record first, resets keys 1 to 100, places
    ''' headers and function keys, and then saves the keys under that level number.
    ''' </summary>
    Public Sub SchreibeFunktionenAufEbene28()

        Dim Ebenenname As String = "FlexX PRO Funktionen"
        Dim Nummer As Integer = My.Settings.Ebene28

        ' The levels must be loaded before one entry is changed, otherwise
        ' SpeichereTouchscreenEbenen would write back whatever is currently in memory.
        LadeTouchscreenEbenen()

        Touchebenen(Nummer).Name = Ebenenname
        Touchebenen(Nummer).MaxTastenAnzahl = 200
        SpeichereTouchscreenEbenen()

        ' Resets keys 1 to 100 to invisible, empty function keys, so only keys assigned below are
        ' shown.
        For i As Integer = 1 To 100

            Touchtasten(i).Beschriftung = ""
            Touchtasten(i).FunktionsArt = 2
            Touchtasten(i).FunktionsUnterArt = ""
            Touchtasten(i).Zielbereich = 0
            Touchtasten(i).Zielebene = (-1)
            Touchtasten(i).Artikelnummer = ""
            Touchtasten(i).WertEnabled = True
            If i < 12 Then
                ' Keys 1 to 11 get a light blue-violet colour and the rest light grey. Keys
                ' assigned later override this with their own colour.
                Touchtasten(i).Farbe = System.Drawing.ColorTranslator.FromOle(RGB(192, 192, 255))
            Else
                Touchtasten(i).Farbe = Color.LightGray
            End If
            Touchtasten(i).Font = New Font("Verdana", 10, FontStyle.Regular)
            Touchtasten(i).Icon = Nothing
            Touchtasten(i).Menge = 0
            Touchtasten(i).Visible = False
            Touchtasten(i).ZeigeNurWennManager = False
            Touchtasten(i).ZeigeNurWennSonderberechtigung2 = False

        Next i

        ' Header keys use the sub-type "Textfeld" with a larger bold font and sit at 1, 25 and 37.
        ' Each group's buttons start at 7, 31 and 43 and are numbered consecutively with j.
        Dim j As Integer = 1

        'Standard Funktionen:
        Touchtasten(j).Beschriftung = "Standard Funktionen" : Touchtasten(j).FunktionsUnterArt = "Textfeld" : Touchtasten(j).Visible = True : Touchtasten(j).Font = New Font("Verdana", 14, FontStyle.Bold)

        j = 7
        Touchtasten(j).Beschriftung = "Abbrechen" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Abbrechen" : Touchtasten(j).Farbe = Color.OrangeRed : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Fertig" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Fertig" : Touchtasten(j).Farbe = Color.LightGray : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Tischwechsel" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Tischwechsel" : Touchtasten(j).Farbe = Color.LightGray : Touchtasten(j).Visible = True
        j += 1
        ' This key uses the same sub-type as the Tischwechsel key, so any code that dispatches on
        ' FunktionsUnterArt treats both keys alike.
        Touchtasten(j).Beschriftung = "Bon parken" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Tischwechsel" : Touchtasten(j).Farbe = Color.LightGray : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Tisch splitten" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Tisch Splitten" : Touchtasten(j).Farbe = Color.Yellow : Touchtasten(j).Visible = True
        j += 1
        ' The only key here that has both the manager-only and the special-permission-2 flags set.
        Touchtasten(j).Beschriftung = "Kassenlade öffnen" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Kassenlade öffnen" : Touchtasten(j).Farbe = Color.DarkGray : Touchtasten(j).ZeigeNurWennManager = True : Touchtasten(j).ZeigeNurWennSonderberechtigung2 = True : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Sitzplatz wählen" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Sitzplatz" : Touchtasten(j).Farbe = Color.DarkGray : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Bildschirmtastatur" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Bildschirmtastatur" : Touchtasten(j).Farbe = Color.DarkGray : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Betriebsübersicht" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Betriebsübersicht" : Touchtasten(j).Farbe = Color.DarkGray : Touchtasten(j).Visible = True

        j += 1
        Touchtasten(j).Beschriftung = "Tisch übergeben" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Tisch übergeben" : Touchtasten(j).Farbe = Color.DarkGray : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Ausfolgenummern Reset" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Ausfolgenummern Reset" : Touchtasten(j).Farbe = Color.Goldenrod : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Ferndisplay Abruf" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Ferndisplay Abruf" : Touchtasten(j).Farbe = Color.Goldenrod : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Zimmerinfo" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Zimmerinfo" : Touchtasten(j).Farbe = Color.Goldenrod : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Artikelsuche" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Artikelsuche" : Touchtasten(j).Farbe = Color.Gold : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Artikelinfo" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Artikelinfo" : Touchtasten(j).Farbe = Color.Gold : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Allergiker Artikelsuche" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Allergiker Artikelsuche" : Touchtasten(j).Farbe = Color.Gold : Touchtasten(j).Visible = True

        'Kundenfunktionen
        j = 25
        Touchtasten(j).Beschriftung = "Kundenfunktionen" : Touchtasten(j).FunktionsUnterArt = "Textfeld" : Touchtasten(j).Visible = True : Touchtasten(j).Font = New Font("Verdana", 14, FontStyle.Bold)

        j = 31
        Touchtasten(j).Beschriftung = "Kundeninfo einfügen" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Kundeninfo einfügen" : Touchtasten(j).Farbe = Color.Goldenrod : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Kundeninfo entfernen" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Kundeninfo entfernen" : Touchtasten(j).Farbe = Color.Goldenrod : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Kundenkarten aufladen" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Kundenkarten aufladen" : Touchtasten(j).Farbe = Color.Wheat : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Kundenkarten auszahlen" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Kundenkarten auszahlen" : Touchtasten(j).Farbe = Color.Wheat : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Punkte einlösen" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Punkte einlösen" : Touchtasten(j).Farbe = Color.Goldenrod : Touchtasten(j).Visible = True
        j += 1
        Touchtasten(j).Beschriftung = "Stammgast eingeben" : Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).FunktionsUnterArt = "Stammgast eingeben" : Touchtasten(j).Farbe = Color.Goldenrod : Touchtasten(j).Visible = True


        'Preisebenen
        j = 37
        Touchtasten(j).Beschriftung = "Preisebenen wählen" : Touchtasten(j).FunktionsUnterArt = "Textfeld" : Touchtasten(j).Visible = True : Touchtasten(j).Font = New Font("Verdana", 14, FontStyle.Bold)

        j = 43
        Touchtasten(j).FunktionsArt = 2 : Touchtasten(j).Beschriftung = "Normalpreis" : Touchtasten(j).FunktionsUnterArt = "Normalpreis" : Touchtasten(j).Farbe = Color.Gold : Touchtasten(j).Visible = True

        j = 44

        ' Index 0 is skipped because key 43 already covers the normal price. j only advances for
        ' levels that have a name, so the price-level keys follow each other without gaps.
        For i As Integer = 1 To MaxPreisebenenAnzahl - 1

            If Not Preisebenen(i).Bezeichnung = "" Then
                Touchtasten(j).Beschriftung = Preisebenen(i).Bezeichnung
                Touchtasten(j).FunktionsArt = 2
                ' The sub-type encodes the level number padded to three digits plus a space. For
                ' example, number 3 named "Terrasse" gives "P003 Terrasse".
                Touchtasten(j).FunktionsUnterArt = "P" & Format((Preisebenen(i).Nummer), "000 ") & Preisebenen(i).Bezeichnung
                Touchtasten(j).Farbe = Color.Gold
                Touchtasten(j).Visible = True
                j += 1
            End If


        Next

        SpeichereTouchscreenTasten(Nummer)

    End Sub

    ''' <summary>
    ''' Reloads the happy-hour table on every call and returns the Preisebene of the first active
    ''' entry whose weekday flag and time window match now, or 0 if none matches. Only indices 1 to
    ''' MaxHappyHourAnzahl - 1 are checked.
    ''' </summary>
    Public Function IstGeradeHappyHour() As Integer

        LadeHappyHour()

        Dim HHGefunden As Boolean

        For i As Integer = 1 To MaxHappyHourAnzahl - 1

            If HappyHour(i).aktiv = True Then

                HHGefunden = False

                ' DayOfWeek counts Sunday as 0 and Saturday as 6, so the cases map Monday to 1
                ' through Sunday to 0.
                Select Case Now.DayOfWeek

                    Case 1
                        'Montag
                        HHGefunden = HappyHour(i).Montag

                    Case 2
                        'Dienstag
                        HHGefunden = HappyHour(i).Dienstag

                    Case 3
                        'Mittwoch
                        HHGefunden = HappyHour(i).Mittwoch

                    Case 4
                        'Donnerstag
                        HHGefunden = HappyHour(i).Donnerstag

                    Case 5
                        'Freitag
                        HHGefunden = HappyHour(i).Freitag

                    Case 6
                        'Samstag
                        HHGefunden = HappyHour(i).Samstag

                    Case 0
                        'Sonntag
                        HHGefunden = HappyHour(i).Sonntag

                End Select


                ' Both times are formatted onto the same fixed calendar day, so only hours and
                ' minutes are compared, inclusive at both ends. A window such as 22:00 to 02:00
                ' therefore never matches, because the start is later than the end.
                If Date.Parse(Now.ToString("01.01.2021 HH:mm")) >= (Date.Parse(HappyHour(i).Startzeit.ToString("01.01.2021 HH:mm"))) And Date.Parse(Now.ToString("01.01.2021 HH:mm")) <= (Date.Parse(HappyHour(i).Endzeit.ToString("01.01.2021 HH:mm"))) And HHGefunden = True Then
                    GlobalPreisEbene = i
                    Return (HappyHour(i).Preisebene)
                End If

            End If

        Next

        Return (0)

    End Function


    ''' <summary>
    ''' Both lists are recreated with MaxArtikelAufTischEver + 1 rows before any check, so a call
    ''' for table 0 or for a missing file still leaves them empty.
    ''' </summary>
    Public Sub LadeTischInhalt(TiNu As Integer, Optional SollteBelegtSein As Boolean = False)

        ReDim TischArtikelListe(0 To MaxArtikelAufTischEver)
        ReDim HilfsTischArtikelListe(0 To MaxArtikelAufTischEver)

        Dim imPfad As String = Path.Combine(FlexX_Datenverzeichnis, "Tische", TiNu.ToString & ".bfpdat")

        If TiNu = 0 Then Exit Sub

        ' A missing file means an empty table. It is only logged when the caller passes
        ' SollteBelegtSein, and the log entry records the sum stored in Tischliste.
        If Not IO.File.Exists(imPfad) Then
            If SollteBelegtSein Then
                SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, TiNu, "## Tischdatei nicht gefunden ## (gespeicherte Summe: " & Tischliste(TiNu).Summe.ToString & ")", "", 0)
            Else

            End If
            Exit Sub
        Else
            'Lade Bestellungen beim Tisch:
            Dim Versuchszähler As Integer = 0
' Retry loop: the first failure retries without a message. Each later failure shows a message with
' the attempt count, and Warte(1) runs before every retry. On the fourth failed open the program
' shows a final message and End terminates the process.
START_TryToOpenTablefile:
            Try


                Using dateiIn As IO.FileStream = New FileStream(imPfad, FileMode.Open, FileAccess.Read)

                HilfsTischArtikelListe = Deserialize(Of TischArtikelStructure())(dateiIn)
                End Using


            Catch ex As Exception
                If Versuchszähler > 0 Then MessageboxSelf("Die Tischdatei " & imPfad & " ist von einem anderen Prozess in Verwendung!" & vbCrLf & vbCrLf & ex.Message, "Ereignis 223 - Versuch " & Versuchszähler.ToString, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Warte(1)
                If Versuchszähler > 2 Then
                    MessageboxSelf("Die Tischdatei " & imPfad & " kann trotz wiederholtem Versuch nicht geöffnet werden. Womöglich ist diese beschädigt." & vbCrLf & vbCrLf & "Sollte der Zugriff nach einem Computer-Neustart nicht möglich sein, dann löschen Sie die angegebene Datei!" & vbCrLf & vbCrLf & ex.Message, "Ereignis 223.1", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    End
                Else
                    Versuchszähler += 1
                    GoTo START_TryToOpenTablefile
                End If


            End Try

        End If

        'Array komprimieren, indem leere Buchungszeilen rausgehauen werden.
        Dim MaxBuchungszeile As Integer = 0

        ' Rows with a quantity are marked as already booked by copying Menge into
        ' MengeSchonGebucht. Zero rows are cleared in place; rows are not shifted, so
        ' MaxBuchungszeile is simply the highest index with a nonzero quantity.
        For i As Integer = 0 To 1000
            If Not HilfsTischArtikelListe(i).Menge = 0 Then
                HilfsTischArtikelListe(i).MengeSchonGebucht = HilfsTischArtikelListe(i).Menge
                MaxBuchungszeile = i
            Else
                LoescheTischBuchungsZeile(i)
            End If
            ' A row with InterneSubID -1 that is flagged as a normal info article loses its
            ' modifier flag here, which lets the merge step below consider it.
            If HilfsTischArtikelListe(i).Modifyer And HilfsTischArtikelListe(i).InterneSubID = -1 And HilfsTischArtikelListe(i).IstNormalInfoartikel Then HilfsTischArtikelListe(i).Modifyer = False

        Next
        ' Merges later rows into the first identical one when article number, sub-table, price,
        ' name, tax and extra text all match, neither row is a modifier and both have InterneSubID
        ' -1. For example, 2 and 3 of the same drink become 5 at the earlier row, and the later
        ' row is cleared.
        For i As Integer = 0 To MaxBuchungszeile
            If Not HilfsTischArtikelListe(i).Artikelnummer = "" Then
                For j As Integer = i + 1 To MaxBuchungszeile

                    If (HilfsTischArtikelListe(i).Artikelnummer = HilfsTischArtikelListe(j).Artikelnummer) And (HilfsTischArtikelListe(i).Untertisch = HilfsTischArtikelListe(j).Untertisch) And (HilfsTischArtikelListe(i).Preis = HilfsTischArtikelListe(j).Preis) And (HilfsTischArtikelListe(i).Bezeichnung = HilfsTischArtikelListe(j).Bezeichnung) And (HilfsTischArtikelListe(i).Steuer = HilfsTischArtikelListe(j).Steuer) And (HilfsTischArtikelListe(i).Zusatztext = HilfsTischArtikelListe(j).Zusatztext) Then
                        If (Not HilfsTischArtikelListe(i).Modifyer And Not HilfsTischArtikelListe(j).Modifyer) And HilfsTischArtikelListe(j).InterneSubID = -1 And HilfsTischArtikelListe(i).InterneSubID = -1 Then
                            HilfsTischArtikelListe(i).Menge += HilfsTischArtikelListe(j).Menge
                            HilfsTischArtikelListe(i).MengeSchonGebucht = HilfsTischArtikelListe(i).Menge
                            LoescheTischBuchungsZeile(j)
                        End If
                    End If

                Next j
            End If

        Next i

        Dim MaxIndexTemp As Integer = 1
        Dim KeyRoleOverChain As Integer = 0

        ' If row 1 holds an article whose InterneSubID is still 0, that row is normalised to
        ' InterneSubID -1 and flagged as a normal info article.
        If Not HilfsTischArtikelListe(1).Artikelnummer = "" And HilfsTischArtikelListe(1).InterneSubID = 0 Then
            HilfsTischArtikelListe(1).InterneSubID = -1
            HilfsTischArtikelListe(1).IstNormalInfoartikel = True
        Else

        End If


        ' Only rows up to MaxBuchungszeile are copied; later rows of TischArtikelListe stay at the
        ' defaults from the ReDim.
        For i As Integer = 0 To MaxBuchungszeile
            TischArtikelListe(i) = HilfsTischArtikelListe(i)
            TischArtikelListe(i).InterneID = i
        Next

        'Hier checken, ob der Artikel Mengenstaffel hat:

        If MengenstaffelAktiv Then

            Dim MengenstaffelArtikelIndex As Integer = 0
            Dim NeuerPreis As Double = 0
            For TischZeile As Integer = 0 To MaxBuchungszeile
                ' Only rows still at their normal price are discounted. After a save, a discounted
                ' row's Preis differs from Normalpreis, so reloading the table does not apply the
                ' discount a second time.
                If TischArtikelListe(TischZeile).Preis = TischArtikelListe(TischZeile).Normalpreis Then

                    MengenstaffelArtikelIndex = GibtEsMengenRabatt(TischArtikelListe(TischZeile).Artikelnummer)

                    If Not MengenstaffelArtikelIndex = 0 Then

                        If TischArtikelListe(TischZeile).Menge >= (Artikelliste(MengenstaffelArtikelIndex).MengenStaffel) Then
                            ' Reduces the price by MengenProzent once Menge reaches MengenStaffel.
                            ' For example, a price of 4.00 with 10 percent gives 4.00 / 100 * 90 =
                            ' 3.60. Any existing Zusatztext is replaced by a note showing the old
                            ' price and the rule.
                            NeuerPreis = (TischArtikelListe(TischZeile).Preis / 100) * (100 - (Artikelliste(MengenstaffelArtikelIndex).MengenProzent))

                            TischArtikelListe(TischZeile).Zusatztext = "statt um " & My.Settings.Waehrungskuerzel & " " & FormatNumber(TischArtikelListe(TischZeile).Preis, 2) & " ab " & (Artikelliste(MengenstaffelArtikelIndex).MengenStaffel).ToString & " Stück minus " & FormatNumber(Artikelliste(MengenstaffelArtikelIndex).MengenProzent, 2) & "%"
                            TischArtikelListe(TischZeile).Preis = NeuerPreis

                        End If

                    End If
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the first article with this number that has both a nonzero percentage
    ''' and a nonzero threshold, or 0 if there is none. Index 0 is never searched, so 0 always means
    ''' "no discount".
    ''' </summary>
    Public Function GibtEsMengenRabatt(ArtNu As String) As Integer

        For i As Integer = 1 To MaxArtikelAnzahlLoaded

            If Artikelliste(i).Artikelnummer = ArtNu And Not Artikelliste(i).MengenProzent = 0 And Not Artikelliste(i).MengenStaffel = 0 Then
                Return i
            End If

        Next

        Return (0)

    End Function

    ''' <summary>
    ''' Clears one row of HilfsTischArtikelListe only, not TischArtikelListe. A cleared row has
    ''' Menge 0, which later steps read as empty.
    ''' </summary>
    Public Sub LoescheTischBuchungsZeile(kk As Integer)

        HilfsTischArtikelListe(kk).Artikelnummer = ""
        HilfsTischArtikelListe(kk).InterneSubID = 0
        HilfsTischArtikelListe(kk).Menge = 0
        HilfsTischArtikelListe(kk).MengeSchonGebucht = 0
        HilfsTischArtikelListe(kk).Modifyer = False
        HilfsTischArtikelListe(kk).NormalBezeichnung = ""
        HilfsTischArtikelListe(kk).Normalpreis = 0
        HilfsTischArtikelListe(kk).Einkaufspreis = 0
        HilfsTischArtikelListe(kk).Normalsteuer = 0
        HilfsTischArtikelListe(kk).Preis = 0
        HilfsTischArtikelListe(kk).Speisenfolge = ""
        HilfsTischArtikelListe(kk).Steuer = 0
        HilfsTischArtikelListe(kk).Untertisch = 0
        HilfsTischArtikelListe(kk).Zusatztext = ""
        HilfsTischArtikelListe(kk).Bezeichnung = ""
        HilfsTischArtikelListe(kk).BenutzerID = ""
        HilfsTischArtikelListe(kk).AngezeigtTemp = False

    End Sub


    Public Sub SpeichereTischInhalt(TiNu As Integer)

        ' Table 0 is never written, matching LadeTischInhalt, which never reads it.
        If TiNu = 0 Then Exit Sub

        ' If the data folder cannot be reached, the user is warned, nichtbeendet is reset and End
        ' terminates the program, so the booking is not saved.
        If Not IO.Directory.Exists(FlexX_Datenverzeichnis) Then
            MessageboxSelf("Der TorleViaFlexX Datenordner '" & FlexX_Datenverzeichnis & "' ist nicht mehr vorhanden oder nicht erreichbar. Kontrollieren Sie Ihre Netzwerkverbindung und den Datenordner!" & vbCrLf & "Diese Buchung wird nicht gespeichert!", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            My.Settings.nichtbeendet = False
            End
        End If
        Dim imPfad As String = Path.Combine(FlexX_Datenverzeichnis, "Tische", TiNu.ToString & ".bfpdat")

        ' FileMode.Create overwrites the table file with the full TischArtikelListe, cleared rows
        ' included, which is the format LadeTischInhalt deserializes.
        Dim dateiOut As FileStream = New FileStream(imPfad, FileMode.Create, FileAccess.Write)
        Serialize(dateiOut, TischArtikelListe)
        dateiOut.Dispose()

    End Sub


End Module
