Option Compare Text

Partial Public Module mdl_Hauptmodul

    'Version und Versionsablauf (Datum dieser Version, siehe frm_about.Label_Version)
    Public Const AblaufDatumString As String = "07.07.2021"
    ''' <summary>
    ''' Declared without an initializer, so it holds the default Date value until code assigns it;
    ''' nothing in this file converts AblaufDatumString into it.
    ''' </summary>
    Public AblaufDatum As Date

    'Startmodus
    Public Ferndisplaymode As Boolean
    ''' <summary>
    ''' Like every flag in this group, it starts False; the String fields here, such as
    ''' RemoteKennung, start as Nothing until assigned.
    ''' </summary>
    Public PDASync As Boolean
    Public InstanzIstKassenbuch As Boolean
    Public SMARTSync As Boolean
    Public RemoteKennung As String
    Public GlobalPfadNichtGefunden As Boolean
    Public nochkeinedemoartikel As Boolean
    Public NeueVersionVorhanden As Boolean
    Public SettingsNichtMehrSpeichern As Boolean
    Public SignaturErneutPruefen As Boolean
    Public SchonEinmal As Boolean
    Public OnlineAktiviert As Boolean
    Public NochmalStart As Boolean
    Public StarteGleichInOberflaechenDesign As Boolean
    Public KeineDemoDatenErstellen As Boolean
    Public ComputerInfostring As String
    Public IsRunningString As String
    Public GlobalHDDSN As String
    Public GlobalRegistUrl As String
    Public InstallierterProzessor As String

    'Hintergrundprozesse (DoWork in mdl_Hauptmodul.ArtikelDruckStrukturen.vb)
    Public WithEvents BGW_USB As New System.ComponentModel.BackgroundWorker
    Public WithEvents BGW_Touchbeep As New System.ComponentModel.BackgroundWorker
    Public WithEvents BGW_AdminLog As New System.ComponentModel.BackgroundWorker

    'Strukturen für ErstelleDatenbank
    Public AenderungsProtokoll As AenderungsProtokollStructure
    ''' <summary>
    ''' Each of these is a single module-level field, so every routine that fills or reads it works
    ''' on the same shared value.
    ''' </summary>
    Public Kassenbuchstruktur As KassenbuchDatenbankStructure
    Public UmsaetzeRechnungen As UmsaetzeRecStructure
    Public UmsaetzeRechnungsnummer As UmsaetzeRecNrStructure
    Public UmsaetzeTagesAbschluesse As UmsaetzeTag
    Public LagerzugangDB As LagerZugangsStructure
    Public ZeiterfassungTemp As ZeiterfassungStructure
    Public TempBedienerStruct As BedienerStructure
    Public TempTischStruct As TischStructure
    Public TempArtikelStruct As ArtikelStructure
    Public TempRezepturenStruct As RezepturenStructure

    'Steuern, Allergene
    Public Steuersatz(4) As Double
    Public SteuerFlag(7) As String
    Public Allergene(20) As String
    ''' <summary>
    ''' Arrays declared without a size stay Nothing until ReDim or an assignment gives them storage,
    ''' so indexing them earlier throws.
    ''' </summary>
    Public SteuersatzSammlung() As SteuerStruct
    Public ArtikelgruppenSammlung() As ArtGruStruct

    'Indizes der Rechnungstexte in RTFTexteFuerRechnungen
    Public Enum RTFTXTRechnung
        Kopftext = 0
    End Enum
    ''' <summary>
    ''' RTFTexteFuerRechnungen holds indexes 0 to 5; Kopftext and the members here name 0, 1, 4 and
    ''' 5, while indexes 2 and 3 have no enum name.
    ''' </summary>
    Public Enum eRTFTextfelder
        Fusstext = 1
        Infotext1 = 4
        Infotext2 = 5
    End Enum

    'Kunden, Druck, Dialoge
    Public KundenInfo As KundenStructure
    Public MaxKundenAnzahl As Integer
    Public DruckDaten As DruckStructure
    Public GlobalDialogResult As DialogResult
    Public GlobalInputResult As String
    Public DialogRueckgabe As Integer
    ''' <summary>
    ''' Created once at module initialization and shared by all code, so text appended to it stays
    ''' until some code clears it.
    ''' </summary>
    Public TastaturPuffer As New System.Text.StringBuilder
    Public StandardDrucker As String
    Public AktuellerBelegDruckerIndex As Integer
    Public Druckervorwahlstring As String
    Public FormularString As String
    Public TempPanel As Panel
    Public Seitennummer As Integer
    Public Rechnungskopie As Boolean
    Public NachdruckInfo As String
    Public IstInNachdruck As Boolean
    Public DataGridAusdruckNichtAnpassen As Boolean
    Public EmailFehlermeldung As String
    Public GlobalEmailEmpfaenger As String
    Public GlobalEmailBetreff As String
    Public GlobalEmailNachricht As String
    Public ExporteNichtAnzeigen As Boolean
    Public BelegsucheTitel As String
    Public GlobalerBerichtsabbruch As Boolean
    ''' <summary>
    ''' Unsized like the other result arrays below, so it is Nothing until filled.
    ''' </summary>
    Public Tagabliste() As TagAbListeStruct

    'Tagesabschluss und Auswertungen
    Public Backup_TagabNummer As Long
    Public Backup_StartTAZeit As DateTime
    Public Backup_EndTaZeit As DateTime
    Public Backup_Titel As String
    Public NachdruckTagabNr As Integer
    Public GlobalGesamtBerichtsSumme As Double
    Public GlobalOffeneTischSummen As Double
    Public GlobalOffenetischAnzahl As Integer
    Public TagabNeustart As Boolean
    Public SMSSchonEinmalGesendet As Boolean
    Public SendeSMSBericht As Boolean
    Public Umsatzauswertung() As UmsaetzeAbschluss
    Public Tagesabschluesse() As UmsaetzeTag
    Public ArtikelAuswertungen() As ArtikelAuswertungStruct

    'Bezahlen
    Public GlobalerZahlungsartIndex As Integer
    ''' <summary>
    ''' All amounts in this group are Double, a binary floating-point type, so decimal sums are not
    ''' exact; for example 0.1 + 0.2 is not exactly 0.3, and amounts may need rounding before they
    ''' are compared or shown.
    ''' </summary>
    Public SummeTransfer As Double
    Public BarTeilbetrag As Double
    Public GlobalSummeKundenkarte As Double
    Public GlobalGesamtbetrag As Double
    Public Gegeben As Double
    Public GegebenVon As Double
    Public Rueckgeld As Double
    Public Zuletzt_Gegeben As Double
    Public Zuletzt_Rueckgeld As Double
    Public Trinkgeld As Double
    Public Kartendaten As String
    Public NichtAbbrechbar As Boolean
    Public KeineUnbarEinblendung As Boolean
    Public KundenanzeigeZeile1 As String
    Public KundenanzeigeZeile2 As String
    Public KundenAnzeigeZeile1Old As String
    Public IstInKundenAnzeige As Boolean

    'EFSTA
    Public EFSTABuchungenVorhandenLand As Integer
    Public EFSTA_NichtGefunden As Boolean
    Public EFSTA_Rechnungsnummer As String
    Public EFSTA_STATE_version As String
    Public EFSTA_STATE_SC As String
    Public EFSTA_STATE_Recorder As String
    Public EFSTA_STATE_Online As String
    Public EFSTA_STATE_RN As String
    Public EFSTA_STATE_RNcloud As String
    Public EFSTA_STATE_Country As String
    Public LetzteEFSTA_DE_TransaktionsID As String

    'Artikel, Preise, Lager
    Public MaxArtikelAnzahlEver As Integer = 5000
    Public ArtikelSucheSQLGlobal As String
    Public ArtikelSortierungSQLGlobal As String
    Public GlobalSuchArtikel As String
    Public UebergabeArtikel As String
    Public SucheNurVonLieferant As String
    Public LagerStandWurdeManuellGeaendert As Boolean
    Public AuchLagerStandAktualisieren As Boolean
    Public Lagerzugang() As LagerZugangsStructure
    Public Rezepturen() As RezepturenStructure
    Public AlleRezepturartikel() As RezepturenStructure1
    Public MaxRezepturenEver As Integer = 100
    Public MaxRezepturenLoaded As Integer
    Public MaxRezepturArtikelLoaded As Integer
    Public VariablerPreisArtikelIndex As Integer
    Public VariablerPreisPreis As Double
    Public VariablerPreisNormalPreis As Double
    Public VariablerPreisSteuer As Double
    Public VariablerPreisBezeichnung As String
    Public VariablerPreisPrefix As String
    Public variablerPreisZusatztext As String
    Public Folgeartikelnichtbuchen As Boolean
    Public HandschriftlichBildName As String

    'Buchen, Touchtasten
    Public TouchTastenAktuellImBereich(3, MaxTastenProEbene + 1) As TouchtastenStruct
    Public TouchtastenCopyPasteSpeicher() As TouchtastenStruct
    Public Flexxtastenautomatisch_Artikelgruppen() As Artikelgr
    Public Tastennummer As Integer
    Public DemoTastenZaehler As Integer
    Public MaxVisibletouchButtons As Integer
    Public BuchungsMaskeIstGesperrt As Boolean
    Public InBuchungAbgemeldet As Boolean
    Public KeinAutomatischerWiedereinstieg As Boolean
    Public AutomatischerWiedereinstiegTischnummer As Integer
    Public TischTeilungsFlag As Integer
    Public Bildschirmteilung As Integer
    Public BildschirmteilungOben As Integer
    Public GlobalKundennummer As String
    Public GlobalKundenname As String
    Public NoMausModus As Boolean
    Public IstInBeenden As Boolean
    Public NichtAufSchluesselReagieren As Boolean
    Public AufNeuenSchluesselCodeWarten As Boolean
    Public RS232_Kellnerschloss As Boolean
    Public RS232_Baudrate As Integer
    Public RS232_Comport As String

    'Tische und Tischpläne
    Public MaxErlaubteTischButtons As Integer = 200
    Public MaxVisibleTischButtons As Integer
    Public ErsterAngezeigterTischAufListe As Integer
    Public LetzterAngezeigterTischAufListe As Integer
    Public AmEndeDerTischeAngekommen As Boolean
    Public TischAnsichtsFilter As Integer
    Public WarteAufTischKlick As Integer
    Public WelcherTischPlanIstAktiv As Integer
    Public AktiverPlanInBearbeitung As Integer
    Public TischIndexInBearbeitung As Integer
    Public ManuelleTischNummernEingabeIn_txt_Tischnummer As Boolean
    Public LadeTischListeNachBackoffice As Boolean
    Public QuellTischUmsetzen As Integer
    Public ZielTischUmsetzen As Integer
    Public GlobalQuelltisch As Integer
    Public GlobalZieltisch As Integer
    Public SitzPlatz As Integer
    Public TischplanElemente() As TischplanElementeStructure
    Public TischplanBilder() As Image
    ''' <summary>
    ''' Both arrays are sized with a literal 200, giving 201 slots (0 to 200); they do not grow if
    ''' MaxErlaubteTischButtons is changed later.
    ''' </summary>
    Public TablePanelArray(200) As Panel
    Public TableNumberLabelArray(200) As Label
    Public LabelAufTischGrafikIndex As Integer
    Public HintergrundBildImSpeicher As Image
    ''' <summary>
    ''' Each of these lines declares two fields, and the As Integer applies to both names.
    ''' </summary>
    Public BildschirmaufloesungX, BildschirmaufloesungY As Integer
    Public BildschirmXBorderSize, BildschirmYBorderSize As Integer
    Public BildflaecheX, BildflaecheY As Integer
    Public MergePortZeitPlus As Integer
    Public IstInschleife As Boolean

    'Fingerprint
    Public FingerPrintReaderSeriennummer As String
    Public FingerPrintWarteAufFinger As Integer
    Public FingerInfosFalsch As Boolean
    Public LetzterFingerZaehler As Integer
    ''' <summary>
    ''' Five Bitmap slots, 0 to 4, each Nothing until an image is stored.
    ''' </summary>
    Public LetzterFingerPrint(4) As Bitmap
    Public BedienerIndexInBearbeitung As Integer

    'PDA (mobile Geräte)
    Public Const PDA_Revisionsnummer As String = "006"
    Public PDAFlexXTasten() As PDATouchStructure
    Public PDAEbenen() As PDAEbenenStructure
    Public PDABediener As BedienerStructure
    Public GlobalMobileID As String
    Public MobileGeraetID As Integer
    Public KommtVonPDA As Boolean
    Public Mobilruf As String
    Public QuellUmlDrucker As String
    Public ZielUmlDrucker As String
    Public BytesZuletztgesendet As Integer

    'Systemtest
    Public SpeedTestDaten() As SpeedTestStruct

    'Smart Sync (HTML Seiten)
    Public Structure SmartBenutzerStructure
        ''' <summary>
        ''' Inside a Structure, Dim declares a Public field, so every member of these structures can
        ''' be read and written from outside.
        ''' </summary>
        Dim Name As String
        Dim Rechte As Integer
        Dim Anzeige As Integer
        Dim Aktiv As Boolean
        Dim VonIP As String
        Dim LetzterZugriff As Date
        Dim LetzterTisch As Integer
        Dim LetzteAktion As String
    End Structure

    Public Structure SmartArtikelStructure
        Dim FlexXArtikelNummer As String
        Dim Tastenbezeichnung As String
        Dim Farbe As String
    End Structure

    Public Structure SmartArtikelgruppenStructure
        Dim Name As String
        Dim Farbe As String
    End Structure

    Public Structure SmartTischStructure
        Dim Status As Integer
    End Structure

    Public Structure SmartRechnungStructure
        Dim Rechnungsnummer As Long
        Dim Tisch As Integer
        Dim RechnungsSumme As Double
        Dim Zahlart As String
        ''' <summary>
        ''' Datum is a String here, while RechnungsStackStructure below stores its Datum as a Date.
        ''' </summary>
        Dim Datum As String
    End Structure

    Public Structure RechnungsStackStructure
        ''' <summary>
        ''' Each entry carries invoice-level values (number, date, payment type, table) together
        ''' with one article's quantity, price and tax, plus fiscal QR and text fields.
        ''' </summary>
        Dim ID As String
        Dim User As Integer
        Dim Zahlart As String
        Dim Rechnungsnummer As Long
        Dim Datum As Date
        Dim Menge As Double
        Dim Artikelnummer As String
        Dim Artikelbezeichnung As String
        Dim Preis As Double
        Dim SteuerDesArtikels As Double
        Dim Tisch As Integer
        Dim Empfaenger As String
        Dim FiskalQRCode As String
        Dim FiskalText As String
        Dim IsChild As Boolean
    End Structure

    ''' <summary>
    ''' Fixed-size arrays: SmartBenutzer has 11 entries, SmartArtikel 601, SmartArtikelgruppen 7,
    ''' SmartTischliste 201 and SmartRechnungsNachdruck 100; every entry starts with default field
    ''' values.
    ''' </summary>
    Public SmartBenutzer(10) As SmartBenutzerStructure
    Public SmartArtikel(600) As SmartArtikelStructure
    Public SmartArtikelgruppen(6) As SmartArtikelgruppenStructure
    Public SmartTischliste(200) As SmartTischStructure
    Public SmartRechnungsNachdruck(99) As SmartRechnungStructure
    ''' <summary>
    ''' Unlike the arrays above it has no size, so it is Nothing until ReDim or an assignment.
    ''' </summary>
    Public RechnungsStackForHTML() As RechnungsStackStructure
    Public LAST_Port As Integer
    ''' <summary>
    ''' These three arrays share SmartBenutzer's upper bound of 10, so each has 11 entries, 0 to 10.
    ''' </summary>
    Public Global_Nutzeranfrage(10) As Boolean
    Public ID_GROUP(10) As Integer
    Public ID_RECHNUNGSDRUCKNUMMER(10) As Long
    ''' <summary>
    ''' Text between # signs, such as #COLOR# and #ARTNAME#, marks spots to be replaced with real
    ''' values before the cell is used.
    ''' </summary>
    Public Const HTML_Artikel_BUTTON As String = "<td bgcolor='#COLOR#'><a href='gebuchteartikel.html?ART=#ARTNR##ENDE' target='gebuchteartikel'>#ARTNAME#</a></td>"
    ''' <summary>
    ''' The three table-cell constants differ only in their three-digit hex background color, green,
    ''' gold or red, and each links to buchen.html with the table in the TABLE query parameter.
    ''' </summary>
    Public Const HTML_TableListTD_GREEN As String = "<td bgcolor='#0A0'><a href='buchen.html?TABLE=#TABLE#'>#TABLELABEL#</a></td>"
    Public Const HTML_TableListTD_GOLD As String = "<td bgcolor='#DA0'><a href='buchen.html?TABLE=#TABLE#'>#TABLELABEL#</a></td>"
    Public Const HTML_TableListTD_RED As String = "<td bgcolor='#C00'><a href='buchen.html?TABLE=#TABLE#'>#TABLELABEL#</a></td>"

End Module
