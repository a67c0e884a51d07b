Option Strict On
Option Explicit On

Imports System.Configuration

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <UserScopedSetting(), DefaultSettingValue("False")> Public Property AbsturzvorFingerPrintAktivierung As Boolean
            Get
                Return CType(Me("AbsturzvorFingerPrintAktivierung"), Boolean)
            End Get
            Set
                Me("AbsturzvorFingerPrintAktivierung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property AlleReduziertenPreiseZeigen As Boolean
            Get
                Return CType(Me("AlleReduziertenPreiseZeigen"), Boolean)
            End Get
            Set
                Me("AlleReduziertenPreiseZeigen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property AlleReduziertenProzenteZeigen As Boolean
            Get
                Return CType(Me("AlleReduziertenProzenteZeigen"), Boolean)
            End Get
            Set
                Me("AlleReduziertenProzenteZeigen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ArtikelKumuliertSenden As Boolean
            Get
                Return CType(Me("ArtikelKumuliertSenden"), Boolean)
            End Get
            Set
                Me("ArtikelKumuliertSenden") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ArtikelSucheSortierung As Boolean
            Get
                Return CType(Me("ArtikelSucheSortierung"), Boolean)
            End Get
            Set
                Me("ArtikelSucheSortierung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property AufladenBereich As Integer
            Get
                Return CType(Me("AufladenBereich"), Integer)
            End Get
            Set
                Me("AufladenBereich") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property AufladenEbene As Integer
            Get
                Return CType(Me("AufladenEbene"), Integer)
            End Get
            Set
                Me("AufladenEbene") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property Ausgabenummer As Integer
            Get
                Return CType(Me("Ausgabenummer"), Integer)
            End Get
            Set
                Me("Ausgabenummer") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property AusgabenummerPrefix As String
            Get
                Return CType(Me("AusgabenummerPrefix"), String)
            End Get
            Set
                Me("AusgabenummerPrefix") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property AusgabenummerZeigen As Boolean
            Get
                Return CType(Me("AusgabenummerZeigen"), Boolean)
            End Get
            Set
                Me("AusgabenummerZeigen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property AutomatischerWiedereinstieg As Boolean
            Get
                Return CType(Me("AutomatischerWiedereinstieg"), Boolean)
            End Get
            Set
                Me("AutomatischerWiedereinstieg") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property AutomatischerXMLExport As Boolean
            Get
                Return CType(Me("AutomatischerXMLExport"), Boolean)
            End Get
            Set
                Me("AutomatischerXMLExport") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property AutomatischZeiterfassunganmeldung As Boolean
            Get
                Return CType(Me("AutomatischZeiterfassunganmeldung"), Boolean)
            End Get
            Set
                Me("AutomatischZeiterfassunganmeldung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Barcodewarnung As Boolean
            Get
                Return CType(Me("Barcodewarnung"), Boolean)
            End Get
            Set
                Me("Barcodewarnung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Beendenberechtigung As Boolean
            Get
                Return CType(Me("Beendenberechtigung"), Boolean)
            End Get
            Set
                Me("Beendenberechtigung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Belegdruck As Boolean
            Get
                Return CType(Me("Belegdruck"), Boolean)
            End Get
            Set
                Me("Belegdruck") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Belegerteilungspflicht As Boolean
            Get
                Return CType(Me("Belegerteilungspflicht"), Boolean)
            End Get
            Set
                Me("Belegerteilungspflicht") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property BenutzerAutomatischAbmelden As Boolean
            Get
                Return CType(Me("BenutzerAutomatischAbmelden"), Boolean)
            End Get
            Set
                Me("BenutzerAutomatischAbmelden") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property BerichtIstBonDrucker As Boolean
            Get
                Return CType(Me("BerichtIstBonDrucker"), Boolean)
            End Get
            Set
                Me("BerichtIstBonDrucker") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("300")> Public Property Bildschirmteilung As Integer
            Get
                Return CType(Me("Bildschirmteilung"), Integer)
            End Get
            Set
                Me("Bildschirmteilung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("400")> Public Property BildschirmteilungBuchung As Integer
            Get
                Return CType(Me("BildschirmteilungBuchung"), Integer)
            End Get
            Set
                Me("BildschirmteilungBuchung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("100")> Public Property BildschirmteilungOben As Integer
            Get
                Return CType(Me("BildschirmteilungOben"), Integer)
            End Get
            Set
                Me("BildschirmteilungOben") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property BMC_BIC As String
            Get
                Return CType(Me("BMC_BIC"), String)
            End Get
            Set
                Me("BMC_BIC") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property BMC_Empfaenger As String
            Get
                Return CType(Me("BMC_Empfaenger"), String)
            End Get
            Set
                Me("BMC_Empfaenger") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property BMC_IBAN As String
            Get
                Return CType(Me("BMC_IBAN"), String)
            End Get
            Set
                Me("BMC_IBAN") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property BMC_Verwendungszweck As String
            Get
                Return CType(Me("BMC_Verwendungszweck"), String)
            End Get
            Set
                Me("BMC_Verwendungszweck") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("9")> Public Property BuchenListViewFontSize As Integer
            Get
                Return CType(Me("BuchenListViewFontSize"), Integer)
            End Get
            Set
                Me("BuchenListViewFontSize") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property BuchenListViewSpalte0 As Integer
            Get
                Return CType(Me("BuchenListViewSpalte0"), Integer)
            End Get
            Set
                Me("BuchenListViewSpalte0") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("45")> Public Property BuchenListViewSpalte1 As Integer
            Get
                Return CType(Me("BuchenListViewSpalte1"), Integer)
            End Get
            Set
                Me("BuchenListViewSpalte1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("141")> Public Property BuchenListViewSpalte2 As Integer
            Get
                Return CType(Me("BuchenListViewSpalte2"), Integer)
            End Get
            Set
                Me("BuchenListViewSpalte2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("39")> Public Property BuchenListViewSpalte3 As Integer
            Get
                Return CType(Me("BuchenListViewSpalte3"), Integer)
            End Get
            Set
                Me("BuchenListViewSpalte3") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("63")> Public Property BuchenListViewSpalte4 As Integer
            Get
                Return CType(Me("BuchenListViewSpalte4"), Integer)
            End Get
            Set
                Me("BuchenListViewSpalte4") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("6")> Public Property ButtonsX0 As Integer
            Get
                Return CType(Me("ButtonsX0"), Integer)
            End Get
            Set
                Me("ButtonsX0") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("3")> Public Property ButtonsX1 As Integer
            Get
                Return CType(Me("ButtonsX1"), Integer)
            End Get
            Set
                Me("ButtonsX1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("4")> Public Property ButtonsX2 As Integer
            Get
                Return CType(Me("ButtonsX2"), Integer)
            End Get
            Set
                Me("ButtonsX2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("10")> Public Property ButtonsY0 As Integer
            Get
                Return CType(Me("ButtonsY0"), Integer)
            End Get
            Set
                Me("ButtonsY0") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("2")> Public Property ButtonsY2 As Integer
            Get
                Return CType(Me("ButtonsY2"), Integer)
            End Get
            Set
                Me("ButtonsY2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue(";")> Public Property CSVTrennzeichen As String
            Get
                Return CType(Me("CSVTrennzeichen"), String)
            End Get
            Set
                Me("CSVTrennzeichen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_1 As Boolean
            Get
                Return CType(Me("D_1"), Boolean)
            End Get
            Set
                Me("D_1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_10 As Boolean
            Get
                Return CType(Me("D_10"), Boolean)
            End Get
            Set
                Me("D_10") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_11 As Boolean
            Get
                Return CType(Me("D_11"), Boolean)
            End Get
            Set
                Me("D_11") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_12 As Boolean
            Get
                Return CType(Me("D_12"), Boolean)
            End Get
            Set
                Me("D_12") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_13 As Boolean
            Get
                Return CType(Me("D_13"), Boolean)
            End Get
            Set
                Me("D_13") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_14 As Boolean
            Get
                Return CType(Me("D_14"), Boolean)
            End Get
            Set
                Me("D_14") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_2 As Boolean
            Get
                Return CType(Me("D_2"), Boolean)
            End Get
            Set
                Me("D_2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_3 As Boolean
            Get
                Return CType(Me("D_3"), Boolean)
            End Get
            Set
                Me("D_3") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_4 As Boolean
            Get
                Return CType(Me("D_4"), Boolean)
            End Get
            Set
                Me("D_4") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_5 As Boolean
            Get
                Return CType(Me("D_5"), Boolean)
            End Get
            Set
                Me("D_5") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_6 As Boolean
            Get
                Return CType(Me("D_6"), Boolean)
            End Get
            Set
                Me("D_6") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_7 As Boolean
            Get
                Return CType(Me("D_7"), Boolean)
            End Get
            Set
                Me("D_7") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_8 As Boolean
            Get
                Return CType(Me("D_8"), Boolean)
            End Get
            Set
                Me("D_8") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property D_9 As Boolean
            Get
                Return CType(Me("D_9"), Boolean)
            End Get
            Set
                Me("D_9") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property D_Zusatztitel As String
            Get
                Return CType(Me("D_Zusatztitel"), String)
            End Get
            Set
                Me("D_Zusatztitel") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property DatenPfadNichtAenderbar As Boolean
            Get
                Return CType(Me("DatenPfadNichtAenderbar"), Boolean)
            End Get
            Set
                Me("DatenPfadNichtAenderbar") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property DatensicherungNachAbschluss As Boolean
            Get
                Return CType(Me("DatensicherungNachAbschluss"), Boolean)
            End Get
            Set
                Me("DatensicherungNachAbschluss") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property DatensicherungsPfad As String
            Get
                Return CType(Me("DatensicherungsPfad"), String)
            End Get
            Set
                Me("DatensicherungsPfad") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property DualDisplayAktiv As Boolean
            Get
                Return CType(Me("DualDisplayAktiv"), Boolean)
            End Get
            Set
                Me("DualDisplayAktiv") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property DualDisplayBildschirmNummer As Integer
            Get
                Return CType(Me("DualDisplayBildschirmNummer"), Integer)
            End Get
            Set
                Me("DualDisplayBildschirmNummer") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Black")> Public Property DualDisplayFarbe1 As System.Drawing.Color
            Get
                Return CType(Me("DualDisplayFarbe1"), System.Drawing.Color)
            End Get
            Set
                Me("DualDisplayFarbe1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("White")> Public Property DualDisplayFarbe2 As System.Drawing.Color
            Get
                Return CType(Me("DualDisplayFarbe2"), System.Drawing.Color)
            End Get
            Set
                Me("DualDisplayFarbe2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("10000")> Public Property DualDisplayIntervall As Integer
            Get
                Return CType(Me("DualDisplayIntervall"), Integer)
            End Get
            Set
                Me("DualDisplayIntervall") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property DualDisplayOrdner As String
            Get
                Return CType(Me("DualDisplayOrdner"), String)
            End Get
            Set
                Me("DualDisplayOrdner") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Microsoft Sans Serif")> Public Property DualDisplaySchriftart As String
            Get
                Return CType(Me("DualDisplaySchriftart"), String)
            End Get
            Set
                Me("DualDisplaySchriftart") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("20")> Public Property DualDisplaySchriftgroesse As Single
            Get
                Return CType(Me("DualDisplaySchriftgroesse"), Single)
            End Get
            Set
                Me("DualDisplaySchriftgroesse") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property DualDisplayStandardtext1 As String
            Get
                Return CType(Me("DualDisplayStandardtext1"), String)
            End Get
            Set
                Me("DualDisplayStandardtext1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property DualDisplayStandardtext2 As String
            Get
                Return CType(Me("DualDisplayStandardtext2"), String)
            End Get
            Set
                Me("DualDisplayStandardtext2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property EANGewicht4 As Boolean
            Get
                Return CType(Me("EANGewicht4"), Boolean)
            End Get
            Set
                Me("EANGewicht4") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EANGewichtPraefix As String
            Get
                Return CType(Me("EANGewichtPraefix"), String)
            End Get
            Set
                Me("EANGewichtPraefix") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EANMengePraefix As String
            Get
                Return CType(Me("EANMengePraefix"), String)
            End Get
            Set
                Me("EANMengePraefix") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property EANPreis4 As Boolean
            Get
                Return CType(Me("EANPreis4"), Boolean)
            End Get
            Set
                Me("EANPreis4") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EANPreisPraefix As String
            Get
                Return CType(Me("EANPreisPraefix"), String)
            End Get
            Set
                Me("EANPreisPraefix") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("28")> Public Property Ebene28 As Integer
            Get
                Return CType(Me("Ebene28"), Integer)
            End Get
            Set
                Me("Ebene28") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property EFSTA_active As Boolean
            Get
                Return CType(Me("EFSTA_active"), Boolean)
            End Get
            Set
                Me("EFSTA_active") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("127.0.0.1")> Public Property EFSTA_IP As String
            Get
                Return CType(Me("EFSTA_IP"), String)
            End Get
            Set
                Me("EFSTA_IP") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EFSTA_Kassennummer As String
            Get
                Return CType(Me("EFSTA_Kassennummer"), String)
            End Get
            Set
                Me("EFSTA_Kassennummer") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property EFSTA_Land As Integer
            Get
                Return CType(Me("EFSTA_Land"), Integer)
            End Get
            Set
                Me("EFSTA_Land") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("5618")> Public Property EFSTA_Port As String
            Get
                Return CType(Me("EFSTA_Port"), String)
            End Get
            Set
                Me("EFSTA_Port") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property EFSTA_QRCode As Boolean
            Get
                Return CType(Me("EFSTA_QRCode"), Boolean)
            End Get
            Set
                Me("EFSTA_QRCode") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property EFSTA_STATE_AnzahlAusgefallen As Integer
            Get
                Return CType(Me("EFSTA_STATE_AnzahlAusgefallen"), Integer)
            End Get
            Set
                Me("EFSTA_STATE_AnzahlAusgefallen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property EFSTA_STATE_AnzahlAusgefallenTotal As Integer
            Get
                Return CType(Me("EFSTA_STATE_AnzahlAusgefallenTotal"), Integer)
            End Get
            Set
                Me("EFSTA_STATE_AnzahlAusgefallenTotal") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property EFSTA_StatusFensterAnzeigen As Boolean
            Get
                Return CType(Me("EFSTA_StatusFensterAnzeigen"), Boolean)
            End Get
            Set
                Me("EFSTA_StatusFensterAnzeigen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property EFSTAD_CompactBon As Boolean
            Get
                Return CType(Me("EFSTAD_CompactBon"), Boolean)
            End Get
            Set
                Me("EFSTAD_CompactBon") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property EFSTAD_DruckeQR As Boolean
            Get
                Return CType(Me("EFSTAD_DruckeQR"), Boolean)
            End Get
            Set
                Me("EFSTAD_DruckeQR") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property EFSTAD_Fiscaltext As Boolean
            Get
                Return CType(Me("EFSTAD_Fiscaltext"), Boolean)
            End Get
            Set
                Me("EFSTAD_Fiscaltext") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EFSTAD_KassennummerTL As String
            Get
                Return CType(Me("EFSTAD_KassennummerTL"), String)
            End Get
            Set
                Me("EFSTAD_KassennummerTL") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EFSTAD_KassennummerTT As String
            Get
                Return CType(Me("EFSTAD_KassennummerTT"), String)
            End Get
            Set
                Me("EFSTAD_KassennummerTT") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EmailAbsenderName As String
            Get
                Return CType(Me("EmailAbsenderName"), String)
            End Get
            Set
                Me("EmailAbsenderName") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property EmailAktiv As Boolean
            Get
                Return CType(Me("EmailAktiv"), Boolean)
            End Get
            Set
                Me("EmailAktiv") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EmailBCC As String
            Get
                Return CType(Me("EmailBCC"), String)
            End Get
            Set
                Me("EmailBCC") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property EmailBerichte As Boolean
            Get
                Return CType(Me("EmailBerichte"), Boolean)
            End Get
            Set
                Me("EmailBerichte") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EmailBetreffZusatz As String
            Get
                Return CType(Me("EmailBetreffZusatz"), String)
            End Get
            Set
                Me("EmailBetreffZusatz") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EmailCC As String
            Get
                Return CType(Me("EmailCC"), String)
            End Get
            Set
                Me("EmailCC") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property EmailCSV As Boolean
            Get
                Return CType(Me("EmailCSV"), Boolean)
            End Get
            Set
                Me("EmailCSV") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EmailEmpfaenger As String
            Get
                Return CType(Me("EmailEmpfaenger"), String)
            End Get
            Set
                Me("EmailEmpfaenger") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("465")> Public Property EmailPort As Integer
            Get
                Return CType(Me("EmailPort"), Integer)
            End Get
            Set
                Me("EmailPort") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("127.0.0.1")> Public Property EmailServer As String
            Get
                Return CType(Me("EmailServer"), String)
            End Get
            Set
                Me("EmailServer") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property EmailSSL As Boolean
            Get
                Return CType(Me("EmailSSL"), Boolean)
            End Get
            Set
                Me("EmailSSL") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property EmailTextZusatz As String
            Get
                Return CType(Me("EmailTextZusatz"), String)
            End Get
            Set
                Me("EmailTextZusatz") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("6")> Public Property EtikettBreite As Double
            Get
                Return CType(Me("EtikettBreite"), Double)
            End Get
            Set
                Me("EtikettBreite") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Etikettenformular 1")> Public Property Etikette As String
            Get
                Return CType(Me("Etikette"), String)
            End Get
            Set
                Me("Etikette") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property Etikettendrucker As String
            Get
                Return CType(Me("Etikettendrucker"), String)
            End Get
            Set
                Me("Etikettendrucker") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0.5")> Public Property EtikettLinkerRand As Double
            Get
                Return CType(Me("EtikettLinkerRand"), Double)
            End Get
            Set
                Me("EtikettLinkerRand") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0.5")> Public Property EtikettObererRand As Double
            Get
                Return CType(Me("EtikettObererRand"), Double)
            End Get
            Set
                Me("EtikettObererRand") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Export_Artikelstamm As Boolean
            Get
                Return CType(Me("Export_Artikelstamm"), Boolean)
            End Get
            Set
                Me("Export_Artikelstamm") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Export_Artikelumsaetze As Boolean
            Get
                Return CType(Me("Export_Artikelumsaetze"), Boolean)
            End Get
            Set
                Me("Export_Artikelumsaetze") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Export_Efsta As Boolean
            Get
                Return CType(Me("Export_Efsta"), Boolean)
            End Get
            Set
                Me("Export_Efsta") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Export_Kassenbuch As Boolean
            Get
                Return CType(Me("Export_Kassenbuch"), Boolean)
            End Get
            Set
                Me("Export_Kassenbuch") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Export_Kundendatenbank As Boolean
            Get
                Return CType(Me("Export_Kundendatenbank"), Boolean)
            End Get
            Set
                Me("Export_Kundendatenbank") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Export_Lagerzugaenge As Boolean
            Get
                Return CType(Me("Export_Lagerzugaenge"), Boolean)
            End Get
            Set
                Me("Export_Lagerzugaenge") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Export_Protokoll As Boolean
            Get
                Return CType(Me("Export_Protokoll"), Boolean)
            End Get
            Set
                Me("Export_Protokoll") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Export_Rechnungen As Boolean
            Get
                Return CType(Me("Export_Rechnungen"), Boolean)
            End Get
            Set
                Me("Export_Rechnungen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Export_Tagab As Boolean
            Get
                Return CType(Me("Export_Tagab"), Boolean)
            End Get
            Set
                Me("Export_Tagab") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Export_Zeiterfassung As Boolean
            Get
                Return CType(Me("Export_Zeiterfassung"), Boolean)
            End Get
            Set
                Me("Export_Zeiterfassung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property ExportModus As Integer
            Get
                Return CType(Me("ExportModus"), Integer)
            End Get
            Set
                Me("ExportModus") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property ExportPfad As String
            Get
                Return CType(Me("ExportPfad"), String)
            End Get
            Set
                Me("ExportPfad") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("1024")> Public Property Fensterbreite As Integer
            Get
                Return CType(Me("Fensterbreite"), Integer)
            End Get
            Set
                Me("Fensterbreite") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("768")> Public Property Fensterhoehe As Integer
            Get
                Return CType(Me("Fensterhoehe"), Integer)
            End Get
            Set
                Me("Fensterhoehe") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property FensterMaximiert As Integer
            Get
                Return CType(Me("FensterMaximiert"), Integer)
            End Get
            Set
                Me("FensterMaximiert") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property FensterPosLeft As Integer
            Get
                Return CType(Me("FensterPosLeft"), Integer)
            End Get
            Set
                Me("FensterPosLeft") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property FensterPosTop As Integer
            Get
                Return CType(Me("FensterPosTop"), Integer)
            End Get
            Set
                Me("FensterPosTop") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property FerndisplayAktivierung As Boolean
            Get
                Return CType(Me("FerndisplayAktivierung"), Boolean)
            End Get
            Set
                Me("FerndisplayAktivierung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("3")> Public Property FerndisplayAktualisierungSekunden As Integer
            Get
                Return CType(Me("FerndisplayAktualisierungSekunden"), Integer)
            End Get
            Set
                Me("FerndisplayAktualisierungSekunden") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property FerndisplayBildschirmNummer As Integer
            Get
                Return CType(Me("FerndisplayBildschirmNummer"), Integer)
            End Get
            Set
                Me("FerndisplayBildschirmNummer") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property FerndisplayBonansicht As Integer
            Get
                Return CType(Me("FerndisplayBonansicht"), Integer)
            End Get
            Set
                Me("FerndisplayBonansicht") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property FerndisplayDrucker As String
            Get
                Return CType(Me("FerndisplayDrucker"), String)
            End Get
            Set
                Me("FerndisplayDrucker") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property FerndisplayEineBonreihe As Boolean
            Get
                Return CType(Me("FerndisplayEineBonreihe"), Boolean)
            End Get
            Set
                Me("FerndisplayEineBonreihe") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property FerndisplayEinfacheAnsicht As Boolean
            Get
                Return CType(Me("FerndisplayEinfacheAnsicht"), Boolean)
            End Get
            Set
                Me("FerndisplayEinfacheAnsicht") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Yellow")> Public Property FerndisplayFarbe1 As System.Drawing.Color
            Get
                Return CType(Me("FerndisplayFarbe1"), System.Drawing.Color)
            End Get
            Set
                Me("FerndisplayFarbe1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("OrangeRed")> Public Property FerndisplayFarbe2 As System.Drawing.Color
            Get
                Return CType(Me("FerndisplayFarbe2"), System.Drawing.Color)
            End Get
            Set
                Me("FerndisplayFarbe2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("LightBlue")> Public Property FerndisplayFarbe3 As System.Drawing.Color
            Get
                Return CType(Me("FerndisplayFarbe3"), System.Drawing.Color)
            End Get
            Set
                Me("FerndisplayFarbe3") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("White")> Public Property FerndisplayFarbe4 As System.Drawing.Color
            Get
                Return CType(Me("FerndisplayFarbe4"), System.Drawing.Color)
            End Get
            Set
                Me("FerndisplayFarbe4") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("14")> Public Property FerndisplayFontGroesse As Single
            Get
                Return CType(Me("FerndisplayFontGroesse"), Single)
            End Get
            Set
                Me("FerndisplayFontGroesse") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Microsoft YaHei UI")> Public Property FerndisplayFontName As String
            Get
                Return CType(Me("FerndisplayFontName"), String)
            End Get
            Set
                Me("FerndisplayFontName") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property FerndisplayKeineRahmen As Boolean
            Get
                Return CType(Me("FerndisplayKeineRahmen"), Boolean)
            End Get
            Set
                Me("FerndisplayKeineRahmen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Ferndisplay 1")> Public Property FerndisplayKennung As String
            Get
                Return CType(Me("FerndisplayKennung"), String)
            End Get
            Set
                Me("FerndisplayKennung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property FerndisplayLeerzeile As Boolean
            Get
                Return CType(Me("FerndisplayLeerzeile"), Boolean)
            End Get
            Set
                Me("FerndisplayLeerzeile") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property FerndisplaySortierung As Integer
            Get
                Return CType(Me("FerndisplaySortierung"), Integer)
            End Get
            Set
                Me("FerndisplaySortierung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property FerndisplaySpeisenfolgen As Boolean
            Get
                Return CType(Me("FerndisplaySpeisenfolgen"), Boolean)
            End Get
            Set
                Me("FerndisplaySpeisenfolgen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("5")> Public Property FerndisplayZeitspanne1 As Integer
            Get
                Return CType(Me("FerndisplayZeitspanne1"), Integer)
            End Get
            Set
                Me("FerndisplayZeitspanne1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("10")> Public Property FerndisplayZeitspanne2 As Integer
            Get
                Return CType(Me("FerndisplayZeitspanne2"), Integer)
            End Get
            Set
                Me("FerndisplayZeitspanne2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property FerndisplayZweiStunden As Boolean
            Get
                Return CType(Me("FerndisplayZweiStunden"), Boolean)
            End Get
            Set
                Me("FerndisplayZweiStunden") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property FingerprintAktiv As Boolean
            Get
                Return CType(Me("FingerprintAktiv"), Boolean)
            End Get
            Set
                Me("FingerprintAktiv") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property FingerPrintPiepTon As Boolean
            Get
                Return CType(Me("FingerPrintPiepTon"), Boolean)
            End Get
            Set
                Me("FingerPrintPiepTon") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property FingerPrintReaderSeriennummer As String
            Get
                Return CType(Me("FingerPrintReaderSeriennummer"), String)
            End Get
            Set
                Me("FingerPrintReaderSeriennummer") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property FingerPrintWarnTon As Boolean
            Get
                Return CType(Me("FingerPrintWarnTon"), Boolean)
            End Get
            Set
                Me("FingerPrintWarnTon") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property FiskalnummerAlsBarcode As Boolean
            Get
                Return CType(Me("FiskalnummerAlsBarcode"), Boolean)
            End Get
            Set
                Me("FiskalnummerAlsBarcode") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property FlexX_Datenverzeichnis As String
            Get
                Return CType(Me("FlexX_Datenverzeichnis"), String)
            End Get
            Set
                Me("FlexX_Datenverzeichnis") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property FTPBenutzer As String
            Get
                Return CType(Me("FTPBenutzer"), String)
            End Get
            Set
                Me("FTPBenutzer") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property FTPHostOrdner As String
            Get
                Return CType(Me("FTPHostOrdner"), String)
            End Get
            Set
                Me("FTPHostOrdner") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property FTPPasswort As String
            Get
                Return CType(Me("FTPPasswort"), String)
            End Get
            Set
                Me("FTPPasswort") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("ftp://127.0.0.1")> Public Property FTPServer As String
            Get
                Return CType(Me("FTPServer"), String)
            End Get
            Set
                Me("FTPServer") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property FuenfRappenRundung As Boolean
            Get
                Return CType(Me("FuenfRappenRundung"), Boolean)
            End Get
            Set
                Me("FuenfRappenRundung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Funktionsebeneautomatischaktualisieren As Boolean
            Get
                Return CType(Me("Funktionsebeneautomatischaktualisieren"), Boolean)
            End Get
            Set
                Me("Funktionsebeneautomatischaktualisieren") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property GanzZahligePunkte As Boolean
            Get
                Return CType(Me("GanzZahligePunkte"), Boolean)
            End Get
            Set
                Me("GanzZahligePunkte") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property GarderobenText As String
            Get
                Return CType(Me("GarderobenText"), String)
            End Get
            Set
                Me("GarderobenText") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Garderobentextandrucken As Boolean
            Get
                Return CType(Me("Garderobentextandrucken"), Boolean)
            End Get
            Set
                Me("Garderobentextandrucken") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property GeplantePreiseDatum1 As String
            Get
                Return CType(Me("GeplantePreiseDatum1"), String)
            End Get
            Set
                Me("GeplantePreiseDatum1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property GeplantePreiseDatum6 As String
            Get
                Return CType(Me("GeplantePreiseDatum6"), String)
            End Get
            Set
                Me("GeplantePreiseDatum6") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property GeplantePreiseHinweis As String
            Get
                Return CType(Me("GeplantePreiseHinweis"), String)
            End Get
            Set
                Me("GeplantePreiseHinweis") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property GutscheinAusblenden As Boolean
            Get
                Return CType(Me("GutscheinAusblenden"), Boolean)
            End Get
            Set
                Me("GutscheinAusblenden") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Gutscheininfo As Boolean
            Get
                Return CType(Me("Gutscheininfo"), Boolean)
            End Get
            Set
                Me("Gutscheininfo") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property Handelskassenmodus As Integer
            Get
                Return CType(Me("Handelskassenmodus"), Integer)
            End Get
            Set
                Me("Handelskassenmodus") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("4")> Public Property HandschriftlichStrichstaerke As Integer
            Get
                Return CType(Me("HandschriftlichStrichstaerke"), Integer)
            End Get
            Set
                Me("HandschriftlichStrichstaerke") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property Hintergrundbild As String
            Get
                Return CType(Me("Hintergrundbild"), String)
            End Get
            Set
                Me("Hintergrundbild") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Hotelsoftwareanbindung As Boolean
            Get
                Return CType(Me("Hotelsoftwareanbindung"), Boolean)
            End Get
            Set
                Me("Hotelsoftwareanbindung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property HotelsoftwareSchnittstellenArt As String
            Get
                Return CType(Me("HotelsoftwareSchnittstellenArt"), String)
            End Get
            Set
                Me("HotelsoftwareSchnittstellenArt") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property HotelsoftwareSyncPfad As String
            Get
                Return CType(Me("HotelsoftwareSyncPfad"), String)
            End Get
            Set
                Me("HotelsoftwareSyncPfad") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property IconsZeigen As Boolean
            Get
                Return CType(Me("IconsZeigen"), Boolean)
            End Get
            Set
                Me("IconsZeigen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property ImmerAngemeldet As Integer
            Get
                Return CType(Me("ImmerAngemeldet"), Integer)
            End Get
            Set
                Me("ImmerAngemeldet") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ImmerNurEinArtikel As Boolean
            Get
                Return CType(Me("ImmerNurEinArtikel"), Boolean)
            End Get
            Set
                Me("ImmerNurEinArtikel") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property ImportDatei As String
            Get
                Return CType(Me("ImportDatei"), String)
            End Get
            Set
                Me("ImportDatei") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property InfoArtikelAddieren As Boolean
            Get
                Return CType(Me("InfoArtikelAddieren"), Boolean)
            End Get
            Set
                Me("InfoArtikelAddieren") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property KasseGesperrtBild As String
            Get
                Return CType(Me("KasseGesperrtBild"), String)
            End Get
            Set
                Me("KasseGesperrtBild") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property KassenbuchAktiv As Boolean
            Get
                Return CType(Me("KassenbuchAktiv"), Boolean)
            End Get
            Set
                Me("KassenbuchAktiv") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property KassenbuchInternVerbunden As Boolean
            Get
                Return CType(Me("KassenbuchInternVerbunden"), Boolean)
            End Get
            Set
                Me("KassenbuchInternVerbunden") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property KassenbuchZusammenfassen As Boolean
            Get
                Return CType(Me("KassenbuchZusammenfassen"), Boolean)
            End Get
            Set
                Me("KassenbuchZusammenfassen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property KassenLadeAktiv As Boolean
            Get
                Return CType(Me("KassenLadeAktiv"), Boolean)
            End Get
            Set
                Me("KassenLadeAktiv") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property KassenLadeDrucker As String
            Get
                Return CType(Me("KassenLadeDrucker"), String)
            End Get
            Set
                Me("KassenLadeDrucker") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property KassenLadePort As String
            Get
                Return CType(Me("KassenLadePort"), String)
            End Get
            Set
                Me("KassenLadePort") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property KassenLadeTyp As Integer
            Get
                Return CType(Me("KassenLadeTyp"), Integer)
            End Get
            Set
                Me("KassenLadeTyp") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property KassenNrPrefixAusgabe As Integer
            Get
                Return CType(Me("KassenNrPrefixAusgabe"), Integer)
            End Get
            Set
                Me("KassenNrPrefixAusgabe") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property KeinBelegUnter30 As Boolean
            Get
                Return CType(Me("KeinBelegUnter30"), Boolean)
            End Get
            Set
                Me("KeinBelegUnter30") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property KeineNegativMengen As Boolean
            Get
                Return CType(Me("KeineNegativMengen"), Boolean)
            End Get
            Set
                Me("KeineNegativMengen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property KeineRahmenAufTouchTasten As Boolean
            Get
                Return CType(Me("KeineRahmenAufTouchTasten"), Boolean)
            End Get
            Set
                Me("KeineRahmenAufTouchTasten") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property KeineTischSperre As Boolean
            Get
                Return CType(Me("KeineTischSperre"), Boolean)
            End Get
            Set
                Me("KeineTischSperre") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property keinStandardbild As Boolean
            Get
                Return CType(Me("keinStandardbild"), Boolean)
            End Get
            Set
                Me("keinStandardbild") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property KundenDisplayAktiv As Boolean
            Get
                Return CType(Me("KundenDisplayAktiv"), Boolean)
            End Get
            Set
                Me("KundenDisplayAktiv") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property KundenDisplayArt As Integer
            Get
                Return CType(Me("KundenDisplayArt"), Integer)
            End Get
            Set
                Me("KundenDisplayArt") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property KundenDisplayComPort As String
            Get
                Return CType(Me("KundenDisplayComPort"), String)
            End Get
            Set
                Me("KundenDisplayComPort") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Herzlich Willkommen")> Public Property KundenDisplayZeile1 As String
            Get
                Return CType(Me("KundenDisplayZeile1"), String)
            End Get
            Set
                Me("KundenDisplayZeile1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property KundenDisplayZeile2 As String
            Get
                Return CType(Me("KundenDisplayZeile2"), String)
            End Get
            Set
                Me("KundenDisplayZeile2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Kundenfreifeld As Boolean
            Get
                Return CType(Me("Kundenfreifeld"), Boolean)
            End Get
            Set
                Me("Kundenfreifeld") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property Lagerstandswarnung As Integer
            Get
                Return CType(Me("Lagerstandswarnung"), Integer)
            End Get
            Set
                Me("Lagerstandswarnung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("2000-01-01")> Public Property LetzteDatensicherung As Date
            Get
                Return CType(Me("LetzteDatensicherung"), Date)
            End Get
            Set
                Me("LetzteDatensicherung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property LetzterEmailEmpfaenger As String
            Get
                Return CType(Me("LetzterEmailEmpfaenger"), String)
            End Get
            Set
                Me("LetzterEmailEmpfaenger") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ListModusFill As Boolean
            Get
                Return CType(Me("ListModusFill"), Boolean)
            End Get
            Set
                Me("ListModusFill") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("http://127.0.0.1:8078/lizenzabgleich")> Public Property LizenzServerURL As String
            Get
                Return CType(Me("LizenzServerURL"), String)
            End Get
            Set
                Me("LizenzServerURL") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("2001")> Public Property MaxTischAnzahlEver As Integer
            Get
                Return CType(Me("MaxTischAnzahlEver"), Integer)
            End Get
            Set
                Me("MaxTischAnzahlEver") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("255")> Public Property MaxZeichenAmBericht As Integer
            Get
                Return CType(Me("MaxZeichenAmBericht"), Integer)
            End Get
            Set
                Me("MaxZeichenAmBericht") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property MehrWenigerMultiplikator As Double
            Get
                Return CType(Me("MehrWenigerMultiplikator"), Double)
            End Get
            Set
                Me("MehrWenigerMultiplikator") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property MergePortAdressenSpeichern As Boolean
            Get
                Return CType(Me("MergePortAdressenSpeichern"), Boolean)
            End Get
            Set
                Me("MergePortAdressenSpeichern") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property MergePortAktiv As Boolean
            Get
                Return CType(Me("MergePortAktiv"), Boolean)
            End Get
            Set
                Me("MergePortAktiv") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property MergePortAPI As String
            Get
                Return CType(Me("MergePortAPI"), String)
            End Get
            Set
                Me("MergePortAPI") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("http://127.0.0.1:8079/v4/pos/orders")> Public Property MergePortURL As String
            Get
                Return CType(Me("MergePortURL"), String)
            End Get
            Set
                Me("MergePortURL") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property MergePortArtikelSteuersatz As Double
            Get
                Return CType(Me("MergePortArtikelSteuersatz"), Double)
            End Get
            Set
                Me("MergePortArtikelSteuersatz") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property MergePortBestellZetteldrucker As String
            Get
                Return CType(Me("MergePortBestellZetteldrucker"), String)
            End Get
            Set
                Me("MergePortBestellZetteldrucker") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property MergePortBestellZetteldrucker1 As String
            Get
                Return CType(Me("MergePortBestellZetteldrucker1"), String)
            End Get
            Set
                Me("MergePortBestellZetteldrucker1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property MergePortBestellZetteldrucker2 As String
            Get
                Return CType(Me("MergePortBestellZetteldrucker2"), String)
            End Get
            Set
                Me("MergePortBestellZetteldrucker2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property MergePortDruckeInterneBelege As Boolean
            Get
                Return CType(Me("MergePortDruckeInterneBelege"), Boolean)
            End Get
            Set
                Me("MergePortDruckeInterneBelege") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property MergePortDruckeNeueBestellungenAutomatisch As Boolean
            Get
                Return CType(Me("MergePortDruckeNeueBestellungenAutomatisch"), Boolean)
            End Get
            Set
                Me("MergePortDruckeNeueBestellungenAutomatisch") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property MergePortModulaktivierung As String
            Get
                Return CType(Me("MergePortModulaktivierung"), String)
            End Get
            Set
                Me("MergePortModulaktivierung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("40")> Public Property MergePortVerzoegerung As Integer
            Get
                Return CType(Me("MergePortVerzoegerung"), Integer)
            End Get
            Set
                Me("MergePortVerzoegerung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property MergePortZahlartCard As Integer
            Get
                Return CType(Me("MergePortZahlartCard"), Integer)
            End Get
            Set
                Me("MergePortZahlartCard") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property MergePortZahlartCash As Integer
            Get
                Return CType(Me("MergePortZahlartCash"), Integer)
            End Get
            Set
                Me("MergePortZahlartCash") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property MergePortZahlartPlattform As Integer
            Get
                Return CType(Me("MergePortZahlartPlattform"), Integer)
            End Get
            Set
                Me("MergePortZahlartPlattform") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property MinusPositionStreichen As Boolean
            Get
                Return CType(Me("MinusPositionStreichen"), Boolean)
            End Get
            Set
                Me("MinusPositionStreichen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property MobileIsSmart As Boolean
            Get
                Return CType(Me("MobileIsSmart"), Boolean)
            End Get
            Set
                Me("MobileIsSmart") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ModifikationenInHandelskasse As Boolean
            Get
                Return CType(Me("ModifikationenInHandelskasse"), Boolean)
            End Get
            Set
                Me("ModifikationenInHandelskasse") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("1028")> Public Property Modifizieren_left As Integer
            Get
                Return CType(Me("Modifizieren_left"), Integer)
            End Get
            Set
                Me("Modifizieren_left") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("127")> Public Property Modifizieren_top As Integer
            Get
                Return CType(Me("Modifizieren_top"), Integer)
            End Get
            Set
                Me("Modifizieren_top") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property Modulerweiterungen As String
            Get
                Return CType(Me("Modulerweiterungen"), String)
            End Get
            Set
                Me("Modulerweiterungen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property NachInfodruckAussteigen As Boolean
            Get
                Return CType(Me("NachInfodruckAussteigen"), Boolean)
            End Get
            Set
                Me("NachInfodruckAussteigen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property NachPersonenanzahlFragen As Boolean
            Get
                Return CType(Me("NachPersonenanzahlFragen"), Boolean)
            End Get
            Set
                Me("NachPersonenanzahlFragen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property NettoAufRechnung As Boolean
            Get
                Return CType(Me("NettoAufRechnung"), Boolean)
            End Get
            Set
                Me("NettoAufRechnung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property nichtbeendet As Boolean
            Get
                Return CType(Me("nichtbeendet"), Boolean)
            End Get
            Set
                Me("nichtbeendet") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property NoMausModus As Boolean
            Get
                Return CType(Me("NoMausModus"), Boolean)
            End Get
            Set
                Me("NoMausModus") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property NullMengenAusblenden As Boolean
            Get
                Return CType(Me("NullMengenAusblenden"), Boolean)
            End Get
            Set
                Me("NullMengenAusblenden") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property NullPreisArtikelNichtdrucken As Boolean
            Get
                Return CType(Me("NullPreisArtikelNichtdrucken"), Boolean)
            End Get
            Set
                Me("NullPreisArtikelNichtdrucken") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property NullPreisInfoartikelNichtdrucken As Boolean
            Get
                Return CType(Me("NullPreisInfoartikelNichtdrucken"), Boolean)
            End Get
            Set
                Me("NullPreisInfoartikelNichtdrucken") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property NurArtikelMitGebindeZeigen As Boolean
            Get
                Return CType(Me("NurArtikelMitGebindeZeigen"), Boolean)
            End Get
            Set
                Me("NurArtikelMitGebindeZeigen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property NurSlideShow As Boolean
            Get
                Return CType(Me("NurSlideShow"), Boolean)
            End Get
            Set
                Me("NurSlideShow") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property OffeneTischeAmTagesabschluss As Boolean
            Get
                Return CType(Me("OffeneTischeAmTagesabschluss"), Boolean)
            End Get
            Set
                Me("OffeneTischeAmTagesabschluss") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property OnlineShopCSV As Boolean
            Get
                Return CType(Me("OnlineShopCSV"), Boolean)
            End Get
            Set
                Me("OnlineShopCSV") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property OnlineShopNurBilder As Boolean
            Get
                Return CType(Me("OnlineShopNurBilder"), Boolean)
            End Get
            Set
                Me("OnlineShopNurBilder") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property PDAMehrTastenOpfern As Boolean
            Get
                Return CType(Me("PDAMehrTastenOpfern"), Boolean)
            End Get
            Set
                Me("PDAMehrTastenOpfern") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property PDAPlan1 As String
            Get
                Return CType(Me("PDAPlan1"), String)
            End Get
            Set
                Me("PDAPlan1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property PDAPlan2 As String
            Get
                Return CType(Me("PDAPlan2"), String)
            End Get
            Set
                Me("PDAPlan2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property PDAPlan3 As String
            Get
                Return CType(Me("PDAPlan3"), String)
            End Get
            Set
                Me("PDAPlan3") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property PDAPlan4 As String
            Get
                Return CType(Me("PDAPlan4"), String)
            End Get
            Set
                Me("PDAPlan4") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property PDASplittEbene As Integer
            Get
                Return CType(Me("PDASplittEbene"), Integer)
            End Get
            Set
                Me("PDASplittEbene") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property PDASyncNetzwerkwarnung As Boolean
            Get
                Return CType(Me("PDASyncNetzwerkwarnung"), Boolean)
            End Get
            Set
                Me("PDASyncNetzwerkwarnung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property PDATastenOpfern As Boolean
            Get
                Return CType(Me("PDATastenOpfern"), Boolean)
            End Get
            Set
                Me("PDATastenOpfern") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property PDFExtern As Boolean
            Get
                Return CType(Me("PDFExtern"), Boolean)
            End Get
            Set
                Me("PDFExtern") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Preis 2")> Public Property PreisBezeichnung2 As String
            Get
                Return CType(Me("PreisBezeichnung2"), String)
            End Get
            Set
                Me("PreisBezeichnung2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Preis 3")> Public Property PreisBezeichnung3 As String
            Get
                Return CType(Me("PreisBezeichnung3"), String)
            End Get
            Set
                Me("PreisBezeichnung3") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Preis 4")> Public Property PreisBezeichnung4 As String
            Get
                Return CType(Me("PreisBezeichnung4"), String)
            End Get
            Set
                Me("PreisBezeichnung4") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Preis 5")> Public Property PreisBezeichnung5 As String
            Get
                Return CType(Me("PreisBezeichnung5"), String)
            End Get
            Set
                Me("PreisBezeichnung5") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("1")> Public Property PrintScale As Double
            Get
                Return CType(Me("PrintScale"), Double)
            End Get
            Set
                Me("PrintScale") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property ProduktVersion As String
            Get
                Return CType(Me("ProduktVersion"), String)
            End Get
            Set
                Me("ProduktVersion") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property Programmseriennummer As String
            Get
                Return CType(Me("Programmseriennummer"), String)
            End Get
            Set
                Me("Programmseriennummer") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property ProzenteZuletztVerwendet As Double
            Get
                Return CType(Me("ProzenteZuletztVerwendet"), Double)
            End Get
            Set
                Me("ProzenteZuletztVerwendet") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("3")> Public Property QRCodeSize As Double
            Get
                Return CType(Me("QRCodeSize"), Double)
            End Get
            Set
                Me("QRCodeSize") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property RechnungBCC As Boolean
            Get
                Return CType(Me("RechnungBCC"), Boolean)
            End Get
            Set
                Me("RechnungBCC") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property RechnungCC As Boolean
            Get
                Return CType(Me("RechnungCC"), Boolean)
            End Get
            Set
                Me("RechnungCC") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("True")> Public Property RennerPenner As Boolean
            Get
                Return CType(Me("RennerPenner"), Boolean)
            End Get
            Set
                Me("RennerPenner") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ReserveCode2Ignorieren As Boolean
            Get
                Return CType(Me("ReserveCode2Ignorieren"), Boolean)
            End Get
            Set
                Me("ReserveCode2Ignorieren") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property RestartBit As Boolean
            Get
                Return CType(Me("RestartBit"), Boolean)
            End Get
            Set
                Me("RestartBit") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Revierzwangwarnung As Boolean
            Get
                Return CType(Me("Revierzwangwarnung"), Boolean)
            End Get
            Set
                Me("Revierzwangwarnung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("9600")> Public Property RS232_Baudrate As Integer
            Get
                Return CType(Me("RS232_Baudrate"), Integer)
            End Get
            Set
                Me("RS232_Baudrate") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("COM1")> Public Property RS232_ComPort As String
            Get
                Return CType(Me("RS232_ComPort"), String)
            End Get
            Set
                Me("RS232_ComPort") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property RS232_Kellnerschloss As Boolean
            Get
                Return CType(Me("RS232_Kellnerschloss"), Boolean)
            End Get
            Set
                Me("RS232_Kellnerschloss") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property SchluesselAbziehCodeIndividuell As String
            Get
                Return CType(Me("SchluesselAbziehCodeIndividuell"), String)
            End Get
            Set
                Me("SchluesselAbziehCodeIndividuell") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property SchluesselAbziehenIgnorieren As Boolean
            Get
                Return CType(Me("SchluesselAbziehenIgnorieren"), Boolean)
            End Get
            Set
                Me("SchluesselAbziehenIgnorieren") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property Schlusstext As String
            Get
                Return CType(Me("Schlusstext"), String)
            End Get
            Set
                Me("Schlusstext") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property SchnelleBenutzerumschaltung As Boolean
            Get
                Return CType(Me("SchnelleBenutzerumschaltung"), Boolean)
            End Get
            Set
                Me("SchnelleBenutzerumschaltung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property showFerndisplayMengen As Boolean
            Get
                Return CType(Me("showFerndisplayMengen"), Boolean)
            End Get
            Set
                Me("showFerndisplayMengen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property SMARTDevice1 As Integer
            Get
                Return CType(Me("SMARTDevice1"), Integer)
            End Get
            Set
                Me("SMARTDevice1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property SMARTDevice2 As Integer
            Get
                Return CType(Me("SMARTDevice2"), Integer)
            End Get
            Set
                Me("SMARTDevice2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property SMARTDevice3 As Integer
            Get
                Return CType(Me("SMARTDevice3"), Integer)
            End Get
            Set
                Me("SMARTDevice3") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property SMARTDrucker1 As String
            Get
                Return CType(Me("SMARTDrucker1"), String)
            End Get
            Set
                Me("SMARTDrucker1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property SMARTDrucker2 As String
            Get
                Return CType(Me("SMARTDrucker2"), String)
            End Get
            Set
                Me("SMARTDrucker2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property SMARTDrucker3 As String
            Get
                Return CType(Me("SMARTDrucker3"), String)
            End Get
            Set
                Me("SMARTDrucker3") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("127.0.0.1")> Public Property SMARTIP1 As String
            Get
                Return CType(Me("SMARTIP1"), String)
            End Get
            Set
                Me("SMARTIP1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property SMARTIP2 As String
            Get
                Return CType(Me("SMARTIP2"), String)
            End Get
            Set
                Me("SMARTIP2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property SMARTIP3 As String
            Get
                Return CType(Me("SMARTIP3"), String)
            End Get
            Set
                Me("SMARTIP3") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property SMSAbsender As String
            Get
                Return CType(Me("SMSAbsender"), String)
            End Get
            Set
                Me("SMSAbsender") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property SMSAPI As String
            Get
                Return CType(Me("SMSAPI"), String)
            End Get
            Set
                Me("SMSAPI") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("00:00:00")> Public Property SMSBerichtUhrzeit As String
            Get
                Return CType(Me("SMSBerichtUhrzeit"), String)
            End Get
            Set
                Me("SMSBerichtUhrzeit") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property SMSEmpfaenger As String
            Get
                Return CType(Me("SMSEmpfaenger"), String)
            End Get
            Set
                Me("SMSEmpfaenger") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property SMSPeriode As Boolean
            Get
                Return CType(Me("SMSPeriode"), Boolean)
            End Get
            Set
                Me("SMSPeriode") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("http://127.0.0.1:8077/api/sms")> Public Property SMSServerURL As String
            Get
                Return CType(Me("SMSServerURL"), String)
            End Get
            Set
                Me("SMSServerURL") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property SMSTagab As Boolean
            Get
                Return CType(Me("SMSTagab"), Boolean)
            End Get
            Set
                Me("SMSTagab") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property sound As Integer
            Get
                Return CType(Me("sound"), Integer)
            End Get
            Set
                Me("sound") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property SpeedTestResult As Integer
            Get
                Return CType(Me("SpeedTestResult"), Integer)
            End Get
            Set
                Me("SpeedTestResult") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("-")> Public Property SpeisenaenderungsKuerzel As String
            Get
                Return CType(Me("SpeisenaenderungsKuerzel"), String)
            End Get
            Set
                Me("SpeisenaenderungsKuerzel") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property SplittBereich As Integer
            Get
                Return CType(Me("SplittBereich"), Integer)
            End Get
            Set
                Me("SplittBereich") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property SplittEbene As Integer
            Get
                Return CType(Me("SplittEbene"), Integer)
            End Get
            Set
                Me("SplittEbene") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property SpoolerCheck As Boolean
            Get
                Return CType(Me("SpoolerCheck"), Boolean)
            End Get
            Set
                Me("SpoolerCheck") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property StandardFarbSchema As Integer
            Get
                Return CType(Me("StandardFarbSchema"), Integer)
            End Get
            Set
                Me("StandardFarbSchema") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property StandardSchriftartBold As Boolean
            Get
                Return CType(Me("StandardSchriftartBold"), Boolean)
            End Get
            Set
                Me("StandardSchriftartBold") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("10")> Public Property StandardSchriftartGroesse As Single
            Get
                Return CType(Me("StandardSchriftartGroesse"), Single)
            End Get
            Set
                Me("StandardSchriftartGroesse") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Microsoft Sans Serif")> Public Property StandardSchriftartName As String
            Get
                Return CType(Me("StandardSchriftartName"), String)
            End Get
            Set
                Me("StandardSchriftartName") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("3")> Public Property Standardstartebene As Integer
            Get
                Return CType(Me("Standardstartebene"), Integer)
            End Get
            Set
                Me("Standardstartebene") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property Stationskennung As String
            Get
                Return CType(Me("Stationskennung"), String)
            End Get
            Set
                Me("Stationskennung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property Steuersatz1 As Double
            Get
                Return CType(Me("Steuersatz1"), Double)
            End Get
            Set
                Me("Steuersatz1") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property Steuersatz2 As Double
            Get
                Return CType(Me("Steuersatz2"), Double)
            End Get
            Set
                Me("Steuersatz2") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property Steuersatz3 As Double
            Get
                Return CType(Me("Steuersatz3"), Double)
            End Get
            Set
                Me("Steuersatz3") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property Steuersatz4 As Double
            Get
                Return CType(Me("Steuersatz4"), Double)
            End Get
            Set
                Me("Steuersatz4") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property SteuersatzFuerAufladung As Double
            Get
                Return CType(Me("SteuersatzFuerAufladung"), Double)
            End Get
            Set
                Me("SteuersatzFuerAufladung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property SteuersatzFuerPunkte As Double
            Get
                Return CType(Me("SteuersatzFuerPunkte"), Double)
            End Get
            Set
                Me("SteuersatzFuerPunkte") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Stornogrund As Boolean
            Get
                Return CType(Me("Stornogrund"), Boolean)
            End Get
            Set
                Me("Stornogrund") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Strichliert As Boolean
            Get
                Return CType(Me("Strichliert"), Boolean)
            End Get
            Set
                Me("Strichliert") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Systemzeitpruefung As Boolean
            Get
                Return CType(Me("Systemzeitpruefung"), Boolean)
            End Get
            Set
                Me("Systemzeitpruefung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property TagAbDrucker As String
            Get
                Return CType(Me("TagAbDrucker"), String)
            End Get
            Set
                Me("TagAbDrucker") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property TagAbDruckerA4 As String
            Get
                Return CType(Me("TagAbDruckerA4"), String)
            End Get
            Set
                Me("TagAbDruckerA4") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property TagAbDruckerBon As String
            Get
                Return CType(Me("TagAbDruckerBon"), String)
            End Get
            Set
                Me("TagAbDruckerBon") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("00:01")> Public Property TagesEnde As String
            Get
                Return CType(Me("TagesEnde"), String)
            End Get
            Set
                Me("TagesEnde") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("5555")> Public Property TCPPort As Integer
            Get
                Return CType(Me("TCPPort"), Integer)
            End Get
            Set
                Me("TCPPort") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property TelefonAufA4 As Boolean
            Get
                Return CType(Me("TelefonAufA4"), Boolean)
            End Get
            Set
                Me("TelefonAufA4") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property TestSignaturBeiProgrammstart As Boolean
            Get
                Return CType(Me("TestSignaturBeiProgrammstart"), Boolean)
            End Get
            Set
                Me("TestSignaturBeiProgrammstart") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Tischanmeldungerforderlich As Boolean
            Get
                Return CType(Me("Tischanmeldungerforderlich"), Boolean)
            End Get
            Set
                Me("Tischanmeldungerforderlich") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("110")> Public Property TischButtonBreite As Integer
            Get
                Return CType(Me("TischButtonBreite"), Integer)
            End Get
            Set
                Me("TischButtonBreite") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("110")> Public Property TischButtonGroesseB As Integer
            Get
                Return CType(Me("TischButtonGroesseB"), Integer)
            End Get
            Set
                Me("TischButtonGroesseB") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("77")> Public Property TischButtonGroesseH As Integer
            Get
                Return CType(Me("TischButtonGroesseH"), Integer)
            End Get
            Set
                Me("TischButtonGroesseH") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("360")> Public Property TischButtonGroesseHilfe As Integer
            Get
                Return CType(Me("TischButtonGroesseHilfe"), Integer)
            End Get
            Set
                Me("TischButtonGroesseHilfe") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("64")> Public Property TischButtonHoehe As Integer
            Get
                Return CType(Me("TischButtonHoehe"), Integer)
            End Get
            Set
                Me("TischButtonHoehe") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("4")> Public Property TischButtonsFontSize As Integer
            Get
                Return CType(Me("TischButtonsFontSize"), Integer)
            End Get
            Set
                Me("TischButtonsFontSize") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("15")> Public Property TischInaktivitaetsZeit As Integer
            Get
                Return CType(Me("TischInaktivitaetsZeit"), Integer)
            End Get
            Set
                Me("TischInaktivitaetsZeit") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property TischnNummernOffsetHandelsModus As Integer
            Get
                Return CType(Me("TischnNummernOffsetHandelsModus"), Integer)
            End Get
            Set
                Me("TischnNummernOffsetHandelsModus") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Microsoft Sans Serif")> Public Property TischplanFont As String
            Get
                Return CType(Me("TischplanFont"), String)
            End Get
            Set
                Me("TischplanFont") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property TischplanFontBold As Boolean
            Get
                Return CType(Me("TischplanFontBold"), Boolean)
            End Get
            Set
                Me("TischplanFontBold") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("10")> Public Property TischplanFontSize As String
            Get
                Return CType(Me("TischplanFontSize"), String)
            End Get
            Set
                Me("TischplanFontSize") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Control")> Public Property TischPlanHGColor As System.Drawing.Color
            Get
                Return CType(Me("TischPlanHGColor"), System.Drawing.Color)
            End Get
            Set
                Me("TischPlanHGColor") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("White")> Public Property TischPlanVGColor As System.Drawing.Color
            Get
                Return CType(Me("TischPlanVGColor"), System.Drawing.Color)
            End Get
            Set
                Me("TischPlanVGColor") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Touchbeep As Boolean
            Get
                Return CType(Me("Touchbeep"), Boolean)
            End Get
            Set
                Me("Touchbeep") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("1000")> Public Property Touchbeepfrequenz As Integer
            Get
                Return CType(Me("Touchbeepfrequenz"), Integer)
            End Get
            Set
                Me("Touchbeepfrequenz") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property TouchLayout As String
            Get
                Return CType(Me("TouchLayout"), String)
            End Get
            Set
                Me("TouchLayout") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("Touchlayout Set Standard")> Public Property TouchLayoutName As String
            Get
                Return CType(Me("TouchLayoutName"), String)
            End Get
            Set
                Me("TouchLayoutName") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("255, 255, 128")> Public Property TouchTastenFarbe As System.Drawing.Color
            Get
                Return CType(Me("TouchTastenFarbe"), System.Drawing.Color)
            End Get
            Set
                Me("TouchTastenFarbe") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property TSEDatenSichern As Boolean
            Get
                Return CType(Me("TSEDatenSichern"), Boolean)
            End Get
            Set
                Me("TSEDatenSichern") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("26")> Public Property VirtuelleKundenanzeigeFontSize As Integer
            Get
                Return CType(Me("VirtuelleKundenanzeigeFontSize"), Integer)
            End Get
            Set
                Me("VirtuelleKundenanzeigeFontSize") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("192")> Public Property VirtuelleKundenanzeigeHeight As Integer
            Get
                Return CType(Me("VirtuelleKundenanzeigeHeight"), Integer)
            End Get
            Set
                Me("VirtuelleKundenanzeigeHeight") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("10")> Public Property VirtuelleKundenanzeigeLeft As Integer
            Get
                Return CType(Me("VirtuelleKundenanzeigeLeft"), Integer)
            End Get
            Set
                Me("VirtuelleKundenanzeigeLeft") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("10")> Public Property VirtuelleKundenanzeigeTop As Integer
            Get
                Return CType(Me("VirtuelleKundenanzeigeTop"), Integer)
            End Get
            Set
                Me("VirtuelleKundenanzeigeTop") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("778")> Public Property VirtuelleKundenanzeigeWidth As Integer
            Get
                Return CType(Me("VirtuelleKundenanzeigeWidth"), Integer)
            End Get
            Set
                Me("VirtuelleKundenanzeigeWidth") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("EUR")> Public Property Waehrungskuerzel As String
            Get
                Return CType(Me("Waehrungskuerzel"), String)
            End Get
            Set
                Me("Waehrungskuerzel") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property WelcherPlanIstAktiv As Integer
            Get
                Return CType(Me("WelcherPlanIstAktiv"), Integer)
            End Get
            Set
                Me("WelcherPlanIstAktiv") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Windows11ButtonsNichtZeigen As Boolean
            Get
                Return CType(Me("Windows11ButtonsNichtZeigen"), Boolean)
            End Get
            Set
                Me("Windows11ButtonsNichtZeigen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property WIX_ExakteStueckzahlen As Boolean
            Get
                Return CType(Me("WIX_ExakteStueckzahlen"), Boolean)
            End Get
            Set
                Me("WIX_ExakteStueckzahlen") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property WIX_OutOfStock As Boolean
            Get
                Return CType(Me("WIX_OutOfStock"), Boolean)
            End Get
            Set
                Me("WIX_OutOfStock") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property WIX_URL As String
            Get
                Return CType(Me("WIX_URL"), String)
            End Get
            Set
                Me("WIX_URL") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property WIX_Verfuegbarkeiten As Boolean
            Get
                Return CType(Me("WIX_Verfuegbarkeiten"), Boolean)
            End Get
            Set
                Me("WIX_Verfuegbarkeiten") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property XPLOREKeineAusgabenummern As Boolean
            Get
                Return CType(Me("XPLOREKeineAusgabenummern"), Boolean)
            End Get
            Set
                Me("XPLOREKeineAusgabenummern") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ZaehlfunktionInfobeleg As Boolean
            Get
                Return CType(Me("ZaehlfunktionInfobeleg"), Boolean)
            End Get
            Set
                Me("ZaehlfunktionInfobeleg") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ZahlenBlockFixiert As Boolean
            Get
                Return CType(Me("ZahlenBlockFixiert"), Boolean)
            End Get
            Set
                Me("ZahlenBlockFixiert") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ZeigeGesamtPreis As Boolean
            Get
                Return CType(Me("ZeigeGesamtPreis"), Boolean)
            End Get
            Set
                Me("ZeigeGesamtPreis") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ZeigePDAFertig As Boolean
            Get
                Return CType(Me("ZeigePDAFertig"), Boolean)
            End Get
            Set
                Me("ZeigePDAFertig") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property Ziffernblock_left As Integer
            Get
                Return CType(Me("Ziffernblock_left"), Integer)
            End Get
            Set
                Me("Ziffernblock_left") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("0")> Public Property Ziffernblock_top As Integer
            Get
                Return CType(Me("Ziffernblock_top"), Integer)
            End Get
            Set
                Me("Ziffernblock_top") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ZiffernblockVisible As Boolean
            Get
                Return CType(Me("ZiffernblockVisible"), Boolean)
            End Get
            Set
                Me("ZiffernblockVisible") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property ZVT_Modulaktivierung As Boolean
            Get
                Return CType(Me("ZVT_Modulaktivierung"), Boolean)
            End Get
            Set
                Me("ZVT_Modulaktivierung") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("False")> Public Property Zweitwaehrungaktiv As Boolean
            Get
                Return CType(Me("Zweitwaehrungaktiv"), Boolean)
            End Get
            Set
                Me("Zweitwaehrungaktiv") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("1")> Public Property ZweitwaehrungFaktor As Double
            Get
                Return CType(Me("ZweitwaehrungFaktor"), Double)
            End Get
            Set
                Me("ZweitwaehrungFaktor") = value
            End Set
        End Property
        <UserScopedSetting(), DefaultSettingValue("")> Public Property ZweitwaehrungKuerzel As String
            Get
                Return CType(Me("ZweitwaehrungKuerzel"), String)
            End Get
            Set
                Me("ZweitwaehrungKuerzel") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.QuavoTra.My.MySettings
            Get
                Return Global.QuavoTra.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
