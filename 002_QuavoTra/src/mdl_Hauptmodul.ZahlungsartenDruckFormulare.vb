' Keeps the register's shared configuration tables for payment types, price levels, happy hours
' and print forms, and builds demo data for the touch buttons and touch levels. Each Lade routine
' re-dimensions its array and then does one of two things. If its .bfpdat file is missing, it
' fills hard-coded defaults and writes them out through the matching Speichere routine. Otherwise
' it replaces the array with the deserialized file contents. LadeDruckFormulare has to run before
' LadeZahlungsarten on a first start, because the payment defaults read DruckFormular names.
' Option Compare Text makes string comparisons such as the "Infobeleg" check case-insensitive.
Option Compare Text

Imports System.IO


Partial Public Module mdl_Hauptmodul
    Public Prozentabzug As Double
    Public Tischwechsel As Boolean

    ' Handelskassenmodus 
    Public Handelskassenmodus As Integer

    ' Touch Tasten 

    ' Tischnummern
    Public Tischnummer As Integer
    Public Zimmer() As ZimmerStructure

    ' Drucker (Belege)
    Public MaxDruckFormularAnzahl As Integer = 29
    Public DruckFormular() As DruckFormularStructure

    ' Zahlungsarten 
    Public MaxZahlungsartenAnzahl As Integer = 200
    Public Zahlungsarten() As ZahlungsartenStructure

    ' Preise 
    Public MaxPreisebenenAnzahl As Integer = 100
    Public Preisebenen() As PreisebenenStructure

    ' Happy Hour 
    Public MaxHappyHourAnzahl As Integer = 100
    Public HappyHour() As HappyHourStructure


    ''' <summary>
    ''' Resets the shared Touchtasten array and fills it with neutral buttons. Every button is
    ''' white, visible, enabled, unlabelled, uses Verdana 10 and has -1 as its target level and
    ''' area. Only level 1 then gets concrete buttons. Any other value of ebene leaves the neutral
    ''' grid. The ReDim throws away whatever buttons were loaded before. Writing slot 9 needs
    ''' MaxTastenProEbene + 1 to be at least 9, or an IndexOutOfRangeException follows.
    ''' </summary>
    Public Sub ErstelleDemoTouchTasten(ByVal ebene As Integer)
        ReDim Touchtasten(MaxTastenProEbene + 1)

        ' Default-Daten füllen 
        For t% = 1 To MaxTastenProEbene
            Touchtasten(t).Farbe = Color.White
            Touchtasten(t).Visible = True
            Touchtasten(t).WertEnabled = True
            Touchtasten(t).Zielebene = -1
            Touchtasten(t).Zielbereich = -1
            Touchtasten(t).Beschriftung = ""
            Touchtasten(t).Font = New Font("Verdana", 10, FontStyle.Regular)
            Touchtasten(t).Icon = Nothing
        Next

        ' Buttons 1, 2, 3, 4, 5, 7 and 9 are set in both register modes. Buttons 6 and 8 are set
        ' only outside mode 3.
        If ebene = 1 Then
            ' Die Ebene aufbauen

            ' Taste 1
            Touchtasten(1).Artikelnummer = ""
            Touchtasten(1).FunktionsArt = 1
            Touchtasten(1).FunktionsUnterArt = ""
            Touchtasten(1).Beschriftung = "Alle Funktionen"
            Touchtasten(1).Farbe = Color.White
            Touchtasten(1).Menge = 0
            Touchtasten(1).WertEnabled = True
            Touchtasten(1).Visible = True
            Touchtasten(1).Zielbereich = 0
            ' Target level is one less than the stored setting. For example, Ebene28 = 5 sends
            ' this button to level 4.
            Touchtasten(1).Zielebene = My.Settings.Ebene28 - 1

            ' Taste 2 
            If My.Settings.Handelskassenmodus = 3 Then
                Touchtasten(2).Artikelnummer = ""
                Touchtasten(2).FunktionsArt = 2
                Touchtasten(2).FunktionsUnterArt = "Fertig"
                Touchtasten(2).Beschriftung = "Hauptmenü"
                Touchtasten(2).Farbe = Color.BlanchedAlmond
                Touchtasten(2).Menge = 0
                Touchtasten(2).WertEnabled = True
                Touchtasten(2).Visible = True
                Touchtasten(2).Zielbereich = 0
                Touchtasten(2).Zielebene = -1

                Touchtasten(3).Artikelnummer = ""
                Touchtasten(3).FunktionsArt = 2
                Touchtasten(3).FunktionsUnterArt = "Tischwechsel"
                Touchtasten(3).Beschriftung = "Bon parken"
                Touchtasten(3).Farbe = Color.Azure
                Touchtasten(3).Menge = 0
                Touchtasten(3).WertEnabled = True
                Touchtasten(3).Visible = True
                Touchtasten(3).Zielbereich = 0
                Touchtasten(3).Zielebene = -1
            Else
                Touchtasten(2).Artikelnummer = ""
                Touchtasten(2).FunktionsArt = 2
                Touchtasten(2).FunktionsUnterArt = "Fertig"
                Touchtasten(2).Beschriftung = "FERTIG"
                Touchtasten(2).Farbe = Color.BlanchedAlmond
                Touchtasten(2).Menge = 0
                Touchtasten(2).WertEnabled = True
                Touchtasten(2).Visible = True
                Touchtasten(2).Zielbereich = 0
                Touchtasten(2).Zielebene = -1

                Touchtasten(3).Artikelnummer = ""
                Touchtasten(3).FunktionsArt = 2
                Touchtasten(3).FunktionsUnterArt = "Tischwechsel"
                Touchtasten(3).Beschriftung = "Tisch- wechsel"
                Touchtasten(3).Farbe = Color.Azure
                Touchtasten(3).Menge = 0
                Touchtasten(3).WertEnabled = True
                Touchtasten(3).Visible = True
                Touchtasten(3).Zielbereich = 0
                Touchtasten(3).Zielebene = -1

                ' Only label, function and colour are set here. Target level and area keep the -1
                ' from the default loop, where the other function buttons use 0 and -1.
                Touchtasten(6).Beschriftung = "Tisch Splitten"
                Touchtasten(6).FunktionsArt = 2
                Touchtasten(6).FunktionsUnterArt = "Tisch Splitten"
                Touchtasten(6).Farbe = Color.Aqua
                Touchtasten(6).Visible = True

                Touchtasten(8).Artikelnummer = ""
                Touchtasten(8).FunktionsArt = 2
                Touchtasten(8).Beschriftung = "Sitzplatz"
                Touchtasten(8).FunktionsUnterArt = "Sitzplatz"
                ' RGB packs the three channels into an OLE colour integer, and
                ' ColorTranslator.FromOle turns it back into a Color. 255, 255, 192 gives a pale
                ' yellow.
                Touchtasten(8).Farbe = ColorTranslator.FromOle(RGB(255, 255, 192))
                Touchtasten(8).Menge = 0
                Touchtasten(8).WertEnabled = True
                Touchtasten(8).Visible = True
                Touchtasten(8).Zielbereich = 0
                Touchtasten(8).Zielebene = -1
            End If

            ' Taste 4
            Touchtasten(4).Artikelnummer = ""
            ' Function kind 3 with a coded sub-kind. Its number matches the slot of the payment
            ' type with the same name in LadeZahlungsarten (1 = Infobeleg, 3 = BAR Rechnung).
            ' Zielebene is not set here, so it keeps -1, and Zielbereich is -1 rather than 0.
            Touchtasten(4).FunktionsArt = 3
            Touchtasten(4).FunktionsUnterArt = "Z001 Infobeleg"
            Touchtasten(4).Beschriftung = "Infobeleg"
            Touchtasten(4).Farbe = Color.LightYellow
            Touchtasten(4).Menge = 0
            Touchtasten(4).WertEnabled = True
            Touchtasten(4).Visible = True
            Touchtasten(4).Zielbereich = -1

            ' Taste 5
            Touchtasten(5).Artikelnummer = ""
            Touchtasten(5).FunktionsArt = 3
            ' Same pattern as button 4, pointing at the cash-invoice entry, but with target area 0
            ' and an explicit level of -1.
            Touchtasten(5).FunktionsUnterArt = "Z003 BAR Rechnung"
            Touchtasten(5).Beschriftung = "BAR Rechnung"
            Touchtasten(5).Farbe = Color.Salmon
            Touchtasten(5).Menge = 0
            Touchtasten(5).WertEnabled = True
            Touchtasten(5).Visible = True
            Touchtasten(5).Zielbereich = 0
            Touchtasten(5).Zielebene = -1

            ' Taste 7 
            Touchtasten(7).Artikelnummer = ""
            Touchtasten(7).FunktionsArt = 2
            Touchtasten(7).FunktionsUnterArt = "Abbrechen"
            Touchtasten(7).Beschriftung = "Abbrechen"
            Touchtasten(7).Farbe = Color.AliceBlue
            Touchtasten(7).Menge = 0
            Touchtasten(7).WertEnabled = True
            Touchtasten(7).Visible = True
            Touchtasten(7).Zielbereich = 0
            Touchtasten(7).Zielebene = -1

            Touchtasten(9).Artikelnummer = ""
            Touchtasten(9).FunktionsArt = 2
            Touchtasten(9).FunktionsUnterArt = "Preis ändern"
            Touchtasten(9).Beschriftung = "Preis ändern"
            Touchtasten(9).Farbe = Color.AliceBlue
            Touchtasten(9).Menge = 0
            Touchtasten(9).WertEnabled = True
            Touchtasten(9).Visible = True
            Touchtasten(9).Zielbereich = 0
            Touchtasten(9).Zielebene = -1
        End If
    End Sub

    ''' <summary>
    ''' Resets name, default area and button count of the first five touch levels. Touchebenen must
    ''' already be allocated with an upper bound of at least 5. Only levels 1 to 3 get names, and
    ''' only levels 1 and 2 get a default area.
    ''' </summary>
    Public Sub ErstelleDemoTouchEbenen()

        Touchebenen(1).MaxTastenAnzahl = 0
        Touchebenen(2).MaxTastenAnzahl = 0
        Touchebenen(3).MaxTastenAnzahl = 0
        Touchebenen(4).MaxTastenAnzahl = 0
        Touchebenen(5).MaxTastenAnzahl = 0

        Touchebenen(1).Standardbereich = 1
        Touchebenen(2).Standardbereich = 2
        Touchebenen(3).Standardbereich = 0
        Touchebenen(4).Standardbereich = 0
        Touchebenen(5).Standardbereich = 0

        Touchebenen(1).Name = "Linker Startbereich"
        Touchebenen(2).Name = "Oberer Startbereich"
        Touchebenen(3).Name = "Rechter Startbereich"
        Touchebenen(4).Name = ""
        Touchebenen(5).Name = ""

        ' While the button editor form is shown, the level data above is still reset, but the
        ' stored grid layout is left alone.
        If frm_FlexXTasten.Visible Then Exit Sub

        ' Writes the demo grid dimensions into the user settings. Save persists them, so they also
        ' apply after a restart.
        My.Settings.ButtonsY0 = 10
        My.Settings.ButtonsX0 = 6
        My.Settings.ButtonsX1 = 3
        My.Settings.ButtonsY2 = 2
        My.Settings.ButtonsX2 = 4
        My.Settings.Save()
    End Sub

    '      REM Zahlungsarten
    Public Sub SpeichereZahlungsarten()
        ' FileMode.Create creates or truncates the file. The path is joined by plain
        ' concatenation, so FlexX_Datenverzeichnis has to end with a directory separator, unlike
        ' the Path.Combine calls used for the print forms. Using closes the stream even when
        ' Serialize throws.
        Using fs As New FileStream(FlexX_Datenverzeichnis & "Zahlungsarten.bfpdat", FileMode.Create, FileAccess.Write)
            Call Serialize(fs, Zahlungsarten)
        End Using
    End Sub
    ''' <summary>
    ''' Fills Zahlungsarten either from defaults or from disk. On the default path it reads
    ''' DruckFormular(1) to (5), so that array must already be loaded. Otherwise the access throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub LadeZahlungsarten()
        Dim t As Integer
        Dim fs As FileStream

        ' Slots 0 to 200. On the file path this sized array is replaced entirely, so the final
        ' length is whatever was stored.
        ReDim Zahlungsarten(MaxZahlungsartenAnzahl)

        If File.Exists(FlexX_Datenverzeichnis & "Zahlungsarten.bfpdat") = False Then
            ' Each slot's Nummer equals its index, so an entry's number can be used directly as an
            ' index.
            For t = 1 To MaxZahlungsartenAnzahl
                Zahlungsarten(t).Nummer = t
            Next

            Zahlungsarten(1).Bezeichnung = "Infobeleg"
            Zahlungsarten(1).Drucker = "Standard"
            ' The form name joins the base name and the custom name with a space. For example,
            ' "80mm Bon 1  " & " " & "Infobeleg" gives "80mm Bon 1   Infobeleg", with three spaces
            ' in between.
            Zahlungsarten(1).Formular = DruckFormular(1).Bezeichnung & " " & DruckFormular(1).IndividuelleBezeichnung
            Zahlungsarten(1).Exemplare = 1
            Zahlungsarten(1).BeschriftungAmBon = "zu bezahlen"
            Zahlungsarten(1).Prefix = "Zwischenrechnung"
            Zahlungsarten(1).Berechtigung = 0
            Zahlungsarten(1).Unbar = 0
            Zahlungsarten(1).AufZimmer = 0
            Zahlungsarten(1).Prozentabzug = 0
            Zahlungsarten(1).VariableProzente = 0
            Zahlungsarten(1).AusserHaus = 0
            Zahlungsarten(1).GegebenRueckgeld = 0
            Zahlungsarten(1).Kassenlade = False
            Zahlungsarten(1).Zahlungsterminal = ""
            Zahlungsarten(1).Infoprint = True
            Zahlungsarten(1).ZeigeInSplittFunktion = False

            Zahlungsarten(2).Bezeichnung = "Barabschluss ohne Druck"
            Zahlungsarten(2).Drucker = ""
            ' No printer, no form and zero copies: the cash close finishes without producing a
            ' receipt.
            Zahlungsarten(2).Formular = ""
            Zahlungsarten(2).Exemplare = 0
            Zahlungsarten(2).BeschriftungAmBon = "zu bezahlen"
            Zahlungsarten(2).Prefix = ""
            Zahlungsarten(2).Berechtigung = 0
            Zahlungsarten(2).Unbar = 0
            Zahlungsarten(2).AufZimmer = 0
            Zahlungsarten(2).Prozentabzug = 0
            Zahlungsarten(2).VariableProzente = 0
            Zahlungsarten(2).AusserHaus = 0
            Zahlungsarten(2).GegebenRueckgeld = 0
            Zahlungsarten(2).Kassenlade = False
            Zahlungsarten(2).Zahlungsterminal = ""
            Zahlungsarten(2).Infoprint = False
            Zahlungsarten(2).ZeigeInSplittFunktion = True

            Zahlungsarten(3).Bezeichnung = "BAR Rechnung"
            Zahlungsarten(3).Drucker = "Standard"
            Zahlungsarten(3).Formular = DruckFormular(2).Bezeichnung & " " & DruckFormular(2).IndividuelleBezeichnung
            Zahlungsarten(3).Exemplare = 1
            Zahlungsarten(3).BeschriftungAmBon = "erhalten"
            Zahlungsarten(3).Prefix = "Rechnung"
            Zahlungsarten(3).Berechtigung = 0
            Zahlungsarten(3).Unbar = 0
            Zahlungsarten(3).AufZimmer = 0
            Zahlungsarten(3).Prozentabzug = 0
            Zahlungsarten(3).VariableProzente = 0
            Zahlungsarten(3).AusserHaus = 0
            Zahlungsarten(3).GegebenRueckgeld = 0
            ' Among the default payment types, only cash invoice sets Kassenlade to True.
            Zahlungsarten(3).Kassenlade = True
            Zahlungsarten(3).Zahlungsterminal = ""
            Zahlungsarten(3).Infoprint = False
            Zahlungsarten(3).ZeigeInSplittFunktion = True

            Zahlungsarten(4).Bezeichnung = "Personal / Einladung mit 0"
            Zahlungsarten(4).Drucker = "Standard"
            Zahlungsarten(4).Formular = DruckFormular(2).Bezeichnung & " " & DruckFormular(2).IndividuelleBezeichnung
            Zahlungsarten(4).Exemplare = 1
            Zahlungsarten(4).BeschriftungAmBon = "Einladung"
            Zahlungsarten(4).Prefix = "Rechnung"
            Zahlungsarten(4).Berechtigung = 1
            Zahlungsarten(4).Unbar = 0
            Zahlungsarten(4).AufZimmer = 0
            ' A 100 percent deduction, matching the "mit 0" in its name. This is also the only
            ' default with Berechtigung 1.
            Zahlungsarten(4).Prozentabzug = 100
            Zahlungsarten(4).VariableProzente = 0
            Zahlungsarten(4).AusserHaus = 0
            Zahlungsarten(4).GegebenRueckgeld = 0
            Zahlungsarten(4).Kassenlade = False
            Zahlungsarten(4).Zahlungsterminal = ""
            Zahlungsarten(4).Infoprint = False
            Zahlungsarten(4).ZeigeInSplittFunktion = True


            Zahlungsarten(5).Bezeichnung = "EC-Karte"
            Zahlungsarten(5).Drucker = "Standard"
            Zahlungsarten(5).Formular = DruckFormular(3).Bezeichnung & " " & DruckFormular(3).IndividuelleBezeichnung
            Zahlungsarten(5).Exemplare = 1
            Zahlungsarten(5).BeschriftungAmBon = "per EC-Karte"
            Zahlungsarten(5).Prefix = "Rechnung"
            Zahlungsarten(5).Berechtigung = 0
            ' Unbar is 1 for EC card, credit card, customer card and room charge (slots 5 to 8),
            ' and 0 for the rest.
            Zahlungsarten(5).Unbar = 1
            Zahlungsarten(5).AufZimmer = 0
            Zahlungsarten(5).Prozentabzug = 0
            Zahlungsarten(5).VariableProzente = 0
            Zahlungsarten(5).AusserHaus = 0
            Zahlungsarten(5).GegebenRueckgeld = 0
            Zahlungsarten(5).Kassenlade = False
            Zahlungsarten(5).Zahlungsterminal = ""
            Zahlungsarten(5).Infoprint = False
            Zahlungsarten(5).ZeigeInSplittFunktion = True


            Zahlungsarten(6).Bezeichnung = "Kreditkarte"
            Zahlungsarten(6).Drucker = "Standard"
            ' Uses the same form 3 as EC card, which LadeDruckFormulare marks with
            ' Zahlungsterminal = True.
            Zahlungsarten(6).Formular = DruckFormular(3).Bezeichnung & " " & DruckFormular(3).IndividuelleBezeichnung
            Zahlungsarten(6).Exemplare = 1
            Zahlungsarten(6).BeschriftungAmBon = "per Kreditkarte"
            Zahlungsarten(6).Prefix = "Rechnung"
            Zahlungsarten(6).Berechtigung = 0
            Zahlungsarten(6).Unbar = 1
            Zahlungsarten(6).AufZimmer = 0
            Zahlungsarten(6).Prozentabzug = 0
            Zahlungsarten(6).VariableProzente = 0
            Zahlungsarten(6).AusserHaus = 0
            Zahlungsarten(6).GegebenRueckgeld = 0
            Zahlungsarten(6).Kassenlade = False
            Zahlungsarten(6).Zahlungsterminal = ""
            Zahlungsarten(6).Infoprint = False
            Zahlungsarten(6).ZeigeInSplittFunktion = True

            Zahlungsarten(7).Bezeichnung = "Kundenkarte"
            Zahlungsarten(7).Drucker = "Standard"
            Zahlungsarten(7).Formular = DruckFormular(4).Bezeichnung & " " & DruckFormular(4).IndividuelleBezeichnung
            Zahlungsarten(7).Exemplare = 1
            Zahlungsarten(7).BeschriftungAmBon = "Kundenkarte"
            Zahlungsarten(7).Prefix = "Rechnung"
            Zahlungsarten(7).Berechtigung = 0
            Zahlungsarten(7).Unbar = 1
            Zahlungsarten(7).AufZimmer = 0
            Zahlungsarten(7).Prozentabzug = 0
            Zahlungsarten(7).VariableProzente = 0
            Zahlungsarten(7).AusserHaus = 0
            Zahlungsarten(7).GegebenRueckgeld = 0
            Zahlungsarten(7).Kassenlade = False
            ' The only default with a non-empty Zahlungsterminal.
            Zahlungsarten(7).Zahlungsterminal = "Kundenkarte"
            Zahlungsarten(7).Infoprint = False
            Zahlungsarten(7).ZeigeInSplittFunktion = False


            Zahlungsarten(8).Bezeichnung = "Auf Zimmer"
            Zahlungsarten(8).Drucker = "Standard"
            Zahlungsarten(8).Formular = DruckFormular(5).Bezeichnung & " " & DruckFormular(5).IndividuelleBezeichnung
            ' Room charges print two copies and are the only default with AufZimmer = 1. They use
            ' form 5, which is marked with Zimmerbuchunstext.
            Zahlungsarten(8).Exemplare = 2
            Zahlungsarten(8).BeschriftungAmBon = "Zimmer"
            Zahlungsarten(8).Prefix = "Zimmerrechnung"
            Zahlungsarten(8).Berechtigung = 0
            Zahlungsarten(8).Unbar = 1
            Zahlungsarten(8).AufZimmer = 1
            Zahlungsarten(8).Prozentabzug = 0
            Zahlungsarten(8).VariableProzente = 0
            Zahlungsarten(8).AusserHaus = 0
            Zahlungsarten(8).GegebenRueckgeld = 0
            Zahlungsarten(8).Kassenlade = False
            Zahlungsarten(8).Zahlungsterminal = ""
            Zahlungsarten(8).Infoprint = False
            Zahlungsarten(8).ZeigeInSplittFunktion = True

            Zahlungsarten(9).Bezeichnung = "Bar Rechnung mit Druckerwahl"
            Zahlungsarten(9).Drucker = "Standard"
            ' Stores a prompt text instead of a composite form name, so this entry does not depend
            ' on DruckFormular.
            Zahlungsarten(9).Formular = "Formular- und Druckerauswahl zeigen"
            Zahlungsarten(9).Exemplare = 1
            Zahlungsarten(9).BeschriftungAmBon = "Bar"
            Zahlungsarten(9).Prefix = "Rechnung"
            Zahlungsarten(9).Berechtigung = 0
            Zahlungsarten(9).Unbar = 0
            Zahlungsarten(9).AufZimmer = 0
            Zahlungsarten(9).Prozentabzug = 0
            Zahlungsarten(9).VariableProzente = 0
            Zahlungsarten(9).AusserHaus = 0
            Zahlungsarten(9).GegebenRueckgeld = 0
            Zahlungsarten(9).Kassenlade = 0
            Zahlungsarten(9).Zahlungsterminal = ""
            Zahlungsarten(9).Infoprint = 0
            Zahlungsarten(9).ZeigeInSplittFunktion = False

            ' Persists the defaults at once, so later starts take the file branch.
            Call SpeichereZahlungsarten()
        Else
            ' Try/Finally closes the file even if deserialization fails. The exception still
            ' propagates to the caller, and Zahlungsarten then keeps the empty re-dimensioned
            ' array.
            fs = New FileStream(FlexX_Datenverzeichnis & "Zahlungsarten.bfpdat", FileMode.Open, FileAccess.Read)
            Try
                Zahlungsarten = Deserialize(Of ZahlungsartenStructure())(fs)
            Finally
                fs.Dispose()
            End Try

        End If
    End Sub

    '      REM Preisebenen
    Public Sub SpeicherePreisEbenen()
        ' FileMode.Create overwrites the previous price-level file completely with the current
        ' array.
        Dim fs As New FileStream(FlexX_Datenverzeichnis & "Preisebenen.bfpdat", FileMode.Create, FileAccess.Write)
        Call Serialize(fs, Preisebenen)
        fs.Dispose()
    End Sub

    ''' <summary>
    ''' Same load-or-create pattern as the payment types, but for price levels 0 to 100. The
    ''' defaults do not depend on any other table.
    ''' </summary>
    Public Sub LadePreisEbenen()
        Dim t As Integer
        Dim fs As FileStream

        ReDim Preisebenen(MaxPreisebenenAnzahl)

        If File.Exists(FlexX_Datenverzeichnis & "Preisebenen.bfpdat") = False Then
            For t = 1 To MaxPreisebenenAnzahl
                Preisebenen(t).Nummer = t
            Next
            ' Slot 1 uses calculation code 0 with no percentage.
            Preisebenen(1).Bezeichnung = "Zweiter Artikelpreis"
            Preisebenen(1).Prefix = ""
            Preisebenen(1).Suffix = ""
            Preisebenen(1).Artikelgruppe = ""
            Preisebenen(1).Berechtigung = 0
            Preisebenen(1).Berechnung = 0
            Preisebenen(1).Gueltigkeit = 0
            Preisebenen(1).Prozentabzug = 0

            Preisebenen(2).Bezeichnung = "10% Rabatt"
            Preisebenen(2).Prefix = ""
            Preisebenen(2).Suffix = ""
            Preisebenen(2).Artikelgruppe = ""
            Preisebenen(2).Berechtigung = 0
            ' Slot 2 pairs calculation code 5 with a 10 percent deduction.
            Preisebenen(2).Berechnung = 5
            Preisebenen(2).Gueltigkeit = 0
            Preisebenen(2).Prozentabzug = 10

            Call SpeicherePreisEbenen()
        Else
            fs = New FileStream(FlexX_Datenverzeichnis & "Preisebenen.bfpdat", FileMode.Open, FileAccess.Read)
            Try
                Preisebenen = Deserialize(Of PreisebenenStructure())(fs)
            Finally
                fs.Dispose()
            End Try

        End If
    End Sub


    ''' <summary>
    ''' Overwrites the happy-hour file with the current array.
    ''' </summary>
    Public Sub SpeichereHappyHour()
        Dim fs As New FileStream(FlexX_Datenverzeichnis & "HappyHour.bfpdat", FileMode.Create, FileAccess.Write)
        Call Serialize(fs, HappyHour)
        fs.Dispose()
    End Sub

    ''' <summary>
    ''' Same load-or-create pattern for happy-hour slots 0 to 100.
    ''' </summary>
    Public Sub LadeHappyHour()
        Dim t As Integer
        Dim fs As FileStream

        ReDim HappyHour(MaxHappyHourAnzahl)

        If File.Exists(FlexX_Datenverzeichnis & "HappyHour.bfpdat") = False Then
            For t = 1 To MaxHappyHourAnzahl
                HappyHour(t).Nummer = t
            Next
            ' The single default rule covers Monday and Tuesday and refers to price level 1. It
            ' starts inactive, so it has no effect until it is enabled. Start and end times are
            ' kept as "HH:mm" strings.
            HappyHour(1).Montag = True
            HappyHour(1).Dienstag = True
            HappyHour(1).aktiv = False
            HappyHour(1).Preisebene = 1
            HappyHour(1).Startzeit = "15:00"
            HappyHour(1).Endzeit = "22:30"

            Call SpeichereHappyHour()
        Else
            fs = New FileStream(FlexX_Datenverzeichnis & "HappyHour.bfpdat", FileMode.Open, FileAccess.Read)
            HappyHour = Deserialize(Of HappyHourStructure())(fs)
            fs.Dispose()
        End If
    End Sub

    ' Drucker
    Public Sub LadeDruckFormulare()
        Dim fs As FileStream

        ' Slots 0 to 29. Slot 0 is never filled by the defaults.
        ReDim DruckFormular(MaxDruckFormularAnzahl)

        ' Path.Combine adds a separator if the directory string lacks one, unlike the concatenated
        ' paths of the other tables.
        If File.Exists(Path.Combine(FlexX_Datenverzeichnis, "DruckFormulare.bfpdat")) = False Then
            ' Base names are each padded to twelve characters. Slots 1 to 9 are 80 mm receipts, 10
            ' to 14 are A4, 15 to 19 are A5, 20 to 24 are 58 mm and 25 to 29 are 112 mm.
            DruckFormular(1).Bezeichnung = "80mm Bon 1  "
            DruckFormular(2).Bezeichnung = "80mm Bon 2  "
            DruckFormular(3).Bezeichnung = "80mm Bon 3  "
            DruckFormular(4).Bezeichnung = "80mm Bon 4  "
            DruckFormular(5).Bezeichnung = "80mm Bon 5  "
            DruckFormular(6).Bezeichnung = "80mm Bon 6  "
            DruckFormular(7).Bezeichnung = "80mm Bon 7  "
            DruckFormular(8).Bezeichnung = "80mm Bon 8  "
            DruckFormular(9).Bezeichnung = "80mm Bon 9  "
            DruckFormular(10).Bezeichnung = "A4  Blatt 1 "
            DruckFormular(11).Bezeichnung = "A4  Blatt 2 "
            DruckFormular(12).Bezeichnung = "A4  Blatt 3 "
            DruckFormular(13).Bezeichnung = "A4  Blatt 4 "
            DruckFormular(14).Bezeichnung = "A4  Blatt 5 "
            DruckFormular(15).Bezeichnung = "A5  Blatt 1 "
            DruckFormular(16).Bezeichnung = "A5  Blatt 2 "
            DruckFormular(17).Bezeichnung = "A5  Blatt 3 "
            DruckFormular(18).Bezeichnung = "A5  Blatt 4 "
            DruckFormular(19).Bezeichnung = "A5  Blatt 5 "
            DruckFormular(20).Bezeichnung = "58mm Bon 1  "
            DruckFormular(21).Bezeichnung = "58mm Bon 2  "
            DruckFormular(22).Bezeichnung = "58mm Bon 3  "
            DruckFormular(23).Bezeichnung = "58mm Bon 4  "
            DruckFormular(24).Bezeichnung = "58mm Bon 5  "
            DruckFormular(25).Bezeichnung = "112mm Bon 1 "
            DruckFormular(26).Bezeichnung = "112mm Bon 2 "
            DruckFormular(27).Bezeichnung = "112mm Bon 3 "
            DruckFormular(28).Bezeichnung = "112mm Bon 4 "
            DruckFormular(29).Bezeichnung = "112mm Bon 5 "

            'Bon Bezeichnungen
            DruckFormular(1).IndividuelleBezeichnung = "Infobeleg"
            ' Custom names for forms 1 to 6 match the payment-type defaults that use them. Form 3
            ' serves both EC card and credit card.
            DruckFormular(2).IndividuelleBezeichnung = "Bar-Rechnung"
            DruckFormular(3).IndividuelleBezeichnung = "EC/Kreditkarte"
            DruckFormular(4).IndividuelleBezeichnung = "Kundenkarten"
            DruckFormular(5).IndividuelleBezeichnung = "Zimmerrechnung"
            DruckFormular(6).IndividuelleBezeichnung = "Rechnung offene Posten"


            DruckFormular(7).IndividuelleBezeichnung = ""
            DruckFormular(8).IndividuelleBezeichnung = ""
            DruckFormular(9).IndividuelleBezeichnung = ""
            DruckFormular(10).IndividuelleBezeichnung = "Bar-Rechnung"
            DruckFormular(11).IndividuelleBezeichnung = ""
            DruckFormular(12).IndividuelleBezeichnung = ""
            DruckFormular(13).IndividuelleBezeichnung = ""
            DruckFormular(14).IndividuelleBezeichnung = ""
            DruckFormular(15).IndividuelleBezeichnung = "Bar-Rechnung"
            DruckFormular(16).IndividuelleBezeichnung = ""
            DruckFormular(17).IndividuelleBezeichnung = ""
            DruckFormular(18).IndividuelleBezeichnung = ""
            DruckFormular(19).IndividuelleBezeichnung = ""
            DruckFormular(20).IndividuelleBezeichnung = "Bar-Rechnung"
            DruckFormular(21).IndividuelleBezeichnung = ""
            DruckFormular(22).IndividuelleBezeichnung = ""
            DruckFormular(23).IndividuelleBezeichnung = ""
            DruckFormular(24).IndividuelleBezeichnung = ""
            DruckFormular(25).IndividuelleBezeichnung = "Bar-Rechnung"
            DruckFormular(26).IndividuelleBezeichnung = ""
            DruckFormular(27).IndividuelleBezeichnung = ""
            DruckFormular(28).IndividuelleBezeichnung = ""
            DruckFormular(29).IndividuelleBezeichnung = ""


            ' Gives every form the same fonts, the same logo path in the data directory and the
            ' same print options. Customer address, header, footer and register ID are on; tax
            ' flags and barcode are off.
            For i% = 1 To 29
                DruckFormular(i).SchriftartKopf = New Font("Verdana", 10, FontStyle.Bold)

                DruckFormular(i).SchriftartMittelteil = New Font("Verdana", 9, FontStyle.Regular)
                DruckFormular(i).SchriftartFuss = New Font("Verdana", 9, FontStyle.Regular)

                DruckFormular(i).Kopftext = True
                DruckFormular(i).Fusstext = True
                DruckFormular(i).EndsummeGroesser = True
                DruckFormular(i).Tischnummer = True
                DruckFormular(i).Datum = True
                DruckFormular(i).Steuer = True
                DruckFormular(i).Belegnummer = True
                DruckFormular(i).Einzelpreise = True
                DruckFormular(i).Steuerflags = False
                DruckFormular(i).Kundenadresse = True
                DruckFormular(i).Barcode = False
                DruckFormular(i).AusgabenummerDrucken = True
                DruckFormular(i).EsBedienteSie = True
                DruckFormular(i).Kassenkennung = True
                DruckFormular(i).Logogroesse = 2
                DruckFormular(i).Logo = Path.Combine(FlexX_Datenverzeichnis, "rechnungslogo.gif")
            Next

            ' Terminal output, debit/credit and room-booking text are switched on only for the
            ' forms used by the card, customer-card and room-charge payment types.
            DruckFormular(3).Zahlungsterminal = True
            DruckFormular(4).DebitKredit = True
            DruckFormular(5).Zimmerbuchunstext = True
            ' Saves the defaults right away, so the next call loads them from the file.
            Call SpeichereDruckFormulare()
        Else
            fs = New FileStream(Path.Combine(FlexX_Datenverzeichnis, "DruckFormulare.bfpdat"), FileMode.Open, FileAccess.Read)
            Try
                DruckFormular = Deserialize(Of DruckFormularStructure())(fs)
            Finally
                fs.Dispose()
            End Try
            ' Applied only after loading from file, since the defaults already set Kassenkennung
            ' on every form. The change stays in memory and is not saved here. The loop needs the
            ' stored array to reach index 29.
            If My.Settings.EFSTA_active Then
                For i = 1 To 29
                    ' Case-insensitive under Option Compare Text, so a form named "infobeleg" is
                    ' skipped too. Forms with an empty custom name are switched on as well.
                    If DruckFormular(i).IndividuelleBezeichnung <> "Infobeleg" Then
                        DruckFormular(i).Kassenkennung = True
                    End If
                Next

            End If

        End If

    End Sub

    ''' <summary>
    ''' Overwrites the print-form file with the whole current array, including slot 0.
    ''' </summary>
    Public Sub SpeichereDruckFormulare()
        Dim fs As New FileStream(Path.Combine(FlexX_Datenverzeichnis, "DruckFormulare.bfpdat"), FileMode.Create, FileAccess.Write)
        Call Serialize(fs, DruckFormular)
        fs.Dispose()
    End Sub

End Module
