Imports System.Threading
Imports IxvaZa

' Der PDA-Server der Kasse (002, Startart "pda") läuft in einem Kindprozess: dort startet Kasse.Starte die Kasse hinter den
' Startprüfungen, dann tut der Test, was Sub main für "pda" tut (PDA-Touchtasten laden, frm_PDAUeberwachung zeigen).
' Ein eigener Prozess, weil das Handgerät beim Senden den UI-Thread blockiert und Monos WinForms zwei UI-Threads in einem
' Prozess nicht verträgt. Dort wird das Handgerät mit seiner Hardware-ID eingetragen (frm_PDA), PDA-Tasten und ein Tischplan
' belegt, wie sie frm_PDAFlexXTasten und frm_PDAGrafischerTischplan speichern, und der Standarddrucker gewählt.
Friend NotInheritable Class PdaServer
    Public Shared Port As Integer
    Public Shared Daten As String
    Private Shared Heim As String
    Private Shared Kind As Process

    Public Shared Sub Starte()
        If Kind IsNot Nothing AndAlso Not Kind.HasExited Then Return
        Port = IxvaZaTests.FreierPort()
        mdl_Hauptmodul.LadeSettings()
        Heim = IO.Path.Combine(IO.Path.GetTempPath(), "ixvaza_kasse_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Heim)
        Dim start As New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" -parallel none -method Tests.PdaServerKind.KassePdaServer",
            Environment.GetCommandLineArgs()(0), New Uri(GetType(PdaServer).Assembly.CodeBase).LocalPath)) With {
            .UseShellExecute = False, .WorkingDirectory = Heim, .RedirectStandardOutput = True, .RedirectStandardError = True}
        start.EnvironmentVariables("IXVAZA_PDA") = String.Join("|", Heim, Port, mdl_Hauptmodul.DeviceHardwareID, Process.GetCurrentProcess.Id)
        start.EnvironmentVariables("HOME") = Heim
        Kind = Process.Start(start)
        AddHandler Kind.OutputDataReceived, Sub(s, e)
                                             End Sub
        AddHandler Kind.ErrorDataReceived, Sub(s, e)
                                            End Sub
        Kind.BeginOutputReadLine()
        Kind.BeginErrorReadLine()
        Dim bereit = IO.Path.Combine(Heim, "bereit")
        Dim ende = Date.Now.AddSeconds(90)
        While Not IO.File.Exists(bereit) AndAlso Date.Now < ende AndAlso Not Kind.HasExited
            Thread.Sleep(100)
        End While
        If Not IO.File.Exists(bereit) Then Throw New TimeoutException("PDA-Server der Kasse startet nicht: " & Fehler())
        Daten = IO.File.ReadAllText(bereit)
    End Sub

    ' Eine Datei im Arbeitsordner der Kasse (z.B. der Austauschordner der Hotelsoftware)
    Public Shared Function Datei(ParamArray teile() As String) As String
        Return IO.Path.Combine({Heim}.Concat(teile).ToArray)
    End Function

    ' Fehler, die im Kindprozess bei der Verarbeitung an der Kasse auftraten (leer, wenn keine)
    Public Shared Function Fehler() As String
        Dim datei = IO.Path.Combine(Heim, "fehler")
        Return If(IO.File.Exists(datei), IO.File.ReadAllText(datei), "")
    End Function

    ' Ein Auftrag an den Kassenbediener im Kindprozess (z.B. "rufen": die Glocke im PDA-Fenster); ob er erledigt ist, sagt Erledigt
    Public Shared Function Auftrag(name As String) As Boolean
        IO.File.WriteAllText(IO.Path.Combine(Heim, name), "")
        Return True
    End Function

    Public Shared Function Erledigt(name As String) As Boolean
        Return IO.File.Exists(IO.Path.Combine(Heim, name & ".erledigt"))
    End Function

    ' Eine SQL-Abfrage auf eine Datenbank der Kasse im Kindprozess
    Public Shared Function Abfrage(datei As String, sql As String, ParamArray werte() As Object) As Object
        Return Kasse.AbfrageIn(Daten, datei, sql, werte)
    End Function

    Public Shared Function Belegt(tisch As Integer) As Boolean
        Return CBool(Abfrage("Tische.bfp", "SELECT belegt FROM tische WHERE ID = ?", tisch))
    End Function

    Public Shared Function Gesperrt(tisch As Integer) As Boolean
        Return CBool(Abfrage("Tische.bfp", "SELECT Gesperrt FROM tische WHERE ID = ?", tisch))
    End Function

    ' Die Buchungen eines Tisches, wie LadeTischInhalt sie liest (Tische/<Nr>.bfpdat), ohne leere Plätze
    Public Shared Function Artikel(tisch As Integer) As List(Of QuavoTra.TischArtikelStructure)
        Dim datei = IO.Path.Combine(Daten, "Tische", tisch & ".bfpdat")
        If Not IO.File.Exists(datei) Then Return New List(Of QuavoTra.TischArtikelStructure)
        Using strom As New IO.FileStream(datei, IO.FileMode.Open, IO.FileAccess.Read)
            Return QuavoTra.Deserialize(Of QuavoTra.TischArtikelStructure())(strom).Where(Function(z) z.Bezeichnung <> "").ToList
        End Using
    End Function
End Class

' Im Kindprozess: die Kasse mit ihrem PDA-Server (außerhalb des Kindprozesses tut diese Methode nichts)
Public Class PdaServerKind
    <Fact>
    Public Sub KassePdaServer()
        Dim auftrag = Environment.GetEnvironmentVariable("IXVAZA_PDA")
        If auftrag Is Nothing Then Return
        Dim teile = auftrag.Split("|"c)
        Dim heim = teile(0), port = CInt(teile(1)), eltern = CInt(teile(3))
        AddHandler Application.ThreadException, Sub(s, e) IO.File.AppendAllText(IO.Path.Combine(heim, "fehler"), e.Exception.ToString & vbLf)
        Kasse.Starte()
        ' Der Standarddrucker der Zahlungsarten, wie ihn der Kassenbediener beim ersten Druck wählt (frm_Zahlungsarten,
        ' btn_DruckerVerwenden); der VPE-Ersatz schreibt jeden Druck nach VPE_Ausgabe
        For i = 1 To QuavoTra.MaxZahlungsartenAnzahl
            If QuavoTra.Zahlungsarten(i).Drucker = "Standard" Then QuavoTra.Zahlungsarten(i).Drucker = "Bondrucker"
        Next
        ' Zahlungsart 150 "Prozent" wie BAR Rechnung, mit variablen Prozenten (wie frm_Zahlungsarten sie speichert; die Kasse
        ' kennt Zahlungsarten bis MaxZahlungsartenAnzahl = 200)
        QuavoTra.Zahlungsarten(150) = QuavoTra.Zahlungsarten(3)
        QuavoTra.Zahlungsarten(150).Nummer = 150
        QuavoTra.Zahlungsarten(150).Bezeichnung = "Prozent"
        QuavoTra.Zahlungsarten(150).VariableProzente = True
        QuavoTra.SpeichereZahlungsarten()
        ' Hotelanbindung (frm_Hotelsoftwareanbindung): die Hotelsoftware legt die eingecheckten Zimmer in HS3CASH.OUT ab;
        ' Belegdruck an (Küchenbon und Küchendisplay beim Senden); Teilabrechnung auf PDA-Ebene 1 (frm_PDAFlexXTasten)
        Dim hotel = IO.Path.Combine(heim, "hotel")
        IO.Directory.CreateDirectory(hotel)
        IO.File.WriteAllText(IO.Path.Combine(hotel, "HS3CASH.OUT"), """4711"";""12"";""Meier""" & vbCrLf)
        QuavoTra.My.MySettings.Default.Hotelsoftwareanbindung = True
        QuavoTra.My.MySettings.Default.HotelsoftwareSyncPfad = hotel
        QuavoTra.My.MySettings.Default.Belegdruck = True
        QuavoTra.My.MySettings.Default.PDASplittEbene = 1
        ' Artikel, wie der Artikelstamm sie speichert: Allergene, EAN, Lagerstand auf der Taste, Küchendisplay, ein Modifikator
        QuavoTra.LadeArtikelDatenbank(0, "")
        Dim neu = QuavoTra.MaxArtikelAnzahlLoaded + 1
        QuavoTra.Artikelliste(neu) = QuavoTra.Artikelliste(ArtikelIndex("10"))
        QuavoTra.Artikelliste(neu).Artikelnummer = "20" : QuavoTra.Artikelliste(neu).Artikelbezeichnung = "Zwiebeln"
        QuavoTra.Artikelliste(neu).Preis1 = 0 : QuavoTra.Artikelliste(neu).Modifikator = True
        QuavoTra.Artikelliste(neu + 1) = QuavoTra.Artikelliste(neu)
        QuavoTra.Artikelliste(neu + 1).Artikelnummer = "21" : QuavoTra.Artikelliste(neu + 1).Artikelbezeichnung = "Zitrone"
        ' Folgeartikel des Mineralwassers; 19 gibt es nicht (mehr)
        QuavoTra.Artikelliste(ArtikelIndex("2")).FolgeartikelOpt = "19, 21"
        QuavoTra.Artikelliste(ArtikelIndex("10")).Bondrucker1 = "Ferndisplay 1"
        QuavoTra.Artikelliste(ArtikelIndex("10")).AllergeneInfo = "Sellerie"
        QuavoTra.Artikelliste(ArtikelIndex("11")).AllergeneInfo = "glutenhaltiges Getreide, Ei"
        QuavoTra.Artikelliste(ArtikelIndex("12")).AllergeneInfo = "glutenhaltiges Getreide, Ei, Milch oder Laktose"
        QuavoTra.Artikelliste(ArtikelIndex("1")).EAN = "4000000000017"
        QuavoTra.Artikelliste(ArtikelIndex("5")).LagerstandAufTaste = True
        QuavoTra.Artikelliste(ArtikelIndex("5")).Lager1 = 7
        QuavoTra.LagerStandWurdeManuellGeaendert = True
        For Each nr In {"1", "2", "5", "10", "11", "12", "20", "21"}
            QuavoTra.AktualisiereArtikelInDatenbank(ArtikelIndex(nr))
        Next
        QuavoTra.LagerStandWurdeManuellGeaendert = False
        ' "pda" mit Port auf der Befehlszeile setzt den TCP-Port; der Server hört auf 127.0.0.1
        QuavoTra.My.MySettings.Default.TCPPort = port
        QuavoTra.mdl_TCP.Serveradresse = "127.0.0.1"
        QuavoTra.mdl_TCP.ServerPort = port
        ' Der Kassenbediener tippt die Hardware-ID, die das Handgerät auf seiner Anmeldemaske zeigt, für DEVICE01 in frm_PDA
        ' (über die markierte 0), Taste für Taste, wie die Tastatur sie schickt (WM_KEYDOWN, WM_CHAR, WM_KEYUP; MaxLength gilt)
        Dim pda = QuavoTra.My.MyProject.Forms.frm_PDA
        pda.Show()
        pda.TextBox_HardwareID.SelectAll()
        For Each z In teile(2)
            For Each nachricht In {&H100, &H102, &H101}
                GetType(TextBox).GetMethod("WndProc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pda.TextBox_HardwareID, {Message.Create(pda.TextBox_HardwareID.Handle, nachricht, New IntPtr(AscW(z)), IntPtr.Zero)})
            Next
        Next
        pda.btn_verlassen.PerformClick()

        Dim tasten = QuavoTra.My.MyProject.Forms.frm_PDAFlexXTasten
        tasten.LadeTouchscreenTastenPDA()
        tasten.LadeTouchscreenEbenenPDA()
        Taste(1, "Wiener Schnitzel", "11", 0, "")
        Taste(2, "Bier 0,5 l", "3", 0, "")
        Taste(3, "Infobeleg", "", 3, "Z001 Infobeleg")
        Taste(4, "BAR Rechnung", "", 3, "Z003 BAR Rechnung")
        Taste(5, "Tisch umsetzen", "", 2, "Tisch umsetzen")
        Taste(6, "Stornieren", "", 2, "Stornieren")
        Taste(7, "10% Rabatt", "", 2, "P002")
        Taste(8, "Preis ändern", "", 2, "Preis ändern")
        Taste(9, "Tisch Splitten", "", 2, "Tisch Splitten")
        Taste(10, "Auf Zimmer", "", 3, "Z008 Auf Zimmer")
        Taste(11, "Prozent", "", 3, "Z150 Prozent")
        Taste(12, "Ferndisplay Abruf", "", 2, "Ferndisplay Abruf")
        Taste(13, "Kaffee", "5", 0, "")
        Taste(14, "Barcodescanner", "", 2, "Barcodescanner")
        Taste(15, "Allergiker", "", 2, "Allergiker Artikelsuche")
        Taste(16, "Zimmerinfo", "", 2, "Zimmerinfo")
        Taste(17, "Gemüsesuppe", "10", 0, "")
        Taste(18, "Mineralwasser", "2", 0, "")
        tasten.SpeichereTouchscreenTastenPDA()
        ' Tischplan 1 für das Handgerät: Tisch 48 und ein Pfeil
        ReDim QuavoTra.TischplanElemente(200)
        Element(1, 48, 10, 10, 80, 50, "")
        Element(2, 0, 150, 10, 40, 40, "PFEIL RECHTS")
        QuavoTra.My.MyProject.Forms.frm_PDAGrafischerTischplan.PDATischplanElementeSpeichern(1)

        Dim f = QuavoTra.My.MyProject.Forms.frm_PDAUeberwachung
        Dim gerufen = False
        Dim wache As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler wache.Tick, Sub()
                                   ' Der Kassenbediener drückt die Glocke (Kellnerruf); erledigt, wenn das Handgerät den Ruf abgeholt hat
                                   If IO.File.Exists(IO.Path.Combine(heim, "rufen")) Then
                                       IO.File.Delete(IO.Path.Combine(heim, "rufen"))
                                       f.btn_call.PerformClick()
                                       gerufen = (QuavoTra.Mobilruf = "1")
                                   ElseIf gerufen AndAlso QuavoTra.Mobilruf = "" Then
                                       gerufen = False
                                       IO.File.WriteAllText(IO.Path.Combine(heim, "rufen.erledigt"), "")
                                   End If
                                   ' Ohne den Testprozess endet auch die Kasse
                                   Try
                                       Process.GetProcessById(eltern)
                                   Catch
                                       f.Close()
                                   End Try
                               End Sub
        AddHandler f.Shown, Sub()
                                wache.Start()
                                IO.File.WriteAllText(IO.Path.Combine(heim, "bereit"), Kasse.Daten)
                            End Sub
        Application.Run(f)
    End Sub

    Private Shared Function ArtikelIndex(nr As String) As Integer
        Return Array.FindIndex(QuavoTra.Artikelliste, Function(a) a.Artikelnummer = nr)
    End Function

    Private Shared Sub Element(nr As Integer, tisch As Integer, links As Integer, oben As Integer, breite As Integer, hoehe As Integer, bild As String)
        With QuavoTra.TischplanElemente(nr)
            .Tischnummer = tisch : .links = links : .oben = oben : .breite = breite : .hoehe = hoehe
            .Color = System.Drawing.Color.LightGreen : .TextColor = System.Drawing.Color.Black
            .BackgroundImageBeschreibung = bild : .Aktiv = True
        End With
    End Sub

    Private Shared Sub Taste(nr As Integer, beschriftung As String, artikel As String, art As Integer, unterart As String)
        QuavoTra.PDAFlexXTasten(nr).Tastenbeschriftung = beschriftung
        QuavoTra.PDAFlexXTasten(nr).Artikelnummer = artikel
        QuavoTra.PDAFlexXTasten(nr).Funktionsart = art
        QuavoTra.PDAFlexXTasten(nr).Funktionsunterart = unterart
        QuavoTra.PDAFlexXTasten(nr).Menge = 1
    End Sub
End Class

' 001 (Handheld): Bedienung wie ein Kellner, Fenster für Fenster, auf dem Thread des Tests (kein zweiter UI-Thread);
' ein Zeitgeber arbeitet die Schritte ab, auch während modaler Dialoge (ShowDialog, MsgBox).
Friend Class Bedienung
    Private ReadOnly Schritte As New List(Of KeyValuePair(Of Func(Of Boolean), Action))
    Public Meldungen As New List(Of String)

    ' Wartet, bis die Bedingung gilt, und führt dann die Aktion aus
    Private ReadOnly Waehrend As New HashSet(Of Integer)

    ' Wartet, bis die Bedingung gilt, und führt dann die Aktion aus; waehrendLaufend: auch während die vorige Aktion
    ' noch läuft (z.B. eine Schleife mit DoEvents, die erst ein zweiter Klick beendet)
    Public Function Dann(bedingung As Func(Of Boolean), Optional aktion As Action = Nothing, Optional waehrendLaufend As Boolean = False) As Bedienung
        If waehrendLaufend Then Waehrend.Add(Schritte.Count)
        Schritte.Add(New KeyValuePair(Of Func(Of Boolean), Action)(bedingung, If(aktion, Sub()
                                                                                            End Sub)))
        Return Me
    End Function

    Public Function Anmelden(code As String) As Bedienung
        Return Tippe("frm_Hauptform", "TextBox_Benutzerkennung", code).Klick("frm_Hauptform", "btn_anmelden")
    End Function

    ' Tischnummer auf der Zifferntastatur der Tischübersicht, dann OK (öffnet den Tisch)
    Public Function Tisch(nr As Integer, Optional oeffnen As Boolean = True) As Bedienung
        For Each z In nr.ToString
            Klick("frm_Tischuebersicht", "btn_Nr" & z)
        Next
        Return If(oeffnen, Klick("frm_Tischuebersicht", "btn_ok"), Me)
    End Function

    ' Beantwortet eine InputBox (unter Mono ein Fenster mit dem Titel als Text, einem Textfeld und OK)
    Public Function Eingabe(titel As String, wert As String) As Bedienung
        Return Dann(Function() EingabeFenster(titel) IsNot Nothing, Sub()
                                                                        Dim f = EingabeFenster(titel)
                                                                        f.Controls.OfType(Of TextBox).First.Text = wert
                                                                        f.Controls.OfType(Of Button).First(Function(k) k.Text = "OK").PerformClick()
                                                                    End Sub)
    End Function

    Private Shared Function EingabeFenster(titel As String) As Form
        For Each f As Form In EigeneFenster()
            If f.Visible AndAlso f.Text = titel AndAlso f.Controls.OfType(Of TextBox).Any Then Return f
        Next
        Return Nothing
    End Function

    Public Function Klick(fenster As String, knopf As String) As Bedienung
        Return Dann(Function() Bereit(fenster, knopf), Sub() CType(Element(fenster, knopf), Button).PerformClick())
    End Function

    ' Klickt die Taste des Fensters mit dieser Beschriftung (z.B. eine Touchtaste)
    Public Function KlickText(fenster As String, text As String) As Bedienung
        Return Dann(Function() Bedienung.Fenster(fenster) IsNot Nothing AndAlso MeldungsFenster() Is Nothing AndAlso MitText(fenster, text) IsNot Nothing, Sub() MitText(fenster, text).PerformClick())
    End Function

    Public Shared Function MitText(fenster As String, text As String) As Button
        For Each b In Alle(Bedienung.Fenster(fenster)).OfType(Of Button)()
            If b.Text = text AndAlso b.Visible AndAlso b.Enabled Then Return b
        Next
        Return Nothing
    End Function

    Private Shared Iterator Function Alle(c As Control) As IEnumerable(Of Control)
        For Each k As Control In c.Controls
            Yield k
            For Each kk In Alle(k)
                Yield kk
            Next
        Next
    End Function

    Public Function Tippe(fenster As String, feld As String, text As String) As Bedienung
        Return Dann(Function() Bereit(fenster, feld), Sub() Element(fenster, feld).Text = text)
    End Function

    ' Schließt die nächste Meldung (MsgBox) mit der Antwort und merkt sich ihren Text
    Public Function Meldung(Optional antwort As DialogResult = DialogResult.OK) As Bedienung
        Return Dann(Function() MeldungsFenster() IsNot Nothing, Sub()
                                                                     Dim f = MeldungsFenster()
                                                                     Meldungen.Add(MeldungsText(f))
                                                                     f.DialogResult = antwort
                                                                 End Sub)
    End Function

    Public Shared Function Fenster(name As String) As Form
        For Each f As Form In EigeneFenster()
            If f.Name = name AndAlso f.Visible Then Return f
        Next
        Return Nothing
    End Function

    Public Shared Function Element(fenster As String, name As String) As Control
        Return Bedienung.Fenster(fenster).Controls.Find(name, True)(0)
    End Function

    Public Shared Function Bereit(fenster As String, name As String) As Boolean
        Dim f = Bedienung.Fenster(fenster)
        Return f IsNot Nothing AndAlso f.Enabled AndAlso f.Controls.Find(name, True)(0).Enabled AndAlso MeldungsFenster() Is Nothing
    End Function

    ' Die Fenster dieses UI-Threads (nicht die der Kasse, deren PDA-Server im selben Prozess läuft)
    Public Shared Function EigeneFenster() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.InvokeRequired).ToList
    End Function

    Public Shared Function MeldungsText(f As Form) As String
        Return CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
    End Function

    Public Shared Function MeldungsFenster() As Form
        For Each f As Form In EigeneFenster()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then Return f
        Next
        Return Nothing
    End Function

    ' Öffnet das Startfenster des Handgeräts und arbeitet die Schritte ab; am Ende werden alle Fenster geschlossen.
    ' Jede Aktion läuft über BeginInvoke, damit der Zeitgeber auch in einem Dialog, den sie öffnet, weiter tickt.
    Public Sub Ausfuehren(Optional sekunden As Integer = 60)
        Dim fehler As Exception = Nothing
        Dim fertig = False
        Dim i = 0
        Dim begonnen = True
        Dim laufend As New List(Of Integer)
        Dim ende = Date.Now.AddSeconds(sekunden)
        Dim uhr As New System.Windows.Forms.Timer With {.Interval = 100}
        Dim helfer As New Control
        Dim griff = helfer.Handle
        Dim Merke = Sub(ex As Exception)
                        If fehler Is Nothing Then fehler = ex
                    End Sub
        Dim Ausnahme As ThreadExceptionEventHandler = Sub(s, e) Merke(e.Exception)
        AddHandler Application.ThreadException, Ausnahme
        AddHandler uhr.Tick, Sub()
                                 ' Weiter erst, wenn die letzte Aktion fertig ist oder ein neues Fenster (Dialog, Meldung) geöffnet hat
                                 If Not begonnen OrElse (laufend.Count > 0 AndAlso EigeneFenster().Count <= laufend(laufend.Count - 1) AndAlso Not Waehrend.Contains(i)) Then Return
                                 Try
                                     If Date.Now > ende Then Merke(New TimeoutException("Schritt " & i & " kam nicht an die Reihe; offen: " & String.Join(", ", EigeneFenster().Where(Function(f) f.Visible).Select(Function(f) f.Name & If(f Is MeldungsFenster(), " """ & MeldungsText(f) & """", "") & String.Concat(f.Controls.Find("lbl_Fehlermeldung", True).Select(Function(l) " [" & l.Text & "]"))))))
                                     If fehler Is Nothing AndAlso i < Schritte.Count Then
                                         If Not Schritte(i).Key.Invoke() Then Return
                                         Dim aktion = Schritte(i).Value
                                         i += 1
                                         begonnen = False
                                         helfer.BeginInvoke(New Action(Sub()
                                                                           begonnen = True
                                                                           laufend.Add(EigeneFenster().Count)
                                                                           Try
                                                                               aktion.Invoke()
                                                                           Catch ex As Exception
                                                                               Merke(ex)
                                                                           End Try
                                                                           laufend.RemoveAt(laufend.Count - 1)
                                                                       End Sub))
                                         Return
                                     End If
                                 Catch ex As Exception
                                     Merke(ex)
                                 End Try
                                 ' Zum Schluss alle Fenster schließen, das oberste zuerst
                                 uhr.Stop()
                                 helfer.BeginInvoke(New Action(Sub()
                                                                   For Each f As Form In Enumerable.Reverse(EigeneFenster()).ToList
                                                                       If f.GetType().Name = "MessageBoxForm" Then
                                                                           f.DialogResult = DialogResult.OK
                                                                       Else
                                                                           f.Close()
                                                                       End If
                                                                   Next
                                                                   fertig = True
                                                               End Sub))
                             End Sub
        uhr.Start()
        IxvaZa.My.MyProject.Forms.frm_Hauptform.Show()
        Dim grenze = ende.AddSeconds(60)
        While Not fertig AndAlso Date.Now < grenze
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        ' Die Schleifen der geschlossenen Dialoge laufen noch aus
        For n = 1 To 20
            Application.DoEvents()
            Thread.Sleep(10)
        Next
        RemoveHandler Application.ThreadException, Ausnahme
        uhr.Dispose()
        helfer.Dispose()
        If Not fertig Then Throw New TimeoutException("Bedienung hängt")
        If PdaServer.Port <> 0 AndAlso PdaServer.Fehler() <> "" Then Throw New Exception("Fehler an der Kasse (PDA-Server): " & PdaServer.Fehler())
        If fehler IsNot Nothing Then Throw New Exception("Bedienung fehlgeschlagen: " & fehler.ToString, fehler)
    End Sub
End Class

Public Class IxvaZaTests
    ' Die Geräteeinstellungen liegen neben IxvaZa.exe; jeder Test beginnt mit eigenen Einstellungen
    Friend Shared Sub Einstellungen(port As Integer, Optional verbindeAutomatisch As Boolean = False)
        mdl_Hauptmodul.LadeSettings()
        mdl_Hauptmodul.ProgrammSettings.Serveradresse = "127.0.0.1"
        mdl_Hauptmodul.ProgrammSettings.Portnummer = port
        mdl_Hauptmodul.ProgrammSettings.GeraeteID = "DEVICE01"
        mdl_Hauptmodul.ProgrammSettings.VerbindeAutomatisch = verbindeAutomatisch
        mdl_Hauptmodul.ProgrammSettings.ArtDerTischAnsicht = 1
        mdl_Hauptmodul.SpeichereSettings()
        ' Wie bei einem frischen Programmstart (die Demoversion sperrt jede 12. und 28. Artikeltaste einer Sitzung)
        mdl_Hauptmodul.DemoTastenZaehler = 0
    End Sub

    Friend Shared Function FreierPort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim p = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    <Fact>
    Public Sub Start_ZeigtAnmeldemaskeMitGeraetedaten()
        Einstellungen(FreierPort())
        Dim version = "", geraet = ""
        Dim b As New Bedienung
        b.Dann(Function() Bedienung.Fenster("frm_Hauptform") IsNot Nothing, Sub()
                                                                                  version = Bedienung.Element("frm_Hauptform", "lbl_Version").Text
                                                                                  geraet = Bedienung.Element("frm_Hauptform", "lbl_GeraeteID").Text
                                                                              End Sub)
        b.Ausfuehren()
        Assert.Equal("Release 24.05.2022 (Rev.006)", version)
        Assert.Contains("GeräteID: DEVICE01", geraet)
        Assert.Contains("HardwareID: " & mdl_Hauptmodul.DeviceHardwareID, geraet)
        Assert.Contains("Server IP: 127.0.0.1:", geraet)
        Assert.Contains("Akkustand: 100%", geraet)
    End Sub

    ' Die Hardware-ID, die die Anmeldemaske zeigt, ist die, die der Kassenbediener in frm_PDA eingetippt hat (PdaServerKind);
    ' mit ihr lässt die Kasse das Gerät zu: Anmelden öffnet die Tischübersicht, ohne "Nicht zugelassen"
    <Fact>
    Public Sub Anmelden_MitDerAnDerKasseEingetipptenHardwareID()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim gezeigt = ""
        Dim b As New Bedienung
        b.Dann(Function() Bereit("frm_Hauptform"), Sub() gezeigt = Bedienung.Element("frm_Hauptform", "lbl_GeraeteID").Text) _
         .Anmelden("111") _
         .Dann(Function() Bedienung.Fenster("frm_Tischuebersicht") IsNot Nothing)
        b.Ausfuehren()
        Using strom = IO.File.OpenRead(IO.Path.Combine(PdaServer.Daten, "mobile.bfpdat"))
            Assert.Contains("HardwareID: " & QuavoTra.Deserialize(Of QuavoTra.MobDevStructure())(strom)(0).HardwareID & vbCrLf, gezeigt)
        End Using
    End Sub

    ' Setup: Server, Port, Geräte-ID und Optionen eingeben; Test speichert sie in der Datei neben dem Programm und
    ' prüft die Verbindung zum PDA-Server der Kasse (CONNECTIONTEST). Ein leerer oder zu großer Port wird gemeldet
    ' und ändert nichts
    <Fact>
    Public Sub Setup_SpeichertEinstellungenUndTestetDieVerbindung()
        PdaServer.Starte()
        Einstellungen(FreierPort())
        Dim status = "", falsch As New List(Of String)
        Dim b As New Bedienung
        b.Klick("frm_Hauptform", "btn_setup") _
         .Tippe("frm_Setup", "TextBox_Servername", "kasse2")
        For Each port In {"", "70000"}
            b.Tippe("frm_Setup", "TextBox_Portnummer", port) _
             .Klick("frm_Setup", "btn_Test") _
             .Dann(Function() Bereit("frm_Setup"), Sub() falsch.Add(Bedienung.Element("frm_Setup", "lbl_status").Text & " " & mdl_Hauptmodul.ProgrammSettings.Serveradresse))
        Next
        b.Tippe("frm_Setup", "TextBox_Servername", "127.0.0.1") _
         .Tippe("frm_Setup", "TextBox_Portnummer", PdaServer.Port.ToString) _
         .Tippe("frm_Setup", "ComboBox_DeviceID", "DEVICE01") _
         .Dann(Function() Bereit("frm_Setup"), Sub() CType(Bedienung.Element("frm_Setup", "CheckBox_verbindeautomatisch"), CheckBox).Checked = True) _
         .Klick("frm_Setup", "btn_Test") _
         .Dann(Function() Bereit("frm_Setup"), Sub() status = Bedienung.Element("frm_Setup", "lbl_status").Text) _
         .Klick("frm_Setup", "btn_beenden")
        b.Ausfuehren()
        Assert.StartsWith("Verbindungsstatus: OK" & vbNewLine & "Dauer: ", status)
        Assert.Equal({vbNewLine & "Portnummer ungültig! 127.0.0.1", vbNewLine & "Portnummer ungültig! 127.0.0.1"}, falsch)
        Dim datei = IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(frm_Hauptform).Assembly.Location), "IxvaZa.einstellungen"))
        Assert.Contains("Serveradresse=127.0.0.1", datei)
        Assert.Contains("Portnummer=" & PdaServer.Port, datei)
        Assert.Contains("VerbindeAutomatisch=True", datei)
        mdl_Hauptmodul.LadeSettings()
        Assert.Equal(PdaServer.Port, mdl_Hauptmodul.ProgrammSettings.Portnummer)
        Assert.True(mdl_Hauptmodul.ProgrammSettings.VerbindeAutomatisch)
    End Sub

    ' Anmelden mit Code, Start lädt alles von der Kasse, Tisch 5 öffnen, zwei Artikel buchen, Fertig sendet den Tisch,
    ' in der Tischübersicht den Infobeleg für Tisch 5 drucken, abmelden
    <Fact>
    Public Sub Tisch_Oeffnen_ZweiArtikelBuchen_Senden_Infobeleg()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim drucke = Druckausgaben()
        Dim titel = "", liste As New List(Of String)
        Dim b As New Bedienung
        b.Tippe("frm_Hauptform", "TextBox_Benutzerkennung", "111") _
         .Klick("frm_Hauptform", "btn_anmelden") _
         .Klick("frm_Tischuebersicht", "btn_Nr5") _
         .Klick("frm_Tischuebersicht", "btn_ok") _
         .KlickText("frm_buchen", "Wiener Schnitzel") _
         .KlickText("frm_buchen", "Bier 0,5 l") _
         .Dann(Function() Bereit("frm_buchen"), Sub()
                                                    titel = Bedienung.Element("frm_buchen", "lbl_Titel").Text
                                                    liste.AddRange(CType(Bedienung.Element("frm_buchen", "ListBox_Buchung"), ListBox).Items.Cast(Of String))
                                                End Sub) _
         .Klick("frm_buchen", "btn_menue") _
         .Klick("frm_buchen", "btn_fertig") _
         .Klick("frm_Tischuebersicht", "btn_Nr5") _
         .Klick("frm_Tischuebersicht", "btn_Infobeleg") _
         .Dann(Function() Infobeleg(drucke, 5, "Fr. Maria Muster") IsNot Nothing) _
         .Klick("frm_Tischuebersicht", "btn_menue") _
         .Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.Contains("Tisch: 5", titel)
        Assert.Equal(3, liste.Count)
        Assert.Contains("Wiener Schnitzel", liste(0))
        Assert.Contains("Bier 0,5 l", liste(1))
        Assert.Contains("GESAMTSUMME: 19,10", liste(2))
        ' An der Kasse: Tisch 5 ist belegt und hält beide Artikel; der Infobeleg ist gedruckt
        Assert.True(PdaServer.Belegt(5))
        Dim gebucht = PdaServer.Artikel(5).Select(Function(z) z.Bezeichnung).ToList
        Assert.Equal({"Wiener Schnitzel", "Bier 0,5 l"}, gebucht)
        Dim beleg = Infobeleg(drucke, 5, "Fr. Maria Muster")
        Assert.Contains(" 1                      14,90  14,90 Wiener Schnitzel", beleg)
        Assert.Contains(" 1                       4,20   4,20 Bier 0,5 l", beleg)
        Assert.Contains("zu bezahlen         EUR        19,10", beleg)
    End Sub

    ' Tisch 41: Artikel buchen und senden, wieder öffnen, Zahlungstaste "BAR Rechnung" (BILLING): die Kasse druckt die
    ' Rechnung, der Tisch ist danach frei
    <Fact>
    Public Sub Abrechnen_BarRechnung()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim drucke = Druckausgaben()
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(41) _
         .KlickText("frm_buchen", "Wiener Schnitzel") _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Tisch(41) _
         .KlickText("frm_buchen", "BAR Rechnung") _
         .Dann(Function() Bedienung.Fenster("frm_buchen") Is Nothing AndAlso Bereit("frm_Tischuebersicht")) _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.False(PdaServer.Belegt(41))
        Dim rechnung = Druckausgaben().Except(drucke).Select(Function(d) IO.File.ReadAllText(d)).Single(Function(t) t.Contains("Tisch: 41/0" & vbLf) AndAlso t.Contains("Es bediente Sie Fr. Maria Muster"))
        Assert.Contains("Rechnung", rechnung)
        Assert.Contains("14,90 Wiener Schnitzel", rechnung)
    End Sub

    ' Tischübersicht, Ansicht "belegte Tische" (GETTABLELIST OCCUPIED) zeigt den eben gebuchten Tisch 42 mit Summe
    <Fact>
    Public Sub Tischansicht_BelegteTische()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim zeilen As New List(Of String)
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(42) _
         .KlickText("frm_buchen", "Bier 0,5 l") _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_belegteTische") _
         .Dann(Function() Bereit("frm_Tischuebersicht"), Sub() zeilen.AddRange(CType(Bedienung.Element("frm_Tischuebersicht", "ListBox_Tische"), ListBox).Items.Cast(Of String))) _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.Contains("0042 | 00004,20 | ", zeilen)
        ' Die Ansicht wird beim Abmelden gespeichert (4 = belegte Tische)
        mdl_Hauptmodul.LadeSettings()
        Assert.Equal(4, mdl_Hauptmodul.ProgrammSettings.ArtDerTischAnsicht)
    End Sub

    ' Funktionstaste "Tisch umsetzen": Zieltisch 44 eingeben; die Kasse setzt Tisch 43 auf 44 um (SWITCHTABLE)
    <Fact>
    Public Sub Tisch_Umsetzen()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(43) _
         .KlickText("frm_buchen", "Bier 0,5 l") _
         .KlickText("frm_buchen", "Tisch umsetzen") _
         .Eingabe("Zieltisch:", "44") _
         .Dann(Function() Bedienung.Fenster("frm_buchen") Is Nothing AndAlso Bereit("frm_Tischuebersicht")) _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.False(PdaServer.Belegt(43))
        Assert.True(PdaServer.Belegt(44))
        Assert.Contains("Bier 0,5 l", PdaServer.Artikel(44).Where(Function(z) z.Menge <> 0).Select(Function(z) z.Bezeichnung))
    End Sub

    ' Gebuchte Zeile wählen, Funktionstaste "Stornieren": der Bier-Artikel fällt weg, die Kasse erhält nur das Schnitzel
    <Fact>
    Public Sub Stornieren_VorDemSenden()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim liste As New List(Of String)
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(45) _
         .KlickText("frm_buchen", "Wiener Schnitzel") _
         .KlickText("frm_buchen", "Bier 0,5 l") _
         .Dann(Function() Bereit("frm_buchen"), Sub() CType(Bedienung.Element("frm_buchen", "ListBox_Buchung"), ListBox).SelectedIndex = 1) _
         .Klick("frm_buchen", "btn_Tastenansicht") _
         .KlickText("frm_buchen", "Stornieren") _
         .Dann(Function() Bereit("frm_buchen"), Sub() liste.AddRange(CType(Bedienung.Element("frm_buchen", "ListBox_Buchung"), ListBox).Items.Cast(Of String))) _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        ' Die stornierte Zeile bleibt mit Menge 0 stehen und zählt nicht mehr zur Summe
        Assert.Equal(3, liste.Count)
        Assert.Contains("Wiener Schnitzel", liste(0))
        Assert.StartsWith(" 0 Bier 0,5 l", liste(1))
        Assert.Contains("GESAMTSUMME: 14,90", liste(2))
        Assert.Equal({"Wiener Schnitzel"}, PdaServer.Artikel(45).Where(Function(z) z.Menge <> 0).Select(Function(z) z.Bezeichnung).ToList)
    End Sub

    ' Tisch öffnen, buchen, im Menü "Abbrechen": nichts wird gesendet, die Kasse gibt den Tisch wieder frei (LOCKTABLE 0)
    <Fact>
    Public Sub Tisch_VerlassenOhneSenden()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim gesperrt As Boolean
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(46) _
         .KlickText("frm_buchen", "Bier 0,5 l") _
         .Dann(Function() Bereit("frm_buchen"), Sub()
                                                    gesperrt = PdaServer.Gesperrt(46)
                                                End Sub) _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_abbrechen") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.True(gesperrt)
        Assert.False(PdaServer.Gesperrt(46))
        Assert.False(PdaServer.Belegt(46))
    End Sub

    ' Manager (Code 100): Managerfenster, "Tische entsperren" (UNLOCKALLTABLES) gibt den an der Kasse gesperrten Tisch 47
    ' frei; der Verbindungstest (CONNTESTPING) misst, bis er wieder beendet wird
    <Fact>
    Public Sub Manager_TischeEntsperren_Verbindungstest()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        ' Ein zweites Handgerät (DEVICE02) sperrt Tisch 47 an der Kasse; die Kasse antwortet, bevor sie die Sperre schreibt
        mdl_AllgemeineFunktionen.TCPSenden("#DEVICE02|CMD_LOCKTABLE|USER=1|TABLE=47|VALUE=1|#")
        Assert.True(Dialoge.WarteBis(Function() PdaServer.Gesperrt(47)))
        Dim ausgabe = "", aktuell = ""
        Dim b As New Bedienung
        b.Anmelden("100") _
         .Klick("frm_Hauptform", "btn_Manager") _
         .Klick("frm_manager", "btn_Entsperren") _
         .Dann(Function() Bereit("frm_manager"), Sub() ausgabe = Bedienung.Element("frm_manager", "lbl_Ausgabe").Text) _
         .Klick("frm_manager", "btn_Verbindungstest") _
         .Dann(Function() Bedienung.Element("frm_manager", "Label_aktuell").Text.EndsWith(" ms"), Sub()
                                                                                                   aktuell = Bedienung.Element("frm_manager", "Label_aktuell").Text
                                                                                                   CType(Bedienung.Element("frm_manager", "btn_Verbindungstest"), Button).PerformClick()
                                                                                               End Sub, True) _
         .Klick("frm_manager", "btn_beenden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.Matches("^Es wurden [1-9][0-9]* Tische entsperrt$", ausgabe)
        Assert.False(PdaServer.Gesperrt(47))
        Assert.Matches("^[0-9]+ ms$", aktuell)
    End Sub

    ' Preisebene per Funktionstaste "P002" (10 % Rabatt auf Preis 1): das Schnitzel kostet 13,41, die Kasse erhält den Preis
    <Fact>
    Public Sub Preisebene_Rabatt()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim titel = ""
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(49) _
         .KlickText("frm_buchen", "10% Rabatt") _
         .KlickText("frm_buchen", "Wiener Schnitzel") _
         .Dann(Function() Bereit("frm_buchen"), Sub() titel = Bedienung.Element("frm_buchen", "lbl_Titel").Text) _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.StartsWith("DEMO Wiener Schnitzel (2)", titel)
        Dim z = PdaServer.Artikel(49).First(Function(a) a.Bezeichnung = "Wiener Schnitzel")
        Assert.Equal(13.41, z.Preis, 2)
        Assert.Equal(14.9, z.Normalpreis, 2)
    End Sub

    ' Funktionstaste "Preis ändern" nach dem Buchen: neuer Preis 3,50 für das Bier, die Kasse erhält ihn
    <Fact>
    Public Sub Preis_Aendern()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim liste As New List(Of String)
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(50) _
         .KlickText("frm_buchen", "Bier 0,5 l") _
         .KlickText("frm_buchen", "Preis ändern") _
         .Tippe("frm_buchen", "TextBox_preis", "3,50") _
         .Klick("frm_buchen", "btn_preisok") _
         .Dann(Function() Bereit("frm_buchen"), Sub() liste.AddRange(CType(Bedienung.Element("frm_buchen", "ListBox_Buchung"), ListBox).Items.Cast(Of String))) _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.Contains("GESAMTSUMME: 3,50", liste.Last)
        Assert.Equal(3.5, PdaServer.Artikel(50).First(Function(a) a.Bezeichnung = "Bier 0,5 l").Preis, 2)
    End Sub

    ' Menü "Artikelliste": Suche "Apfel" findet den Apfelstrudel; auswählen und buchen, Fertig sendet ihn an die Kasse
    <Fact>
    Public Sub Artikelsuche_Buchen()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim treffer As New List(Of String)
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(51) _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_Artikelliste") _
         .Tippe("frm_buchen", "TextBox_Artikelsuche", "Apfel") _
         .Dann(Function() Bereit("frm_buchen"), Sub()
                                                    Dim l = CType(Bedienung.Element("frm_buchen", "ListBox_Artikel"), ListBox)
                                                    treffer.AddRange(l.Items.Cast(Of String))
                                                    l.SelectedIndex = 0
                                                End Sub) _
         .Klick("frm_buchen", "btn_modifikation") _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.Equal({"12   Apfelstrudel"}, treffer)
        Assert.Contains("Apfelstrudel", PdaServer.Artikel(51).Where(Function(a) a.Menge <> 0).Select(Function(a) a.Bezeichnung))
    End Sub

    ' Tischplan 1 (LOADTABLEPLAN): Tisch 48 im Plan antippen und öffnen
    <Fact>
    Public Sub Tischplan_TischAntippenUndOeffnen()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim knopf = "", titel = ""
        Dim b As New Bedienung
        b.Anmelden("111") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_plan1") _
         .Dann(Function() Bereit("frm_Tischuebersicht") AndAlso Bedienung.Element("frm_Tischuebersicht", "PictureBox1").Visible, Sub()
                                                                                                                                     Dim bild = Bedienung.Element("frm_Tischuebersicht", "PictureBox1")
                                                                                                                                     GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bild, {New MouseEventArgs(MouseButtons.Left, 1, 30, 30, 0)})
                                                                                                                                     knopf = Bedienung.Element("frm_Tischuebersicht", "btn_oeffnen").Text
                                                                                                                                 End Sub) _
         .Klick("frm_Tischuebersicht", "btn_oeffnen") _
         .Dann(Function() Bereit("frm_buchen"), Sub() titel = Bedienung.Element("frm_buchen", "lbl_Titel").Text) _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_abbrechen") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.Equal("T 48 öffnen", knopf)
        Assert.Contains("Tisch: 48", titel)
        mdl_Hauptmodul.LadeSettings()
        Assert.Equal(6, mdl_Hauptmodul.ProgrammSettings.ArtDerTischAnsicht)
    End Sub

    ' Lebenszeichen: ohne Verkehr fragt die Tischübersicht alle 20 s die Kasse (KEEPALIVEPING); ein Ruf des Kellners an der
    ' Kasse (Knopf im PDA-Fenster) kommt so beim Handgerät an und wird an der Kasse zurückgesetzt
    <Fact>
    Public Sub LebenszeichenUndKellnerruf()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim titel = ""
        Dim b As New Bedienung
        b.Anmelden("111") _
         .Dann(Function() Bereit("frm_Tischuebersicht"), Sub() PdaServer.Auftrag("rufen")) _
         .Dann(Function() PdaServer.Erledigt("rufen"), Sub() titel = Bedienung.Element("frm_Tischuebersicht", "lbl_Titel").Text) _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.Matches("^DEMO Fr. Maria Muster\r\n\d\d\.\d\d\.\d{4} \d\d:\d\d:\d\d$", titel)
    End Sub

    ' Änderung eines gebuchten Artikels, "handschriftlich": eine Notiz zeichnen und speichern (PICTURE); die Kasse legt sie als
    ' B<Tisch>_<Buchung>.jpg ab, das Handgerät merkt sich den Namen an der Buchung und sendet ihn mit dem Tisch
    <Fact>
    Public Sub HandschriftlicheNotiz()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim b As New Bedienung
        Dim Maus = Sub(methode As String, x As Integer, y As Integer)
                       GetType(Control).GetMethod(methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Bedienung.Element("frm_buchen", "Panel_handschriftlich"), {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
                   End Sub
        b.Anmelden("111").Tisch(52) _
         .KlickText("frm_buchen", "Wiener Schnitzel") _
         .Klick("frm_buchen", "btn_modifikation") _
         .Klick("frm_buchen", "btn_Handschriftlich") _
         .Dann(Function() Bereit("frm_buchen"), Sub()
                                                    Maus("OnMouseDown", 20, 20)
                                                    Maus("OnMouseMove", 80, 60)
                                                    Maus("OnMouseMove", 140, 30)
                                                End Sub) _
         .Klick("frm_buchen", "btn_HandschriftlichSpeichern") _
         .Klick("frm_buchen", "btn_AenderungAbbrechen") _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.True(IO.File.Exists(IO.Path.Combine(PdaServer.Daten, "Temp", "B52_1.jpg")))
        Assert.Equal("B52_1", PdaServer.Artikel(52).First(Function(a) a.Bezeichnung = "Wiener Schnitzel").HandschriftlichBildName)
    End Sub

    ' Funktionstaste "Tisch Splitten" am gesendeten Tisch 53: das Bier auf Platz 1 legen, Plätze tauschen, Teilabrechnung
    ' von Platz 1 mit "BAR Rechnung" (SENDTABLE und BILLING mit SPLITT): die Kasse rechnet nur das Bier ab, das Schnitzel
    ' bleibt; das Handgerät öffnet den Tisch zum Weitersplitten wieder
    <Fact>
    Public Sub Teilabrechnung_NachTischSplitten()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim drucke = Druckausgaben()
        Dim rest As New List(Of String)
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(53) _
         .KlickText("frm_buchen", "Wiener Schnitzel") _
         .KlickText("frm_buchen", "Bier 0,5 l") _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Tisch(53) _
         .KlickText("frm_buchen", "Tisch Splitten") _
         .Dann(Function() Bereit("frm_buchen"), Sub() CType(Bedienung.Element("frm_buchen", "ListBox_Splitt"), ListBox).SelectedIndex = 1) _
         .Klick("frm_buchen", "btn_tauschen") _
         .Klick("frm_buchen", "Button_Teilabrechnung") _
         .KlickText("frm_buchen", "BAR Rechnung") _
         .Dann(Function() Bereit("frm_buchen") AndAlso Bedienung.Element("frm_buchen", "Panel_Splitt").Visible, Sub() rest.AddRange(CType(Bedienung.Element("frm_buchen", "ListBox_Splitt"), ListBox).Items.Cast(Of String))) _
         .Klick("frm_buchen", "Button_abbrechenSplitt") _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_abbrechen") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.Equal(2, rest.Count)
        Assert.Contains("Wiener Schnitzel", rest(0))
        Assert.True(PdaServer.Belegt(53))
        Assert.Equal({"Wiener Schnitzel"}, PdaServer.Artikel(53).Where(Function(a) a.Menge <> 0).Select(Function(a) a.Bezeichnung).ToList)
        Dim rechnung = Druckausgaben().Except(drucke).Select(Function(d) IO.File.ReadAllText(d)).Single(Function(t) t.Contains("Tisch: 53/"))
        Assert.Contains("4,20 Bier 0,5 l", rechnung)
        Assert.DoesNotContain("Wiener Schnitzel", rechnung)
    End Sub

    ' Funktionstaste "Zimmerinfo" (GETROOMS) zeigt die Zimmer der Hotelsoftware; Zahlungstaste "Auf Zimmer": Zimmer wählen,
    ' die Kasse rechnet den Tisch auf die Buchungsnummer ab und übergibt die Positionen der Hotelsoftware (HS3CASH.IN)
    <Fact>
    Public Sub Zimmerinfo_UndAbrechnungAufZimmer()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim zimmer As New List(Of String)
        Dim knopf = ""
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(54) _
         .KlickText("frm_buchen", "Wiener Schnitzel") _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Tisch(54) _
         .KlickText("frm_buchen", "Zimmerinfo") _
         .Dann(Function() Bereit("frm_ZimmerAuswahl"), Sub() zimmer.AddRange(CType(Bedienung.Element("frm_ZimmerAuswahl", "ListBox_Zimmer"), ListBox).Items.Cast(Of String))) _
         .Klick("frm_ZimmerAuswahl", "btn_Abbruch") _
         .KlickText("frm_buchen", "Auf Zimmer") _
         .Dann(Function() Bereit("frm_ZimmerAuswahl"), Sub()
                                                          CType(Bedienung.Element("frm_ZimmerAuswahl", "ListBox_Zimmer"), ListBox).SelectedIndex = 0
                                                          knopf = Bedienung.Element("frm_ZimmerAuswahl", "btn_beenden").Text
                                                      End Sub) _
         .Klick("frm_ZimmerAuswahl", "btn_beenden") _
         .Dann(Function() Bedienung.Fenster("frm_buchen") Is Nothing AndAlso Bereit("frm_Tischuebersicht")) _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.Equal({"12   Meier"}, zimmer)
        Assert.Equal("Auf Zimmer 12", knopf)
        Assert.False(PdaServer.Belegt(54))
        Dim zeile = Assert.Single(IO.File.ReadAllLines(PdaServer.Datei("hotel", "HS3CASH.IN")), Function(z) z.Contains("""Wiener Schnitzel"""))
        Assert.StartsWith("""4711"";", zeile)
        Assert.Contains(";""14,90"";", zeile)
    End Sub

    ' Zahlungstaste "Prozent" (Zahlungsart mit variablen Prozenten): ohne Eingabe und mit 101 % wird der Tisch nur
    ' gespeichert und freigegeben; mit 10 auf der Zifferntastatur (frm_Nummerneingabe) rechnet die Kasse mit 10 % Abzug ab
    <Fact>
    Public Sub ProzentAbrechnung_UeberNummerneingabe()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim drucke = Druckausgaben()
        Dim frei As New List(Of Boolean)
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(55) _
         .KlickText("frm_buchen", "Wiener Schnitzel") _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig")
        For Each eingabe In {"", "101", "10"}
            b.Tisch(55).KlickText("frm_buchen", "Prozent")
            For Each z In eingabe
                b.Klick("frm_Nummerneingabe", "btn_Nr" & z)
            Next
            b.Klick("frm_Nummerneingabe", "btn_beenden")
            If eingabe = "10" Then Exit For
            b.Meldung().Dann(Function() Bedienung.Fenster("frm_buchen") Is Nothing AndAlso Bereit("frm_Tischuebersicht"), Sub() frei.Add(PdaServer.Belegt(55) AndAlso Not PdaServer.Gesperrt(55)))
        Next
        b.Dann(Function() Bedienung.Fenster("frm_buchen") Is Nothing AndAlso Bereit("frm_Tischuebersicht")) _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Equal({"Ohne Prozenteingabe keine Abrechnung auf diese Zahlungsart möglich. Tisch wird nur gespeichert, jedoch nicht abgerechnet!",
                      "Prozentabzüge nur über 0% und bis 100% möglich. Tisch wird nur gespeichert, jedoch nicht abgerechnet!"}, b.Meldungen)
        Assert.Equal({True, True}, frei)
        Assert.False(PdaServer.Belegt(55))
        Dim rechnung = Druckausgaben().Except(drucke).Select(Function(d) IO.File.ReadAllText(d)).Single(Function(t) t.Contains("Tisch: 55/"))
        Assert.Contains("13,41 Wiener Schnitzel", rechnung)
    End Sub

    ' Funktionstaste "Ferndisplay Abruf": die gesendete Gemüsesuppe steht im Küchendisplay der Kasse (GETFERNDISPLAY);
    ' (ohne freigeschaltetes Küchendisplay mit "DEMO"); antippen markiert sie, "annoncieren" ruft sie in der Küche ab
    ' (SENDFERNDISPLAY)
    <Fact>
    Public Sub Kuechenabruf_Ferndisplay()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim liste As New List(Of String)
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(56) _
         .KlickText("frm_buchen", "Gemüsesuppe") _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Tisch(56) _
         .KlickText("frm_buchen", "Ferndisplay Abruf") _
         .Dann(Function() Bereit("frm_buchen"), Sub()
                                                    Dim l = CType(Bedienung.Element("frm_buchen", "ListBox_Fernabruf"), ListBox)
                                                    l.SelectedIndex = 0
                                                    liste.AddRange(l.Items.Cast(Of String))
                                                End Sub) _
         .Klick("frm_buchen", "btn_annoncieren") _
         .Dann(Function() Bereit("frm_buchen") AndAlso Not Bedienung.Element("frm_buchen", "Panel_Fernabruf").Visible) _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_abbrechen") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.Equal({"# Gemüsesuppe  DEMO"}, liste)
        Assert.True(CBool(PdaServer.Abfrage("Ferndisplay.bfp", "SELECT Abruf FROM Ferndisplay WHERE Tisch = ? AND PLU = '10'", 56)))
    End Sub

    ' Lagerstand auf der Taste: "Kaffee" fragt vor dem Buchen den Lagerstand an der Kasse ab (GETLAGERSTAND) und zeigt ihn;
    ' bei 0 zeigt die Taste "(aus)", gebucht wird trotzdem; ist die Kasse nicht erreichbar, kommt die Fehlermeldung und die
    ' Taste bleibt, wie sie war
    <Fact>
    Public Sub Lagerstand_AufDerTaste()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim liste As New List(Of String)
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(57) _
         .KlickText("frm_buchen", "Kaffee") _
         .KlickText("frm_buchen", "Kaffee (noch 7)") _
         .Dann(Function() Bereit("frm_buchen"), Sub() PdaServer.Abfrage("Artikel.bfp", "UPDATE Artikel SET Lager1 = 0 WHERE Artikelnummer = '5'")) _
         .KlickText("frm_buchen", "Kaffee (noch 7)") _
         .Dann(Function() Bedienung.MitText("frm_buchen", "Kaffee (aus)") IsNot Nothing, Sub()
                                                                                          liste.AddRange(CType(Bedienung.Element("frm_buchen", "ListBox_Buchung"), ListBox).Items.Cast(Of String))
                                                                                          mdl_Hauptmodul.ProgrammSettings.Portnummer = FreierPort()
                                                                                      End Sub) _
         .KlickText("frm_buchen", "Kaffee (aus)") _
         .Meldung() _
         .Dann(Function() Bedienung.MitText("frm_buchen", "Kaffee (aus)") IsNot Nothing, Sub() mdl_Hauptmodul.ProgrammSettings.Portnummer = PdaServer.Port) _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_abbrechen") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Equal({"Kasse ist nicht erreichbar"}, b.Meldungen)
        Assert.Contains("GESAMTSUMME: 9,60", liste.Last)
    End Sub

    ' Menü "Sitzplatz": Platz 2, Schnitzel buchen; "Änderung": "ohne" und den Modifikator Zwiebeln wählen, Zusatztext
    ' eingeben; das Mineralwasser schlägt seine Folgeartikel vor (Zitrone; die Nummer davor gibt es nicht): Zitrone wählen.
    ' Fertig: die Kasse hält das Schnitzel auf Platz 2 mit dem Text und "ohne Zwiebeln" (Menge -1) darunter, die Zitrone
    ' unter dem Wasser
    <Fact>
    Public Sub Modifikator_Zusatztext_Sitzplatz()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(58) _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_Sitzplatz") _
         .Klick("frm_buchen", "btn_Platz2") _
         .KlickText("frm_buchen", "Wiener Schnitzel") _
         .Klick("frm_buchen", "btn_modifikation") _
         .Klick("frm_buchen", "btn_ohne") _
         .Dann(Function() Bereit("frm_buchen"), Sub()
                                                    CType(Bedienung.Element("frm_buchen", "ListBox_Modifikationen"), ListBox).SelectedIndex = 0
                                                    Bedienung.Element("frm_buchen", "TextBox_Zusatztext").Text = "gut durch"
                                                End Sub) _
         .Klick("frm_buchen", "btn_AenderungAbbrechen") _
         .KlickText("frm_buchen", "Mineralwasser") _
         .Dann(Function() Bereit("frm_buchen") AndAlso Bedienung.Element("frm_buchen", "Panel_Aenderungen").Visible, Sub() CType(Bedienung.Element("frm_buchen", "ListBox_Modifikationen"), ListBox).SelectedIndex = 0) _
         .Klick("frm_buchen", "btn_AenderungAbbrechen") _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Dim tisch = PdaServer.Artikel(58)
        Assert.Equal(tisch.Single(Function(a) a.Bezeichnung = "Mineralwasser 0,5 l").InterneID, tisch.Single(Function(a) a.Bezeichnung = "Zitrone").InterneSubID)
        Dim schnitzel = tisch.Single(Function(a) a.Bezeichnung = "Wiener Schnitzel")
        Assert.Equal("gut durch", schnitzel.Zusatztext)
        Assert.Equal(2, schnitzel.Untertisch)
        Dim ohne = tisch.Single(Function(a) a.Bezeichnung = "ohne Zwiebeln")
        Assert.Equal(-1.0, ohne.Menge)
        Assert.Equal(schnitzel.InterneID, ohne.InterneSubID)
        Assert.Equal(2, ohne.Untertisch)
    End Sub

    ' Artikelsuche per Barcode (Funktionstaste "Barcodescanner": EAN scannen, Enter bucht die Cola) und nach Allergenen
    ' ("Allergiker": ohne Ei bleibt nur die Gemüsesuppe, ohne Ei und Sellerie nichts)
    <Fact>
    Public Sub Artikelsuche_BarcodeUndAllergene()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim ohneEi As New List(Of String), ohneEiSellerie As New List(Of String)
        Dim Liste = Function() CType(Bedienung.Element("frm_buchen", "ListBox_Allergiker"), ListBox).Items.Cast(Of String).ToList
        Dim b As New Bedienung
        b.Anmelden("111").Tisch(59) _
         .KlickText("frm_buchen", "Barcodescanner") _
         .Dann(Function() Bereit("frm_buchen"), Sub()
                                                    Dim feld = Bedienung.Element("frm_buchen", "textbox_Barcode")
                                                    feld.Text = "4000000000017"
                                                    GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(feld, {New KeyEventArgs(Keys.Enter)})
                                                End Sub) _
         .Klick("frm_buchen", "Button_BarcodeSchliessen") _
         .KlickText("frm_buchen", "Allergiker") _
         .Dann(Function() Bereit("frm_buchen"), Sub()
                                                    CType(Bedienung.Element("frm_buchen", "ComboBox_Allergiker1"), ComboBox).SelectedItem = "Ei"
                                                    ohneEi.AddRange(Liste())
                                                    CType(Bedienung.Element("frm_buchen", "ComboBox_Allergiker2"), ComboBox).SelectedItem = "Sellerie"
                                                    ohneEiSellerie.AddRange(Liste())
                                                End Sub) _
         .Klick("frm_buchen", "btn_allergikerAbbrechen") _
         .Klick("frm_buchen", "btn_menue").Klick("frm_buchen", "btn_fertig") _
         .Klick("frm_Tischuebersicht", "btn_menue").Klick("frm_Tischuebersicht", "btn_abmelden")
        b.Ausfuehren()
        Assert.Empty(b.Meldungen)
        Assert.Equal({"Gemüsesuppe"}, ohneEi)
        Assert.Empty(ohneEiSellerie)
        Assert.Equal({"Cola 0,5 l"}, PdaServer.Artikel(59).Select(Function(a) a.Bezeichnung).ToList)
    End Sub

    ' Uhrzeit von der Kasse (GETDATE; das Startfenster bietet es an, wenn das Gerät vor 2017 steht): das Handgerät setzt
    ' Datum und Uhrzeit der Kasse über DateString/TimeString. Die stellen unter Mono die Uhr nicht, sondern werfen
    ' PlatformNotSupportedException, nachdem sie den Wert umgewandelt haben; die Uhr dieses Rechners bleibt unberührt
    <Fact>
    Public Sub Uhrzeit_VonDerKasse()
        PdaServer.Starte()
        Einstellungen(PdaServer.Port)
        Dim fehler As Exception = Nothing
        Dim b As New Bedienung
        b.Dann(Function() Bedienung.Fenster("frm_Hauptform") IsNot Nothing, Sub()
                                                                                  Try
                                                                                      mdl_AllgemeineFunktionen.StelleAtomZeit()
                                                                                  Catch ex As Exception
                                                                                      fehler = ex
                                                                                  End Try
                                                                              End Sub)
        b.Ausfuehren()
        Assert.IsType(Of PlatformNotSupportedException)(fehler)
    End Sub

    ' Der neue Infobeleg (Zwischenrechnung) der Kasse für den Tisch, oder Nothing
    Friend Shared Function Infobeleg(vorher As List(Of String), tisch As Integer, bediener As String) As String
        For Each datei In Druckausgaben().Except(vorher)
            Dim text = IO.File.ReadAllText(datei)
            If text.Contains("Zwischenrechnung") AndAlso text.Contains("Tisch: " & tisch & vbLf) AndAlso text.Contains("Es bediente Sie " & bediener) Then Return text
        Next
        Return Nothing
    End Function

    Friend Shared Function Druckausgaben() As List(Of String)
        Dim ordner = IO.Path.Combine(IO.Path.GetTempPath(), "VPE_Ausgabe")
        If Not IO.Directory.Exists(ordner) Then Return New List(Of String)
        Return IO.Directory.GetFiles(ordner).ToList
    End Function

    Private Shared Function Bereit(fenster As String) As Boolean
        Dim f = Bedienung.Fenster(fenster)
        Return f IsNot Nothing AndAlso f.Enabled AndAlso Bedienung.MeldungsFenster() Is Nothing
    End Function
End Class
