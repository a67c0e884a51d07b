' Declares shared data shapes as value-type structures in the partial module mdl_Hauptmodul, plus
' a thin Win32 interop wrapper and a small holder for device identifiers. The structures carry no
' logic of their own; other code fills, copies and, for those marked Serializable, serializes
' them, so a field's meaning rests entirely on the code that reads and writes it. Because they are
' structures, every assignment copies all fields, while reference-typed fields such as images and
' fonts still point to one shared object. The Imports line supplies DllImportAttribute for the
' Win32Api class.
Imports System.Runtime.InteropServices

Partial Public Module mdl_Hauptmodul

    ''' <summary>
    ''' Not marked Serializable, unlike most structures here, so runtime serializers that require
    ''' the attribute reject it with a SerializationException. Fields declared with Dim inside a
    ''' Structure are Public, and a default instance has Nothing strings, zero numbers and
    ''' Date.MinValue dates.
    ''' </summary>
    Public Structure SeriennumStruct
        Dim Seriennummer As String
        Dim Prefix5Stellig As Integer
        Dim DongleSeriennummer As Integer
        Dim Pruefsumme As Integer
        Dim Erstaktivierung As Date
        Dim AnzahlBenutzterTage As Integer
        Dim AnzahlVerbleibenderTage As Integer
        Dim DongleSeriennummerAusHardware As Integer
        Dim GenerelleLizenzdauerInTagen As Integer
        Dim ZusatzinfoUeberLizenz As String
    End Structure


    ''' <summary>
    ''' Pure data with no members; a default instance has all four strings Nothing and GroßeZahl at
    ''' 0.
    ''' </summary>
    <Serializable>
    Public Structure SpeedTestStruct
        Dim LangerText As String
        Dim LangerText1 As String
        Dim LangerText2 As String
        Dim LangerText3 As String
        Dim GroßeZahl As Double
    End Structure

    ''' <summary>
    ''' All amounts are Double, so sums of decimal prices are not exact, for example 0.1 plus 0.2
    ''' gives 0.30000000000000004; nothing in the structure keeps Netto, Brutto and Steuerhoehe
    ''' consistent with each other or with SteuersatzProzent.
    ''' </summary>
    Public Structure SteuerStruct
        Dim Bezeichnung As String
        Dim SteuersatzProzent As Double
        Dim Netto As Double
        Dim Brutto As Double
        Dim Steuerhoehe As Double
        Dim Einkaufspreis As Double
        Dim Erloes As Double
        Dim Steuerflag As String
    End Structure

    ''' <summary>
    ''' Members without explicit values are numbered from 0 in declaration order, so quadratisch is
    ''' 0, text is 10 and Stuhl_unten is 16; inserting or reordering a member shifts the numbers of
    ''' every later one and changes the meaning of any value already stored as an integer.
    ''' </summary>
    Public Enum TableShapeTypes
        quadratisch
        rechteckig_hoch
        rechteckig_quer
        pfeil_links
        pfeil_rechts
        pfeil_oben
        pfeil_unten
        pflanzen
        strukturen
        eigene
        text
        pflanzen1
        pflanzen2
        Stuhl_links
        Stuhl_rechts
        Stuhl_oben
        Stuhl_unten
    End Enum

    <Serializable>
    Public Structure TagAbListeStruct
        Dim Tagabnummer As Integer
        Dim von As DateTime
        Dim bis As DateTime
        Dim summe As Double
    End Structure

    ''' <summary>
    ''' Preis beside Normalpreis and Steuer beside Normalsteuer are separate fields, so writing one
    ''' leaves the other untouched unless code sets both.
    ''' </summary>
    <Serializable>
    Public Structure TischArtikelStructure
        Dim Artikelnummer As String
        Dim InterneID As Integer
        Dim InterneSubID As Integer
        Dim Bezeichnung As String
        Dim Zusatztext As String
        Dim Artikelgruppe As String
        Dim NormalBezeichnung As String
        Dim Preis As Double
        Dim Normalpreis As Double
        Dim Einkaufspreis As Double
        Dim Steuer As Double
        Dim Normalsteuer As Double
        Dim Menge As Double
        Dim MengeSchonGebucht As Double
        Dim Speisenfolge As String
        Dim Untertisch As Integer
        Dim BenutzerID As String
        Dim Modifyer As Boolean
        Dim IstNormalInfoartikel As Boolean
        Dim Gutschein As Boolean
        Dim AngezeigtTemp As Boolean
        Dim Drucker1 As String
        Dim Drucker2 As String
        Dim HandschriftlichBildName As String
    End Structure


    <Serializable>
    Public Structure TischStructure
        Dim Buchungs_ID As String
        Dim NameBildschirm As String
        Dim Buttonindex As Integer
        Dim Summe As Double
        Dim BedienerIndex As Integer
        Dim BedienerName As String
        Dim LetzteAenderung As Date
        Dim Erstellungsdatum As Date
        Dim Gesperrt As Boolean
        Dim GesperrtDurch As String
        Dim belegt As Boolean
        Dim aktiv As Boolean
        Dim IstStammgast As Boolean
        Dim Kundennummer As String
        Dim Kundenname As String
        Dim MultiTisch As Boolean
        Dim Ausgabenummer As Integer
        Dim StammgastKundennummer As String
    End Structure

    ''' <summary>
    ''' Copying an element copies Color and TextColor by value, but BackgroundImage is a reference,
    ''' so all copies share one Image and disposing it through one copy invalidates it for the
    ''' others.
    ''' </summary>
    <Serializable>
    Public Structure TischplanElementeStructure
        Dim Tischnummer As Integer
        Dim Tischname As String
        ''' <summary>
        ''' An unset Color field is Color.Empty, not black, so code that draws with it must handle
        ''' that case.
        ''' </summary>
        Dim Color As System.Drawing.Color
        Dim TextColor As System.Drawing.Color
        Dim links As Integer
        Dim oben As Integer
        Dim breite As Integer
        Dim hoehe As Integer
        Dim Aktiv As Boolean
        Dim BackgroundImage As System.Drawing.Image
        Dim BackgroundImageBeschreibung As String
    End Structure

    <Serializable>
    Public Structure TischplanStructure
        Dim Beschriftung As String
        Dim BildDateiName As String
        Dim buttonColor As System.Drawing.Color
    End Structure

    <Serializable>
    Public Structure TouchEbenenStruct
        Dim Name As String
        Dim Standardbereich As Integer
        Dim MaxTastenAnzahl As Integer
        Dim Farbe As System.Drawing.Color
    End Structure

    ''' <summary>
    ''' Font and Icon are references shared by every copy of a key, in the same way as the image in
    ''' TischplanElementeStructure.
    ''' </summary>
    <Serializable>
    Public Structure TouchtastenStruct
        Dim Farbe As System.Drawing.Color
        Dim Beschriftung As String
        Dim WertEnabled As Boolean
        Dim Visible As Boolean
        Dim Font As System.Drawing.Font
        Dim Zielebene As Integer
        Dim Zielbereich As Integer
        Dim Artikelnummer As String
        Dim Menge As Double
        Dim Icon As System.Drawing.Image
        Dim FunktionsArt As Integer
        Dim FunktionsUnterArt As String
        Dim ZeigeNurWennSonderberechtigung2 As Boolean
        Dim ZeigeNurWennManager As Boolean
    End Structure

    <Serializable()>
    Public Structure UmsaetzeAbschluss
        Dim Artikelnummer As String
        Dim Artikelbezeichnung As String
        Dim Menge As Double
        Dim Verkaufspreis As Double
        Dim Einkaufspreis As Double
        Dim Normalpreis As Double
        Dim Steuer As Double
        Dim Artikelgruppe As String
        Dim Bedienernummer As Integer
        Dim Rechnungsnummer As Int64
    End Structure

    <Serializable()>
    Public Structure UmsaetzeRecNrStructure
        Dim Rechnungsnummer As Int64
        Dim AnzahlPersonen As Int64
        Dim LetzteStationImZugriff As String
        Dim TagabNr As Integer
        Dim MonatabNr As Integer
    End Structure

    <Serializable()>
    Public Structure UmsaetzeRecStructure
        Dim Datum As Date
        Dim Rechnungsnummer As Int64
        Dim Buchungsnummer As String
        Dim Tisch As Integer
        Dim BedienerNummer As Integer
        Dim BedienerName As String
        Dim Zahlart As String
        Dim SummeBar As Double
        Dim SummeUnbar As Double
        Dim Einkaufspreis As Double
        Dim Normalpreis As Double
        Dim NormalpreisNetto As Double
        Dim Gegeben As Double
        Dim Rueckgeld As Double
        Dim SummeA As Double
        Dim SummeB As Double
        Dim SummeC As Double
        Dim SummeD As Double
        Dim Pruefsumme As String

        Dim Kassenstation As String
        Dim Gast As String
        Dim Info_memo As String
        Dim TagabNr As Integer
    End Structure

    <Serializable()>
    Public Structure UmsaetzeStructure
        Dim Datum As Date
        Dim Rechnungsnummer As Int64
        Dim Buchungsnummer As String
        Dim Tisch As Integer
        Dim BedienerNummer As Integer
        Dim PLU As String
        Dim Menge As Double
        Dim Bezeichnung As String
        Dim Einkaufspreis As Double
        Dim Normalpreis As Double
        Dim Verkaufspreis As Double
        Dim Steuer As Double
        Dim Artikelgruppe As String
        Dim TagabNr As Integer
    End Structure

    <Serializable()>
    Public Structure UmsaetzeTag
        Dim DatumDurchfuehrung As Date
        Dim StartDatum As DateTime
        Dim EndDatum As DateTime
        Dim TagesEndeLautSystem As String
        ''' <summary>
        ''' TagabNr is Int64 here but Integer in UmsaetzeRecStructure, UmsaetzeStructure and
        ''' UmsaetzeRecNrStructure; with VB's default overflow checks, copying a value above
        ''' 2,147,483,647 into those fields throws OverflowException.
        ''' </summary>
        Dim TagabNr As Int64
        Dim MonatAbNr As Int64
        Dim BedienerNummer As Integer
        Dim BedienerName As String
        Dim Summe As Double
        Dim Summebar As Double
        Dim SummeUnbar As Double
        Dim AnzahlRechnungen As Integer
        ''' <summary>
        ''' Every Boolean option defaults to False in a new instance, so only the flags that code
        ''' sets explicitly are True.
        ''' </summary>
        Dim Storni As Boolean
        Dim Artikelgruppen As Boolean
        Dim Bedienersummen As Boolean
        Dim Artikeldetails As Boolean
        Dim Stationskennung As Boolean
        Dim Zusatztitel As Boolean
        Dim Zusatztiteltext As String
        Dim Warenkorb As Boolean
        Dim Tischstatistik As Boolean
        Dim Stundenauswertung As Boolean
        Dim Option1 As Boolean
        Dim Option2 As Boolean
        Dim Option3 As Boolean
        Dim Option4 As Boolean
        Dim Option5 As Boolean
    End Structure

    ''' <summary>
    ''' Port, Baudrate and StopBits are strings, so code must parse them before using them as
    ''' numbers, and a default instance leaves them Nothing.
    ''' </summary>
    <Serializable>
    Public Structure ZVTStruct
        Dim TerminalAnschluss As String
        Dim Anbieter As String
        Dim EasyZVTLizenz As String
        Dim Kassennummer As Integer
        Dim IP As String
        Dim Port As String
        Dim COMPort As String
        Dim Baudrate As String
        Dim StopBits As String
        Dim Funktion As Integer
        Dim Dialog As Integer
        Dim Test As Integer
        Dim Kassedruck As Integer
        Dim Autorisierungsergebnis As String
        Dim Drucktext As String
        Dim Drucktext2 As String
        Dim Ergebnislang As String
        Dim ErgebnisText As String
        Dim Zahlart As String
        Dim KartentypLang As String
        Dim Kontonummer As String
        Dim BLZ As String
        Dim BetragZurueck As Double
        Dim Ergebnis As Integer
        Dim Zusatztext As String
    End Structure

    <Serializable>
    Public Structure ZahlungsartenStructure
        Dim Nummer As Integer
        Dim Bezeichnung As String
        Dim Drucker As String
        Dim Formular As String
        Dim Exemplare As Integer
        Dim BeschriftungAmBon As String
        Dim Prefix As String
        Dim Suffix As String
        Dim Berechtigung As Integer
        Dim Unbar As Boolean
        Dim AufZimmer As Boolean
        Dim Prozentabzug As Double
        Dim VariableProzente As Boolean
        Dim AusserHaus As Boolean
        Dim AusserHausKeinePreisAenderung As Boolean
        Dim GegebenRueckgeld As Boolean
        Dim Kassenlade As Boolean
        Dim Zahlungsterminal As String
        Dim Infoprint As Boolean
        Dim NichtLoeschbar As Boolean
        Dim OffenePosten As Boolean
        Dim ZeigeInSplittFunktion As Boolean
        Dim IstLieferschein As Boolean
    End Structure

    ''' <summary>
    ''' A default instance has both DateTime fields at DateTime.MinValue and Angemeldet at 0, so an
    ''' unset logout time looks the same as a stored minimum value.
    ''' </summary>
    <Serializable>
    Public Structure ZeiterfassungStructure
        Dim DatumAngemeldet As DateTime
        Dim DatumAbgemeldet As DateTime
        Dim Angemeldet As Integer
        Dim BedienerName As String
        Dim BedienerNummer As Integer
        Dim ManuellGeaendert As Boolean
        Dim ManuellGeaendertam As Date
        Dim ManuellGeaendertvon As String
        Dim Aenderungsgrund As String

        Dim Flag1 As Integer
        Dim Flag2 As Integer
        Dim Flag3 As Integer
    End Structure

    <Serializable>
    Public Structure ZimmerStructure
        Dim Buchungsnummer As String
        Dim Zimmernummer As String
        Dim Gastname As String
    End Structure
End Module

''' <summary>
''' Exposes three user32 functions through P/Invoke; the empty Sub bodies never run, since DllImport
''' routes each call to the native export. SetForegroundWindow and ShowWindow are declared as Subs,
''' so their BOOL results are discarded and a failed call raises no error; ShowWindow takes the
''' standard SW_ command values, for example 0 to hide the window.
''' </summary>
Public Class Win32Api

    ''' <summary>
    ''' Declare Auto binds to the Unicode FindWindowW on current Windows; either argument may be
    ''' Nothing to match any class or title, and IntPtr.Zero comes back when no window matches, so
    ''' callers should check for it before passing the handle on.
    ''' </summary>
    Declare Auto Function FindWindow Lib "user32.dll" (
        ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr

    ' Methode um ein Fenster in den Vordergrund zu holen.

    <DllImport("user32.dll", EntryPoint:="SetForegroundWindow")>
    Public Shared Sub SetForegroundWindow(ByVal hWnd As IntPtr)
    End Sub

    ' Methode um ein Fenster zu umzurahmen, also zu vergrößern oder
    ' zu verkleinern und auch zu verstecken

    <DllImport("user32.dll", EntryPoint:="ShowWindow")>
    Public Shared Sub ShowWindow(ByVal hwnd As IntPtr, ByVal nCmdShow As Integer)
    End Sub

End Class

Public Class USBDeviceInfo
    ''' <summary>
    ''' The parameters share names with the properties apart from case, and VB is case-insensitive,
    ''' so inside the constructor the bare names refer to the parameters and only Me. reaches the
    ''' properties; dropping Me. would assign each parameter to itself and leave the properties
    ''' Nothing.
    ''' </summary>
    Public Sub New(ByVal deviceID As String, ByVal description As String, ByVal Name As String)
        ' If(x, "") replaces Nothing with an empty string, so New USBDeviceInfo(Nothing, "Hub",
        ' Nothing) yields DeviceID "" and Name ""; the public setters below can still store
        ' Nothing later.
        Me.DeviceID = If(deviceID, "")
        Me.Description = If(description, "")
        Me.Name = If(Name, "")
    End Sub

    Public Property DeviceID As String
    Public Property Description As String
    Public Property Name As String

End Class
