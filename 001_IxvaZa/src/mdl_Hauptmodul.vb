Imports System.IO
Imports System.Net
Imports System.Net.Sockets

'Globale Strukturen, Listen und Werte des Handgeräts; die Listen füllt mdl_AllgemeineFunktionen aus den Antworten der Kasse
Module mdl_Hauptmodul

    ''' <summary>
    ''' LadeSettings fills these fields with built-in defaults and then overrides them from the
    ''' settings file, and SpeichereSettings writes all nine back as key=value lines. GeraeteID is
    ''' also sent with each connection-test ping, as in "#DEVICE01|CMD_CONNTESTPING|#" with the
    ''' default ID.
    ''' </summary>
    Public Structure ProgrammSettingsStructure
        Public Serveradresse As String
        Public Portnummer As Integer
        Public GeraeteID As String
        Public VerbindeAutomatisch As Boolean
        Public ZweimalVersuchen As Boolean
        Public AlternativeNavigation As Boolean
        Public TCPAlt As Boolean
        Public TCPTimeout As Integer
        Public ArtDerTischAnsicht As Integer
    End Structure

    ''' <summary>
    ''' Holds the parsed reply to the last request. After a successful unlock, frm_manager reads
    ''' VALUE as the number of unlocked tables and joins it into its status text as it stands, so
    ''' VALUE stays a string.
    ''' </summary>
    Public Structure EmpfangsdatenStructure
        Public Fehlermeldung As String
        Public IstOk As Boolean
        Public DEVICEID As String
        Public PAYMENT_METHODE As String
        Public VALUE As String
        Public CMD As String
        Public USER As Integer
        Public USERNAME As String
        Public DESTTABLE As Integer
        Public TABLE As Integer
        Public DATA As String
    End Structure

    ''' <summary>
    ''' Besides the boolean rights, RevierzwangVonTisch and RevierzwangBisTisch store a range of
    ''' table numbers for each operator.
    ''' </summary>
    Public Structure BedienerStructure
        Public Name As String
        Public Benutzer_ID As Integer
        Public gesperrt As Boolean
        Public ManagerRecht As Boolean
        Public StornoRecht As Boolean
        Public PreisAenderungsRecht As Boolean
        Public AlleTischnummernRecht As Boolean
        Public Revierzwang As Boolean
        Public RevierzwangVonTisch As Integer
        Public RevierzwangBisTisch As Integer
        Public Sonderberechtigung1 As Boolean
        Public Sonderberechtigung2 As Boolean
        Public Sonderberechtigung3 As Boolean
        Public SofortstornoVerbieten As Boolean
    End Structure

    Public Structure TischStructure
        Public Bediener As Integer
        Public Summe As Double
        Public Name As String
        Public belegt As Boolean
        Public sichtbar As Boolean
    End Structure

    ''' <summary>
    ''' One booking on the opened table; entries live in TischArtikelListe and are counted by
    ''' MaxArtikelAufTischLoaded.
    ''' </summary>
    Public Structure TischArtikelStructure
        Public Artikelnummer As String
        Public Bezeichnung As String
        Public NormalBezeichnung As String
        Public Zusatztext As String
        Public Preis As Double
        Public Normalpreis As Double
        Public Einkaufspreis As Double
        Public Menge As Double
        Public MengeSchonGebucht As Double
        Public Artikelgruppe As String
        Public InterneID As Integer
        Public InterneSubID As Integer
        Public Speisenfolge As String
        Public Steuer As Double
        Public Normalsteuer As Double
        Public Untertisch As Integer
        Public Drucker1 As String
        Public Drucker2 As String
        Public IstNormalInfoartikel As Boolean
        Public Modifyer As Boolean
        Public HandschriftlichBildName As String
        Public BenutzerID As String
        Public AngezeigtTemp As Boolean
        Public ListIndex As Integer
    End Structure

    ''' <summary>
    ''' Preis1 to Preis6 and Steuer1 to Steuer6 form six matching price and tax slots for each
    ''' article.
    ''' </summary>
    Public Structure ArtikelStructure
        Public Artikelnummer As String
        Public Artikelbezeichnung As String
        Public Artikelgruppe As String
        Public Speisenfolge As String
        Public Zusatztext As String
        Public Preis1 As Double
        Public Preis2 As Double
        Public Preis3 As Double
        Public Preis4 As Double
        Public Preis5 As Double
        Public Preis6 As Double
        Public Steuer1 As Double
        Public Steuer2 As Double
        Public Steuer3 As Double
        Public Steuer4 As Double
        Public Steuer5 As Double
        Public Steuer6 As Double
        Public VariablerVerkaufspreis As Boolean
        Public Gutschein As Boolean
        Public Modifikator As Boolean
        Public AllergeneInfo As String
        Public Folgeartikel As String
        Public FolgeartikelOpt As String
        Public NurFolgeArtikel As Boolean
        Public Bondrucker1 As String
        Public Bondrucker2 As String
        Public LagerstandAufTaste As Boolean
        Public EAN As String
    End Structure

    Public Structure PDATouchStructure
        Public Tastenbeschriftung As String
        Public Artikelnummer As String
        Public Funktionsart As Integer
        Public Funktionsunterart As String
        Public nurManager As Boolean
        Public DoppeltGrosseTasten As Boolean
        Public Zielebene As Integer
        Public Menge As Double
        Public Farbe As Color
    End Structure

    Public Structure PDAEbenenStructure
        Public EbeneName As String
        Public LinkTaste As Integer
    End Structure

    Public Structure FerndisplayStructure
        Public Buchungsnummer As String
        Public PLU As String
        Public Bezeichnung As String
        Public FerndisplayKennung As String
        Public Abruf As Boolean
        Public ReserveID As Long
    End Structure

    Public Structure PreisebenenStructure
        Public Nummer As Integer
        Public Bezeichnung As String
        Public Berechnung As Integer
        Public Prozentabzug As Double
        Public Prefix As String
        Public Suffix As String
        Public Berechtigung As Integer
        Public Gueltigkeit As Integer
        Public Artikelgruppe As String
    End Structure

    Public Structure TischplanElementeStructure
        Public links As Integer
        Public oben As Integer
        Public breite As Integer
        Public hoehe As Integer
        Public Tischnummer As Integer
        Public Color As Color
        Public TextColor As Color
        Public BackgroundImageBeschreibung As String
        Public Aktiv As Boolean
    End Structure

    Public Structure ZimmerStructure
        Public Buchungsnummer As String
        Public Gastname As String
        Public Zimmernummer As String
    End Structure

    Public Structure ZahlungsartenStructure
        Public Nummer As Integer
        Public Bezeichnung As String
        Public Prefix As String
        Public aufZimmer As Boolean
        Public variableProzente As Boolean
        Public Zahlungsterminal As String
    End Structure

    'Akkustand des Geräts (Windows CE)
    Public Structure SYSTEM_POWER_STATUS_EX
        ''' <summary>
        ''' GetSystemPowerStatusEx fills this structure through a ByRef parameter, so the order,
        ''' types and count of the fields, including the Reserved bytes, must match the native
        ''' layout. Reordering or removing a field would shift every value after it.
        ''' </summary>
        Public ACLineStatus As Byte
        Public BatteryFlag As Byte
        Public BatteryLifePercent As Byte
        Public Reserved1 As Byte
        Public BatteryLifeTime As UInteger
        Public BatteryFullLifeTime As UInteger
        Public Reserved2 As Byte
        Public BackupBatteryFlag As Byte
        Public BackupBatteryLifePercent As Byte
        Public Reserved3 As Byte
        Public BackupBatteryLifeTime As UInteger
        Public BackupBatteryFullLifeTime As UInteger
    End Structure
    ''' <summary>
    ''' The native function comes from coredll.dll, so this declaration only resolves on Windows CE.
    ''' </summary>
    Public Declare Function GetSystemPowerStatusEx Lib "coredll.dll" (ByRef pStatus As SYSTEM_POWER_STATUS_EX, ByVal fUpdate As Boolean) As Integer

    'Geräteeinstellungen, Kommunikation
    Public ProgrammSettings As ProgrammSettingsStructure
    Public Empfangsdaten As EmpfangsdatenStructure
    ''' <summary>
    ''' Both failure paths in frm_manager display this text: a failed table unlock and a ping that
    ''' returns COMFEHLER.
    ''' </summary>
    Public GlobalCommError As String = ""
    Public DeviceHardwareID As String = ""
    Public LokaleIP As String = ""
    Public LetzteCommunikationStartMS As Integer
    Public LetzteCommunikationEndMS As Integer
    Public LetzteCommunikationDauerMS As Integer
    ''' <summary>
    ''' Starts at 100 until a real battery reading replaces it.
    ''' </summary>
    Public BatterieStand As Integer = 100

    'Einstellungen von der Kasse (LOADSETTINGS)
    Public Demomodus As Boolean
    Public NichtZugelassen As Boolean
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds five names at indices 0 to 4; the same rule
    ''' applies to every array below.
    ''' </summary>
    Public Tischplanname(4) As String
    Public SplittTouchEbene As Integer
    Public ZeigeFertig As Boolean
    Public ArtikelKumuliertSenden As Boolean
    Public TastenOpfern As Boolean
    Public MehrTastenOpfern As Boolean

    'Bediener
    Public PDABediener As BedienerStructure

    'Tische
    Public Tischnummer As Integer
    ''' <summary>
    ''' Has 2001 slots at indices 0 to 2000; MaxTischAnzahlLoaded records how many are filled.
    ''' </summary>
    Public Tischliste(2000) As TischStructure
    Public MaxTischAnzahlLoaded As Integer
    Public TischplanElemente(200) As TischplanElementeStructure
    Public BefindetSichInTischOeffnen As Boolean
    Public TischAnsichtLight As Boolean
    Public TischAnsichtUltraLight As Boolean
    Public TischSplittWiedereinstieg As Integer
    Public KommtVonSplittFunktion As String = ""
    Public WarImUmsetzen As Boolean

    'Buchungen des geöffneten Tisches
    Public MaxArtikelAufTischEver As Integer = 1000
    Public TischArtikelListe(1000) As TischArtikelStructure
    Public MaxArtikelAufTischLoaded As Integer
    Public MaxArtikelEintraege As Integer
    Public GlobalGesamtSumme As Double
    Public GlobalUnterTischGesamtSumme As Double
    Public HappyHourPreisEbene As Integer

    'Artikel, Touchtasten, Ebenen
    Public Artikelliste(1) As ArtikelStructure
    Public MaxArtikelAnzahlLoaded As Integer
    ''' <summary>
    ''' The upper bound 3601 gives 3602 key entries.
    ''' </summary>
    Public PDAFlexXTasten(3601) As PDATouchStructure
    Public PDAEbenen(201) As PDAEbenenStructure
    Public MenueEbenen(4) As Integer
    Public NavigationsSeiten(500) As Integer
    Public NavigationsTiefe As Integer
    Public DemoTastenZaehler As Integer
    Public GewaehlteModifikation As String = ""
    Public FolgeArtikelNummernInListe(1000) As String
    Public FolgeArtikelBezeichnungenInListe(1000) As String
    ''' <summary>
    ''' Indices 0 and 1 are empty, so a course number maps straight to its name; for example, index
    ''' 7 gives "Hauptgericht" and index 10 gives "Käse".
    ''' </summary>
    Public Speisenfolgen() As String = {"", "", "kalte Vorspeise", "Suppe", "warme Vorspeise", "Zwischengericht", "Sorbet", "Hauptgericht", "Eis", "Dessert", "Käse"}
    ''' <summary>
    ''' Index 15 means "keine" (none), and indices 16 to 20 are empty placeholders, so lookups up to
    ''' 20 stay inside the array.
    ''' </summary>
    Public Allergene() As String = {"", "glutenhaltiges Getreide", "Krebstiere", "Ei", "Fisch", "Erdnuss", "Soja", "Milch oder Laktose", "Schalenfrüchte", "Sellerie", "Senf", "Sesam", "Schwefeldiosxid und Sulfite", "Lupinen", "Weichtiere", "keine", "", "", "", "", ""}

    'Preisebenen, Zahlungsarten, Zimmer, Ferndisplay
    Public Const MaxPreisebenenAnzahl As Integer = 100
    Public Const MaxZahlungsartenAnzahl As Integer = 200
    Public Preisebenen(MaxPreisebenenAnzahl) As PreisebenenStructure
    Public Zahlungsarten(MaxZahlungsartenAnzahl) As ZahlungsartenStructure
    Public Zimmer(1000) As ZimmerStructure
    Public ZimmerNummerEingabe As String = ""
    Public Ferndisplay(1000) As FerndisplayStructure

    'Nummerneingabe (frm_Nummerneingabe)
    Public NummernEingabe_Titel As String = ""
    Public NummernEingabe_OKButton As String = ""
    Public NummernEingabe_AbbruchButton As String = ""
    Public NummernEingabe_RueckgabeString As String = ""

    'Bildschirm: Formulare sind für 240 x 400 entworfen und werden auf die Gerätegröße skaliert
    Public FensterBreite As Integer = 240
    Public FensterHoehe As Integer = 400
    Public Global_Width As Integer
    Public Global_Height As Integer
    Public FensterTag(100) As String
    Public ButtonSkalierung As Integer

    'Die Geräteeinstellungen liegen in einer Datei neben dem Programm
    Private Function SettingsDatei() As String
        ' The file sits in the assembly's own directory, so each installation keeps its own
        ' settings next to the program.
        Return Path.Combine(Path.GetDirectoryName(GetType(mdl_Hauptmodul).Assembly.Location), "IxvaZa.einstellungen")
    End Function

    ''' <summary>
    ''' The defaults are set before the file is read, so a missing file or a missing key leaves the
    ''' default in place. Keys that are not listed below are ignored.
    ''' </summary>
    Public Sub LadeSettings()
        With ProgrammSettings
            .Serveradresse = "bonitserver"
            .Portnummer = 5555
            .GeraeteID = "DEVICE01"
            .VerbindeAutomatisch = False
            .ZweimalVersuchen = True
            .AlternativeNavigation = False
            .TCPAlt = False
            .TCPTimeout = 3
            .ArtDerTischAnsicht = 1
            If File.Exists(SettingsDatei()) Then
                For Each Zeile As String In File.ReadAllLines(SettingsDatei())
                    ' Splitting on every "=" keeps only the text between the first and second "="
                    ' as the value. For example, "GeraeteID=A=B" stores "A".
                    Dim Teile() As String = Zeile.Split("="c)
                    ' Lines without any "=", including empty lines, are skipped.
                    If Teile.Length < 2 Then Continue For
                    Select Case Teile(0)
                        Case "Serveradresse" : .Serveradresse = Teile(1)
                        ' A value that CInt or CBool cannot convert raises an exception out of
                        ' LadeSettings; lines read before it have already been applied, and the
                        ' hardware ID and network steps below do not run.
                        Case "Portnummer" : .Portnummer = CInt(Teile(1))
                        Case "GeraeteID" : .GeraeteID = Teile(1)
                        Case "VerbindeAutomatisch" : .VerbindeAutomatisch = CBool(Teile(1))
                        Case "ZweimalVersuchen" : .ZweimalVersuchen = CBool(Teile(1))
                        Case "AlternativeNavigation" : .AlternativeNavigation = CBool(Teile(1))
                        Case "TCPAlt" : .TCPAlt = CBool(Teile(1))
                        Case "TCPTimeout" : .TCPTimeout = CInt(Teile(1))
                        Case "ArtDerTischAnsicht" : .ArtDerTischAnsicht = CInt(Teile(1))
                    End Select
                Next
            End If
        End With
        ' These two steps run after every load. The True/False result of BestehtNetzwerkVerbindung
        ' is discarded here; the call is kept because it sets LokaleIP.
        DeviceHardwareID = ErmittleHardwareID()
        BestehtNetzwerkVerbindung()
    End Sub

    ''' <summary>
    ''' Writes the same nine keys that LadeSettings reads and replaces the whole file. Booleans are
    ''' written as "True" or "False", which CBool reads back unchanged.
    ''' </summary>
    Public Sub SpeichereSettings()
        With ProgrammSettings
            File.WriteAllLines(SettingsDatei(), New String() {"Serveradresse=" & .Serveradresse, "Portnummer=" & .Portnummer.ToString, _
                "GeraeteID=" & .GeraeteID, "VerbindeAutomatisch=" & .VerbindeAutomatisch.ToString, "ZweimalVersuchen=" & .ZweimalVersuchen.ToString, _
                "AlternativeNavigation=" & .AlternativeNavigation.ToString, "TCPAlt=" & .TCPAlt.ToString, "TCPTimeout=" & .TCPTimeout.ToString, _
                "ArtDerTischAnsicht=" & .ArtDerTischAnsicht.ToString})
        End With
    End Sub

    'Die Hardware-ID (eine Zahl, die an der Kasse für das Gerät eingetragen wird) sind die letzten 4 Bytes der Adresse der
    'ersten Netzwerkkarte: höchstens 4294967295, so passt sie in die 10 Stellen des Feldes an der Kasse (frm_PDA)
    Private Function ErmittleHardwareID() As String
        ' Interfaces are checked in the order the system returns them. The first one with a 6-byte
        ' address and a non-zero result decides the ID.
        For Each Karte As NetworkInformation.NetworkInterface In NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            Dim Adresse() As Byte = Karte.GetPhysicalAddress().GetAddressBytes()
            If Adresse.Length = 6 Then
                Dim ID As Long = 0
                For i As Integer = 2 To 5
                    ' Long is needed because four bytes can exceed Integer.MaxValue. For example,
                    ' bytes 2 to 5 of 10, 0, 0, 1 give 10*16777216 + 1 = 167772161.
                    ID = ID * 256 + Adresse(i)
                Next
                ' An all-zero tail is skipped, so the search moves on to the next interface
                ' instead of returning "0" too early.
                If ID <> 0 Then Return ID.ToString
            End If
        Next
        ' Returned when no interface yields a usable address.
        Return "0"
    End Function

    'Liefert True, wenn das Gerät eine IPv4-Adresse hat, und merkt sie sich als LokaleIP
    Public Function BestehtNetzwerkVerbindung() As Boolean
        ' Name lookup errors are swallowed here, so any exception ends with LokaleIP set to empty
        ' and a result of False.
        Try
            For Each Adresse As IPAddress In Dns.GetHostAddresses(Dns.GetHostName())
                ' Only IPv4 addresses count, and the first one found is kept. IPv6 addresses are
                ' passed over.
                If Adresse.AddressFamily = AddressFamily.InterNetwork Then
                    LokaleIP = Adresse.ToString
                    Return True
                End If
            Next
        Catch
        End Try
        LokaleIP = ""
        Return False
    End Function

    'Liefert das Bild in der gewünschten Größe
    Public Function GetRessourceInThisSize(ByVal Bild As Image, ByVal Breite As Integer, ByVal Hoehe As Integer) As Image
        ' Each call returns a new bitmap stretched to Breite by Hoehe and leaves the source image
        ' unchanged; the caller owns the new image.
        Return New Bitmap(Bild, Breite, Hoehe)
    End Function

End Module
