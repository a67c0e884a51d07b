Imports System.Diagnostics
Imports System.Globalization
Imports QuavoTra

' Der Start der Kasse hinter den Lizenz-, Dongle- und Versionsprüfungen, in einem frischen temporären Datenordner: der erste
' Start mit dem Demodaten-Import "Restaurant" (Land Österreich) läuft in einem Kindprozess, weil der Import mit End endet;
' danach lädt Starte die gespeicherten Einstellungen neu und tut, was Sub main (mdl_Hauptmodul.vb) beim nächsten Start
' nach den Prüfungen tut, mit den Routinen des Programms in derselben Reihenfolge.
Public Module Kasse
    Public Daten As String

    Friend ReadOnly Property Einstellungen As QuavoTra.My.MySettings
        Get
            Return QuavoTra.My.MySettings.Default
        End Get
    End Property

    ' Eine SQL-Anweisung auf eine Datenbank des Datenordners, über den OleDb-Ersatz der Kasse (stubs/OleDb.vb;
    ' spät gebunden, weil er im Testprojekt neben dem System.Data.OleDb des Frameworks steht); gibt ExecuteScalar zurück.
    Public Function Abfrage(datei As String, sql As String, ParamArray werte() As Object) As Object
        Return AbfrageIn(Daten, datei, sql, werte)
    End Function

    ' Dasselbe in einem anderen Datenordner (z. B. dem der Kasse in einem Kindprozess).
    Public Function AbfrageIn(ordner As String, datei As String, sql As String, ParamArray werte() As Object) As Object
        Dim asm = GetType(mdl_Hauptmodul).Assembly
        Dim verbindung As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection"), "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ordner & datei & ";")
        verbindung.Open()
        Try
            Dim befehl As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbCommand"), sql, verbindung)
            For Each w In werte
                befehl.Parameters.AddWithValue("?", w)
            Next
            Return befehl.ExecuteScalar()
        Finally
            verbindung.Close()
        End Try
    End Function

    Public Sub Starte()
        If Daten IsNot Nothing Then Return
        Dialoge.Starte()
        Dim ordner = Path.Combine(Path.GetTempPath(), "kasse_" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        ErsterStart(ordner)
        Einstellungen.Reload()

        ' Der nächste Start: Sub main ab den Prüfungen
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        AblaufDatum = DateTime.Parse(AblaufDatumString)
        Dim namen = {"glutenhaltiges Getreide", "Krebstiere", "Ei", "Fisch", "Erdnuss", "Soja", "Milch oder Laktose", "Schalenfrüchte", "Sellerie", "Senf", "Sesam", "Schwefeldiosxid und Sulfite", "Lupinen", "Weichtiere", "keine"}
        For i = 1 To 15 : Allergene(i) = namen(i - 1) : Next
        ReDim MDL_EFSTADE.EFSTA_D_TRA(1)
        ReDim MDL_EFSTADE.EFSTA_D_TRA(1).Tag_Label(11)
        ReDim MDL_EFSTADE.EFSTA_D_TRA(1).Tag_Value(11)
        Programmseriennummer.Seriennummer = Einstellungen.Programmseriennummer
        DemoModus = PruefeDongle()
        FlexX_Datenverzeichnis = Einstellungen.FlexX_Datenverzeichnis
        Daten = FlexX_Datenverzeichnis
        BisZumImport()

        LadeArtikelDatenbank(0, "")
        PruefeSteuersaetze()
        LadeArtikelgruppen()
        UeberPruefeArtikelgruppenAufKorrekteSteuersaetze()
        LadePreisEbenen()
        LadeHappyHour()
        LadeZahlungsarten()
        PruefeObArtikelFISExistiert()

        ErstelleDatenbank(Daten & "Protokoll.bfp", DatenbankPasswort, AenderungsProtokoll, "Protokoll")
        ErstelleDatenbank(Daten & "Kassenbuch.bfp", DatenbankPasswort, Kassenbuchstruktur, "kassenbuch")
        ErstelleDatenbank(Daten & "Umsaetze.bfp", DatenbankPasswort, Umsaetze, "Umsaetze")
        ErstelleDatenbankTabelle(Daten & "Umsaetze.bfp", DatenbankPasswort, UmsaetzeRechnungen, "Umsaetze", "Rechnungen")
        ErstelleDatenbankTabelle(Daten & "Umsaetze.bfp", DatenbankPasswort, UmsaetzeRechnungsnummer, "Umsaetze", "Rechnungsnummer")
        ErstelleDatenbankTabelle(Daten & "Umsaetze.bfp", DatenbankPasswort, UmsaetzeTagesAbschluesse, "Umsaetze", "Tagesabschluesse")
        Abfrage("Umsaetze.bfp", "INSERT INTO Rechnungsnummer (Rechnungsnummer, AnzahlPersonen) values (0, 0);")
        PruefeSystemzeitUndDatenbank()
        ErstelleDatenbank(Daten & "Ferndisplay.bfp", "", Ferndisplay, "Ferndisplay")
        ErstelleDatenbank(Daten & "Lagerzugang.bfp", "", LagerzugangDB, "Lagerzugang")
        ErstelleDatenbank(Daten & "Gast.bfp", "", KundenInfo, "Gast")
        ErstelleDatenbank(Daten & "Zeiterfassung.bfp", "", ZeiterfassungTemp, "Zeiterfassung")
        LadeMobileLizenzen()
        AdminLogfile = Path.Combine(Daten, "dbcache.dll")
        Handelskassenmodus = Einstellungen.Handelskassenmodus
        LadeZVTEinstellungen()
    End Sub

    ' Was Sub main nach dem Datenordner bis zum Demodaten-Import tut, beim ersten wie bei jedem weiteren Start.
    Friend Sub BisZumImport()
        Einstellungen.nichtbeendet = True
        For Each ordner In {"Touch", "Tische", "Touch_Alternativ_1", "Touch_Alternativ_2", "Temp", "PDF", "Download", "Produktfotos", "ZVT_Logs", "GastroShop"}
            Directory.CreateDirectory(FlexX_Datenverzeichnis & ordner)
        Next
        If Not File.Exists(FlexX_Datenverzeichnis & "xXlogo.jpg") Then File.WriteAllBytes(FlexX_Datenverzeichnis & "xXlogo.jpg", QuavoTra.My.Resources.Resources.xXlogo)
        If Not File.Exists(FlexX_Datenverzeichnis & "rechnungslogo.gif") Then File.WriteAllBytes(FlexX_Datenverzeichnis & "rechnungslogo.gif", QuavoTra.My.Resources.Resources.rechnungslogo)
        WelcherTischPlanIstAktiv = Einstellungen.WelcherPlanIstAktiv

        SchluesselAbziehcode(1) = "OUT" : SchluesselAbziehcode(2) = "000000" : SchluesselAbziehcode(3) = "000"
        SchluesselAbziehcode(4) = Einstellungen.SchluesselAbziehCodeIndividuell
        Steuersatz(1) = Einstellungen.Steuersatz1 : Steuersatz(2) = Einstellungen.Steuersatz2
        Steuersatz(3) = Einstellungen.Steuersatz3 : Steuersatz(4) = Einstellungen.Steuersatz4
        Steuersatz(0) = 99
        If Steuersatz(1) = 0 Then Steuersatz(1) = 10 : Steuersatz(2) = 20 : Steuersatz(3) = 0 : Steuersatz(4) = 12
        SteuerFlag(0) = "X" : SteuerFlag(1) = "B" : SteuerFlag(2) = "A" : SteuerFlag(3) = "D"
        SteuerFlag(4) = "C" : SteuerFlag(5) = "D" : SteuerFlag(6) = "E" : SteuerFlag(7) = "F"
        Dim folgen = {"", "kalte Vorspeise", "Suppe", "warme Vorspeise", "Zwischengericht", "Sorbet", "Hauptgericht", "Eis", "Dessert", "Käse"}
        For i = 1 To 10 : Speisenfolgen(i) = folgen(i - 1) : Next

        LadeRTFTexteFuerRechnungen()
        LadeDruckFormulare()
        LadeBonLayout()
        LadeBedienerDatenbank("")
        MaxTischAnzahlEver = Einstellungen.MaxTischAnzahlEver
        TischDatenbankPruefen()
        LadeTischDatenbank(0)
        TischplanLaden()
    End Sub

    ' Der erste Start in einem Kindprozess (nur ErsterStartKind.ErsterStart), mit dem HOME heim (ohne: diesem, also denselben
    ' Einstellungen) und dem leeren Datenordner ordner; er endet mit End.
    Public Sub ErsterStart(ordner As String, Optional heim As String = Nothing)
        Dim umgebung As New Dictionary(Of String, String) From {{"KASSE_ERSTSTART", ordner}}
        If heim IsNot Nothing Then umgebung("HOME") = heim
        ImKind("Tests.ErsterStartKind.ErsterStart", AppDomain.CurrentDomain.IsDefaultAppDomain(), umgebung)
    End Sub

    ' Startet eine Testmethode (Klasse.Methode) der Testassembly in einem Kindprozess (xunit-Konsole, ohneAppDomain: mit
    ' -noappdomain) mit diesen Umgebungsvariablen und wartet auf sein Ende; scheitert, wenn es hängt oder nicht mit 0 endet.
    ' Liefert die Ausgabe des Kindes.
    Public Function ImKind(methode As String, ohneAppDomain As Boolean, umgebung As Dictionary(Of String, String), Optional arbeitsordner As String = "") As String
        Dim start As New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" -parallel none {2} -method {3}",
            Environment.GetCommandLineArgs()(0), New Uri(GetType(Kasse).Assembly.CodeBase).LocalPath, If(ohneAppDomain, "-noappdomain", ""), methode)) With {
            .UseShellExecute = False, .WorkingDirectory = arbeitsordner, .RedirectStandardOutput = True}
        For Each v In umgebung
            start.EnvironmentVariables(v.Key) = v.Value
        Next
        Using kind = Process.Start(start)
            Dim ausgabe = kind.StandardOutput.ReadToEndAsync()
            If Not kind.WaitForExit(120000) Then kind.Kill() : Throw New TimeoutException(methode & ": Kindprozess hängt")
            If kind.ExitCode <> 0 Then Throw New Exception(methode & ": " & ausgabe.Result)
            Return ausgabe.Result
        End Using
    End Function
End Module

' Im Kindprozess von Kasse.ErsterStart: der erste Start bis zum Demodaten-Import, mit den Fenstern, die Sub main zeigt
' (außerhalb des Kindprozesses tut diese Methode nichts).
Public Class ErsterStartKind
    <Fact>
    Public Sub ErsterStart()
        Dim ordner = Environment.GetEnvironmentVariable("KASSE_ERSTSTART")
        If ordner Is Nothing Then Return
        Dialoge.Starte()
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        ' die Seriennummer: "Demo starten" (kein Lizenzmodul), die Rückfrage mit Ja
        Using f As New frm_SeriennummerEingabe
            f.Show()
            Dialoge.Klicke("Button_Yes")
            f.btn_demo.PerformClick()
        End Using
        DemoModus = PruefeDongle()
        ' der Datenordner: "übernehmen"
        Using f As New frm_Datenverzeichnis
            f.Show()
            f.TextBox_Datenordner.Text = ordner
            f.btn_uebernehmen.PerformClick()
        End Using
        Kasse.BisZumImport()
        ' kein Artikel.bfp: die Demodaten, Land Österreich, "Restaurant"
        Using f As New frm_importexport
            f.Show()
            f.Button_LandAT.PerformClick()
            f.Button_Restaurant.PerformClick()
        End Using
        Assert.True(False, "DemoArtikelEinspielen endet mit End")
    End Sub
End Class
