Imports System.IO.Compression
Imports System.Reflection
Imports System.Xml.Linq
Imports QuavoTra

' Einrichtung und Wartung (Datensicherung, Wiederherstellung, Rücksetzen, Import, Update), Hintergrunddienste und
' die Lizenzprüfungen, soweit diese Aufgaben sie brauchen. Aufgaben, die mit End enden, laufen in einem Kindprozess:
' der Test startet sich selbst (xunit-Konsole, nur diese Methode) und prüft danach den Datenordner des Kindes.
Public Class WartungTests

    ' Im Kindprozess: Kasse starten, den Datenordner melden und True liefern.
    Private Shared Function IstKind() As Boolean
        ' ImKindprozess puts the report file path into WARTUNG_KIND. In the test runner's own
        ' process the variable is unset, so each test takes its parent branch.
        Dim meldung = Environment.GetEnvironmentVariable("WARTUNG_KIND")
        If meldung Is Nothing Then Return False
        ' Stored so that answer handlers in the child can write side files next to the report,
        ' with the suffixes ".meldung", ".weiter" and ".neustart".
        Kindmeldung = meldung
        ' Eine Aufgabe hat das Programm neu gestartet (Application.Restart startet dieselbe Befehlszeile): nur melden.
        If File.Exists(meldung) Then File.WriteAllText(meldung & ".neustart", "") : Environment.Exit(0)
        ' Reached only on the child's first run, when the report file does not yet exist.
        Kasse.Starte()
        Dialoge.Beantworte("(keines)", Nothing)   ' startet die Uhr, die unerwartete Meldungen schließt
        ' The report both tells the parent which data folder to inspect and shows that the child
        ' got this far. Because it now exists, a restarted copy of the child stops at the
        ' File.Exists check above.
        File.WriteAllText(meldung, Kasse.Daten)
        ' True sends the test into its child branch. Those branches end with End, Environment.Exit
        ' or Return. Where an Assert.True(False) follows the action, it fails the child run if the
        ' action returns instead of ending the process.
        Return True
    End Function

    ''' <summary>
    ''' The parent also sets this in ImKindprozess, so its assertions read the same side files the
    ''' child wrote under that path.
    ''' </summary>
    Private Shared Kindmeldung As String

    ' Startet die Testmethode in einem Kindprozess mit eigenem HOME und Arbeitsordner; liefert dessen Datenordner.
    ' Ohne AppDomain läuft das Kind nur für Application.Restart (das braucht die Einstiegsassembly).
    ' fall kommt als WARTUNG_FALL in die Umgebung des Kindes.
    Private Shared Function ImKindprozess(methode As String, Optional ohneAppDomain As Boolean = False, Optional fall As String = "") As String
        ' Each child gets its own temp home, so the user.config written under HOME and files put
        ' on the desktop stay out of the parent's environment.
        Dim heim = Path.Combine(Path.GetTempPath(), "wartung_" & Guid.NewGuid.ToString("N"))
        ' The Desktop folder is created before the child starts;
        ' Fernwartung_LegtProgrammAbStartScheitertHier later expects a file in DesktopDirectory.
        Directory.CreateDirectory(Path.Combine(heim, "Desktop"))
        Dim meldung = Path.Combine(heim, "daten.txt")
        ' Set before the child runs, so the parent's later reads of Kindmeldung & ".meldung" point
        ' into this child's home folder.
        Kindmeldung = meldung
        ' Passes the fully qualified test name, so the child runs only this method. The child's
        ' output is kept only to serve as the failure message below.
        Dim ausgabe = Kasse.ImKind("Tests.WartungTests." & methode, ohneAppDomain,
            New Dictionary(Of String, String) From {{"WARTUNG_KIND", meldung}, {"HOME", heim}, {"WARTUNG_FALL", fall}}, heim)
        ' If the child ended before IstKind wrote the report, this fails and shows the child's
        ' output.
        Assert.True(File.Exists(meldung), ausgabe)
        ' Returns the data folder path the child reported; the parent then queries that folder
        ' with Kasse.AbfrageIn.
        Return File.ReadAllText(meldung)
    End Function

    ' Klickt eine Schaltfläche wie der Benutzer (Click-Ereignis), auch wenn das Fenster nicht sichtbar ist.
    Private Shared Sub Klick(schalter As Control)
        ' Calls the protected Control.OnClick through reflection. Button.PerformClick does nothing
        ' when the button cannot be selected, for example on a hidden form. This also works for
        ' controls that have no PerformClick, such as the form itself in KasseSperren.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(schalter, {EventArgs.Empty})
    End Sub

    ' Die nächste Sicherheitsabfrage (Ja) und die Code-Eingabe beantworten.
    Private Shared Sub BestaetigeMitCode()
        ' Registered before the menu action, which then opens its confirmation prompt, answered
        ' Yes, and its code entry, answered OK with the code text.
        Dialoge.Klicke("Button_Yes")
        Dialoge.Klicke("Button_OK", "124578")
    End Sub

    ' Zeilen im Ereignisprotokoll (ErrorLog) des Programmordners, die den Text enthalten.
    Private Shared Function Protokollzeilen(text As String) As Integer
        ' Counts lines instead of testing presence. The log file keeps lines from earlier runs, so
        ' callers compare the count before and after. A missing file counts as 0. The path is
        ' relative to the current working folder.
        Return If(File.Exists("Local_EventLog.txt"), File.ReadAllLines("Local_EventLog.txt").Count(Function(z) z.Contains(text)), 0)
    End Function

    ' Ein Server auf diesem Rechner (für SMS- und Lizenzserver), der jede Anfrage mit der Antwort quittiert und sie merkt.
    Private Shared Function Server(antwort As String, anfragen As List(Of String)) As Net.HttpListener
        ' Binding to port 0 lets the operating system pick a free loopback port. The port is read
        ' out, released, and then used for the HttpListener prefix.
        Dim frei As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        frei.Start()
        Dim port = CType(frei.LocalEndpoint, Net.IPEndPoint).Port
        frei.Stop()
        Dim s As New Net.HttpListener
        ' HttpListener prefixes must end with "/". Callers append a path to this prefix, e.g.
        ' "api/sms".
        s.Prefixes.Add("http://127.0.0.1:" & port & "/")
        s.Start()
        ' Serves one request at a time for as long as the listener runs. When the Using block in
        ' the test disposes the listener, GetContext throws, and the empty Catch lets the thread
        ' end.
        Dim t As New Threading.Thread(Sub()
                                          Try
                                              While s.IsListening
                                                  Dim k = s.GetContext()
                                                  ' Locked because the test reads the list on its own
                                                  ' thread while this thread adds to it.
                                                  SyncLock anfragen
                                                      ' Only the request body is kept, e.g. the
                                                      ' form-encoded SMS parameters that the tests
                                                      ' URL-decode.
                                                      anfragen.Add(New StreamReader(k.Request.InputStream).ReadToEnd())
                                                  End SyncLock
                                                  ' Every request gets the same fixed body: "100" in
                                                  ' the SMS tests, "GESPERRT" in the licence test.
                                                  Dim b = Text.Encoding.UTF8.GetBytes(antwort)
                                                  k.Response.OutputStream.Write(b, 0, b.Length)
                                                  ' Closing the response sends it, so the program's
                                                  ' request returns.
                                                  k.Response.Close()
                                              End While
                                          Catch
                                          End Try
                                      End Sub) With {.IsBackground = True}
        t.Start()
        Return s
    End Function

    ' Die Datensicherung aus dem Backoffice-Menü in einen frischen Zielordner; pruefe sieht das noch offene Backoffice
    ' und den Zielordner.
    Private Shared Sub Sichere(pruefe As Action(Of frm_backoffice, String))
        ' A fresh target on every call, so the caller's Single sees only this run's archive.
        Dim ziel = Path.Combine(Path.GetTempPath(), "sicherung_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(ziel)
        ' The previous backup path is restored in Finally, because Einstellungen is shared by all
        ' tests in the process.
        Dim vorher = Kasse.Einstellungen.DatensicherungsPfad
        Kasse.Einstellungen.DatensicherungsPfad = ziel
        Try
            Using f As New frm_backoffice
                ' Confirms the next DialogForm through its AcceptButton. It is registered before
                ' the menu handler runs, because that handler opens the prompt.
                Dialoge.Beantworte("DialogForm", Sub(d) CType(d.AcceptButton, Button).PerformClick())
                ' The menu handler is called directly with a Nothing sender. pruefe runs after it
                ' returns and while the form is still open, so it can inspect f.Enabled and the
                ' panels.
                f.DatensicherungDurchführenToolStripMenuItem_Click(Nothing, EventArgs.Empty)
                pruefe(f, ziel)
            End Using
        Finally
            Kasse.Einstellungen.DatensicherungsPfad = vorher
            ' Deletes the target recursively, including any folder a check extracted into it.
            Directory.Delete(ziel, True)
        End Try
    End Sub

    <Fact>
    Public Sub Datensicherung_SchreibtZipMitDenDatenbanken()
        Kasse.Starte()
        Sichere(Sub(f, ziel)
                    ' Single fails if the backup wrote no matching zip or more than one.
                    Dim zip = Directory.GetFiles(ziel, "FlexX_Sicherung_*.zip").Single()
                    Dim inhalt = Path.Combine(ziel, "inhalt")
                    ' Extracted inside the target folder, so the cleanup in Sichere removes it as
                    ' well.
                    ZipFile.ExtractToDirectory(zip, inhalt)
                    ' Tische/Ordnermarkierung.txt shows that subfolders of the data folder go into
                    ' the archive with their relative paths.
                    For Each datei In {"Artikel.bfp", "Umsaetze.bfp", "Tische/Ordnermarkierung.txt"}
                        Assert.True(File.Exists(Path.Combine(inhalt, datei)), datei)
                    Next
                    ' The log entry contains the archive's own file name and must appear exactly
                    ' once.
                    Assert.Equal(1, CInt(Kasse.Abfrage("Protokoll.bfp", "SELECT COUNT(*) FROM Protokoll WHERE Logeintrag = ?", "Datensicherung " & Path.GetFileName(zip))))
                End Sub)
    End Sub

    ' Eine gesperrte Datei im Datenordner: die Sicherung meldet den Fehler, und das Backoffice ist wieder bedienbar.
    <Fact>
    Public Sub Datensicherung_GesperrteDateiMeldetFehlerUndGibtDasFormularFrei()
        Kasse.Starte()
        ' The file is placed directly in the data folder, so the backup has to read it.
        Dim gesperrt = Path.Combine(Kasse.Daten, "gesperrt.txt")
        File.WriteAllText(gesperrt, "x")
        Try
            ' FileShare.None keeps an exclusive lock for the whole Sichere call, so reading this
            ' file during the backup fails.
            Using sperre As New FileStream(gesperrt, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                Sichere(Sub(f, ziel)
                            ' After the error the form must be enabled again and the backup panel
                            ' hidden, so the error path undoes the busy state.
                            Assert.True(f.Enabled)
                            Assert.False(f.Panel_Sicherung.Visible)
                        End Sub)
            End Using
            ' Only the fixed prefix is compared; the text after the colon carries the error
            ' details.
            Assert.Contains(Dialoge.Meldungen, Function(m) m.StartsWith("Es ist ein Problem bei der Datensicherung aufgetreten:"))
        Finally
            ' Runs after the Using has closed the stream, so the lock is released.
            File.Delete(gesperrt)
        End Try
    End Sub

    <Fact>
    Public Sub DemodatenImport_Deutschland_SetztDeutscheSteuersaetze()
        If IstKind() Then
            Using f As New frm_importexport
                f.Show()
                ' The country is chosen first. The code answers are registered next, so they are
                ' in place when the Restaurant button asks for them.
                Klick(f.Button_LandDE)
                BestaetigeMitCode()
                Klick(f.Button_Restaurant)
            End Using
            Assert.True(False, "DemoArtikelEinspielen endet mit End")
        End If
        ' Parent branch: runs the child, then checks the data folder it left behind.
        Dim daten = ImKindprozess(NameOf(DemodatenImport_Deutschland_SetztDeutscheSteuersaetze))
        ' At least one article must carry rate 19, and none may keep 10 or 20. The first-start
        ' test expects 10 and 20 as Steuersatz1 and Steuersatz2.
        Assert.True(CInt(Kasse.AbfrageIn(daten, "Artikel.bfp", "SELECT COUNT(*) FROM Artikel WHERE Steuer1 = 19")) > 0)
        Assert.Equal(0, CInt(Kasse.AbfrageIn(daten, "Artikel.bfp", "SELECT COUNT(*) FROM Artikel WHERE Steuer1 IN (10, 20)")))
    End Sub

    ' Ein Demodatensatz ohne Archiv im Download-Ordner (Dienstleistung.zip fehlt): der Import bricht ab, das Touch-Layout bleibt.
    <Fact>
    Public Sub DemodatenImport_OhneArchiv_LaesstTouchLayoutStehen()
        If IstKind() Then
            Using f As New frm_importexport
                f.Show()
                BestaetigeMitCode()
                ' No country button is clicked before this one, unlike the German import.
                Klick(f.Button_Dienstleistung)
            End Using
            ' Return rather than a failing assert, because the aborted import does not end the
            ' process.
            Return
        End If
        Dim daten = ImKindprozess(NameOf(DemodatenImport_OhneArchiv_LaesstTouchLayoutStehen))
        ' Touch*.bfpdat files still existing after the abort show that the layout was not
        ' replaced.
        Assert.NotEmpty(Directory.GetFiles(Path.Combine(daten, "Touch"), "Touch*.bfpdat"))
    End Sub

    ' Der erste Start (Kasse.ErsterStart: leerer Datenordner, kein Artikel.bfp, frm_importexport "Restaurant"): die
    ' Funktionsebene 28 bekommt die Preisebenen des Datenordners, die Einstellungen werden gespeichert.
    <Fact>
    Public Sub ErsterStart_DemodatenImport_SchreibtFunktionsebeneUndEinstellungen()
        ' Runs in the test process, but with its own temp home, so the first start writes its
        ' user.config there.
        Dim heim = Path.Combine(Path.GetTempPath(), "erststart_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(heim, "Desktop"))
        ' The data folder is given with a trailing separator, the form StartTests shows the dialog
        ' stores.
        Dim daten = Path.Combine(heim, "daten") & Path.DirectorySeparatorChar
        Kasse.ErsterStart(daten, heim)
        ' The file name contains the level number held in Einstellungen.Ebene28.
        Using strom = File.OpenRead(Path.Combine(daten, "Touch", "TouchEbene" & Kasse.Einstellungen.Ebene28 & ".bfpdat"))
            ' The deserialized key array must contain a key for the second article price.
            Assert.Contains("P001 Zweiter Artikelpreis", Deserialize(Of TouchtastenStruct())(strom).Select(Function(t) t.FunktionsUnterArt))
        End Using
        ' Single requires that exactly one user.config was written under this home. The settings
        ' are keyed by their name attribute and compared as the strings stored in the XML.
        Dim einstellungen = XDocument.Load(Directory.GetFiles(heim, "user.config", SearchOption.AllDirectories).Single()).Descendants("setting").ToDictionary(Function(s) s.@name, Function(s) s.Value)
        Assert.Equal("False", einstellungen("nichtbeendet"))
        Assert.Equal({"10", "20", "0", "13"}, {einstellungen("Steuersatz1"), einstellungen("Steuersatz2"), einstellungen("Steuersatz3"), einstellungen("Steuersatz4")})
    End Sub

    ' Die Rücksetzfunktionen des Backoffice-Menüs, die weiterlaufen (im Kindprozess, weil sie die Daten löschen).
    <Fact>
    Public Sub Ruecksetzen_LoeschtNachCodeDieDaten()
        ' Runs only in the child, so the deletions hit the child's data folder; the parent just
        ' launches it and returns.
        If Not IstKind() Then ImKindprozess(NameOf(Ruecksetzen_LoeschtNachCodeDieDaten)) : Return
        ' Stock, a cash book entry, a customer and touch level 5 give each reset something to
        ' delete.
        Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Lager1 = 5, Lager3 = 2")
        SchreibeKassenbuchEintrag(100, 0, "Einlage", "", "Test")
        ErstelleKundenInDatenbank("K1")
        SpeichereTouchscreenTasten(5)
        Dim touch = Path.Combine(Kasse.Daten, "Touch")
        Using f As New frm_backoffice
            ' The first item-16 click gets the wrong code "falsch", so the articles must survive
            ' it.
            Dialoge.Klicke("Button_Yes") : Dialoge.Klicke("Button_OK", "falsch")
            f.ToolStripMenuItem16.PerformClick()
            Assert.True(CInt(Kasse.Abfrage("Artikel.bfp", "SELECT COUNT(*) FROM Artikel")) > 0)
            ' Item 14 zeroes stock Lager1 to Lager3 but keeps the articles; item 16 then deletes
            ' them.
            BestaetigeMitCode() : f.ToolStripMenuItem14.PerformClick()
            Assert.Equal(0.0, CDbl(Kasse.Abfrage("Artikel.bfp", "SELECT SUM(Lager1 + Lager2 + Lager3) FROM Artikel")))
            BestaetigeMitCode() : f.ToolStripMenuItem16.PerformClick()
            Assert.Equal(0, CInt(Kasse.Abfrage("Artikel.bfp", "SELECT COUNT(*) FROM Artikel")))
            ' Item 19 empties the cash book.
            BestaetigeMitCode() : f.ToolStripMenuItem19.PerformClick()
            Assert.Equal(0, CInt(Kasse.Abfrage("Kassenbuch.bfp", "SELECT COUNT(*) FROM Kassenbuch")))
            ' The customer reset gets a wrong code: the guests stay and no success message may
            ' appear.
            Dialoge.Klicke("Button_Yes") : Dialoge.Klicke("Button_OK", "falsch")
            f.KundenToolStripMenuItem.PerformClick()
            Assert.True(CInt(Kasse.Abfrage("Gast.bfp", "SELECT COUNT(*) FROM Gast")) > 0)
            Assert.DoesNotContain("Die Kundendaten wurden gelöscht.", Dialoge.Meldungen)
            BestaetigeMitCode() : f.KundenToolStripMenuItem.PerformClick()
            Assert.Equal(0, CInt(Kasse.Abfrage("Gast.bfp", "SELECT COUNT(*) FROM Gast")))
            ' Item 8 removes the level-5 key file written above, while TouchEbene1.bfpdat exists
            ' afterwards.
            BestaetigeMitCode() : f.ToolStripMenuItem8.PerformClick()
            Assert.False(File.Exists(Path.Combine(touch, "TouchEbene5.bfpdat")))
            Assert.True(File.Exists(Path.Combine(touch, "TouchEbene1.bfpdat")))
        End Using
        ' Each successful reset is logged exactly once, so the wrong-code attempts add no entry.
        For Each eintrag In {"Alle Artikel gelöscht", "Kassenbuch gelöscht", "Kundendaten gelöscht", "FlexX Tasten Kasse gelöscht"}
            Assert.Equal(1, CInt(Kasse.Abfrage("Protokoll.bfp", "SELECT COUNT(*) FROM Protokoll WHERE Logeintrag = ?", eintrag)))
        Next
    End Sub

    <Fact>
    Public Sub BuchungenLoeschen_SichertUndLeertDieBuchungsdaten()
        If IstKind() Then
            Using f As New frm_backoffice
                BestaetigeMitCode()
                ' The bookings reset ends the process; the parent checks the result.
                f.BuchungenToolStripMenuItem.PerformClick()
            End Using
            Assert.True(False, "Der Buchungsreset endet mit End")
        End If
        Dim daten = ImKindprozess(NameOf(BuchungenLoeschen_SichertUndLeertDieBuchungsdaten))
        For Each db In {"Protokoll", "Umsaetze", "Ferndisplay", "Zeiterfassung", "Lagerzugang", "Kassenbuch"}
            Assert.False(File.Exists(Path.Combine(daten, db & ".bfp")), db)
            ' Each database is kept under a name with today's date. "yyy" prints all four digits
            ' of a four-digit year.
            Assert.True(File.Exists(Path.Combine(daten, db & "_bis_" & Now.ToString("dd.MM.yyy") & "_reset.bfp")), db)
        Next
        ' Articles are not part of the bookings reset.
        Assert.True(File.Exists(Path.Combine(daten, "Artikel.bfp")))
    End Sub

    <Fact>
    Public Sub PDATastenLoeschen_EntferntDiePDATasten()
        If IstKind() Then
            ' Loading the PDA keys writes PDATouchTasten.bfpdat first, so there is a file to
            ' delete.
            Using p As New frm_PDAFlexXTasten : p.LadeTouchscreenTastenPDA() : End Using
            Assert.True(File.Exists(Path.Combine(Kasse.Daten, "Touch", "PDATouchTasten.bfpdat")))
            Using f As New frm_backoffice
                BestaetigeMitCode()
                f.ToolStripMenuItem18.PerformClick()
            End Using
            Assert.True(False, "Das Löschen der PDA-Tasten endet mit End")
        End If
        Dim daten = ImKindprozess(NameOf(PDATastenLoeschen_EntferntDiePDATasten))
        Assert.False(File.Exists(Path.Combine(daten, "Touch", "PDATouchTasten.bfpdat")))
        ' The log entry is read from the child's data folder through AbfrageIn.
        Assert.Equal(1, CInt(Kasse.AbfrageIn(daten, "Protokoll.bfp", "SELECT COUNT(*) FROM Protokoll WHERE Logeintrag = ?", "FlexX PDA Tasten gelöscht")))
    End Sub

    <Fact>
    Public Sub ArtikeldatenWiederherstellen_SpieltArtikelAusDerSicherungEin()
        If IstKind() Then
            ' The backup target lies under the child's data folder, and the setting points there.
            Dim ziel = Path.Combine(Kasse.Daten, "Temp", "Sicherung")
            Directory.CreateDirectory(ziel)
            Kasse.Einstellungen.DatensicherungsPfad = ziel
            SpeichereTouchscreenTasten(1)
            Using f As New frm_backoffice
                Dialoge.Beantworte("DialogForm", Sub(d) CType(d.AcceptButton, Button).PerformClick())
                f.DatensicherungDurchführenToolStripMenuItem_Click(Nothing, EventArgs.Empty)
                ' Articles are deleted after the backup, so a non-zero count afterwards can only
                ' come from the restore.
                LoescheAlleArtikelAusDatenbank()
                Dim zip = Directory.GetFiles(ziel, "*.zip").Single()
                Dialoge.Klicke("Button_Yes")
                Dialoge.Beantworte("DialogForm", Sub(d)
                                                     ' Picks the first ComboBox of exactly that type
                                                     ' whose text is empty, fills in the zip path, and
                                                     ' accepts.
                                                     d.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = zip
                                                     CType(d.AcceptButton, Button).PerformClick()
                                                 End Sub)
                ' Item 3 restores and then restarts the program. The restarted copy sees the
                ' existing report file in IstKind and only writes ".neustart".
                f.ToolStripMenuItem3.PerformClick()
            End Using
            Assert.True(False, "Die Wiederherstellung endet mit Neustart und End")
        End If
        ' The second argument runs the child without an AppDomain, so Application.Restart works.
        Dim daten = ImKindprozess(NameOf(ArtikeldatenWiederherstellen_SpieltArtikelAusDerSicherungEin), True)
        Assert.True(CInt(Kasse.AbfrageIn(daten, "Artikel.bfp", "SELECT COUNT(*) FROM Artikel")) > 0)
        ' The restarted process may finish after the first child has returned, so the parent polls
        ' for the marker.
        Assert.True(Dialoge.WarteBis(Function() File.Exists(Kindmeldung & ".neustart")), "kein Neustart")
    End Sub

    ' Verlassen des Tagesabschlusses: die Version (AblaufDatum aus AblaufDatumString) ist abgelaufen, also startet das
    ' Update; der Download kann hier nicht gelingen, frm_update meldet den Fehler und beendet das Programm.
    <Fact>
    Public Sub VersionAbgelaufen_UpdateScheitertUndBeendet()
        If IstKind() Then
            ' Precondition: the expiry date already lies in the past, otherwise leaving the
            ' day-end would not start an update.
            Assert.True(Now > Date.Parse(AblaufDatumString))
            ' Ohne Fenstermanager (Xvfb) aktiviert niemand das Fenster; das übernimmt der Test, wie es Windows täte.
            Dialoge.Beantworte("frm_update", Sub(u) GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(u, {EventArgs.Empty}))
            ' The message box title is saved to ".meldung" and the box closed, so frm_update can
            ' go on to End.
            Dialoge.Beantworte("MessageBoxForm", Sub(m)
                                                     File.WriteAllText(Kindmeldung & ".meldung", m.Text)
                                                     m.Close()
                                                 End Sub)
            Using f As New frm_tagesabschluss
                ' Leaving the day-end form starts the version check that opens frm_update.
                Klick(f.btn_verlassen)
            End Using
            Assert.True(False, "frm_update endet mit End")
        End If
        Dim daten = ImKindprozess(NameOf(VersionAbgelaufen_UpdateScheitertUndBeendet))
        ' The parent compares the title the child saved, not the message text.
        Assert.Equal("Updatefehler", File.ReadAllText(Kindmeldung & ".meldung"))
        Assert.Equal(1, CInt(Kasse.AbfrageIn(daten, "Protokoll.bfp", "SELECT COUNT(*) FROM Protokoll WHERE Logeintrag = ?", "Update automatisch gestartet")))
    End Sub

    ' Netzwerkupdate über den gemeinsamen Datenordner: die neuere Station legt ihre Programmdatei als updatefile.bfp ab,
    ' die ältere schreibt update.bat, die sie darüber kopiert (den Batch startet hier kein Windows).
    <Fact>
    Public Sub Netzwerkupdate_NeuereStationLegtProgrammAbAeltereHoltEs()
        If IstKind() Then
            ' A version.bfp whose first line differs from this station's version lets the first
            ' check treat this station as the newer one.
            File.WriteAllText(Path.Combine(Kasse.Daten, "version.bfp"), "Version 01.01.2020" & vbCrLf)
            PruefeVersion()
            ' The copy is checked by file length against the running QuavoTra.exe.
            Assert.Equal(New FileInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QuavoTra.exe")).Length, New FileInfo(Path.Combine(Kasse.Daten, "updatefile.bfp")).Length)
            ' The first line of version.bfp now holds this station's version.
            Assert.Equal(VariableProduktVersion, File.ReadAllLines(Path.Combine(Kasse.Daten, "version.bfp"))(0))
            ' This version string differs from the one now in version.bfp. The second check writes
            ' update.bat, and starting the batch throws Win32Exception here.
            VariableProduktVersion = "Version 01.01.2021"
            Assert.Throws(Of ComponentModel.Win32Exception)(Sub() PruefeVersion())
            Return
        End If
        ImKindprozess(NameOf(Netzwerkupdate_NeuereStationLegtProgrammAbAeltereHoltEs))
        Dim datei = Path.Combine(Environment.CurrentDirectory, "update.bat")
        Dim batch = File.ReadAllText(datei)
        ' Read and then deleted by the parent, so no update.bat stays in the working folder.
        File.Delete(datei)
        ' The batch must copy updatefile.bfp over QuavoTra.exe in the program folder with /y, with
        ' the target path in quotes.
        Assert.Contains("updatefile.bfp"" """ & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QuavoTra.exe") & """ /y", batch)
    End Sub

    ' Die Kasse sperren: frm_KasseGesperrt schließt erst bei einer gültigen Benutzerkennung.
    <Fact>
    Public Sub KasseSperren_EntsperrtNurMitBenutzerkennung()
        Kasse.Starte()
        ' Set inside the handler, which runs while ShowDialog blocks, and checked only after
        ' ShowDialog returns.
        Dim nachFalschemCode As Boolean
        Dialoge.Beantworte("frm_KasseGesperrt", Sub(k)
                                                    ' A wrong code answers the prompt that the click on
                                                    ' the form opens; the form must stay visible.
                                                    Dialoge.Klicke("Button_OK", "999999")
                                                    Klick(k)
                                                    nachFalschemCode = k.Visible
                                                    ' The second login code of operator 1 is a valid ID,
                                                    ' so the second click closes the form.
                                                    Dialoge.Klicke("Button_OK", Bediener(1).AnmeldeCode2)
                                                    Klick(k)
                                                End Sub)
        Using f As New frm_KasseGesperrt
            f.ShowDialog()
            Assert.True(nachFalschemCode)
            Assert.False(f.Visible)
        End Using
    End Sub

    ' USB-Geräteinfo: der Hintergrunddienst sucht die Geräte (WMI gibt es unter Mono nicht: keine gefunden), die Liste
    ' erscheint und wird danach geleert.
    <Fact>
    Public Sub USBGeraeteinfo_ZeigtDieGefundenenGeraete()
        Kasse.Starte()
        ' Filled in by the message box handler, so the assertion can check which box appeared.
        Dim titel As String = Nothing
        Dialoge.Beantworte("MessageBoxForm", Sub(m)
                                                 titel = m.Text
                                                 m.Close()
                                             End Sub)
        Using f As New frm_backoffice
            ' The click returns only after the device list box has been shown and closed.
            f.USBGeräteInformationToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal("USB-Geräteinfo", titel)
        ' After the click the worker has finished and Device_Details has been cleared.
        Assert.False(BGW_USB.IsBusy)
        Assert.Equal("", Device_Details)
    End Sub

    ' Bildschirmtastatur: Tastatur.exe ist ein Windows-Programm; hier scheitert der Start und wird nur protokolliert.
    <Fact>
    Public Sub Bildschirmtastatur_StartfehlerWirdProtokolliert()
        Kasse.Starte()
        ' Baseline count, because the log file keeps lines from earlier runs.
        Dim vorher = Protokollzeilen("Bildschirmtastatur nicht startbar")
        Using f As New frm_backoffice
            f.OnScreenTastaturStartenToolStripMenuItem.PerformClick()
        End Using
        ' The failed start must add exactly one matching log line.
        Assert.Equal(vorher + 1, Protokollzeilen("Bildschirmtastatur nicht startbar"))
    End Sub

    ' Tastentöne: in den Systemeinstellungen ein- und ausgeschaltet, läuft der Hintergrunddienst bzw. endet.
    <Fact>
    Public Sub Tastenton_DienstLaeuftNurWennEingeschaltet()
        Kasse.Starte()
        ' The setting is restored in Finally, so later tests see the previous value.
        Dim vorher = Kasse.Einstellungen.Touchbeep
        Using f As New frm_SystemSetup
            Try
                Kasse.Einstellungen.Touchbeep = True
                ' With the setting on, the check starts the tone worker.
                f.CheckTouchBeepSettings()
                Assert.True(BGW_Touchbeep.IsBusy)
            Finally
                ' Switched off in Finally, so the worker does not keep running if the assertion
                ' fails.
                Kasse.Einstellungen.Touchbeep = False
                f.CheckTouchBeepSettings()
                Kasse.Einstellungen.Touchbeep = vorher
            End Try
            ' The worker ends asynchronously after the switch-off, so the test polls.
            Assert.True(Dialoge.WarteBis(Function() Not BGW_Touchbeep.IsBusy))
        End Using
    End Sub

    ' Admin-Log: im Demomodus wird nichts protokolliert; der Versanddienst verschickt ein Protokoll nur, wenn der
    ' Hersteller erreichbar ist, sonst bleibt es liegen.
    <Fact>
    Public Sub AdminLog_BleibtOhneHerstellerLiegen()
        Kasse.Starte()
        Assert.True(DemoModus)
        ' In demo mode AdminLog writes no file.
        AdminLog("Demo")
        Assert.False(File.Exists(AdminLogfile))
        ' A pending entry written by hand; the worker has to try to send it.
        File.WriteAllText(AdminLogfile, "Eintrag")
        Try
            BGW_AdminLog.RunWorkerAsync()
            Assert.True(Dialoge.WarteBis(Function() Not BGW_AdminLog.IsBusy, 60))
            ' The file is unchanged, so the entry stays where it is.
            Assert.Equal("Eintrag", File.ReadAllText(AdminLogfile))
            ' The worker leaves a non-empty GlobalTestVariable.
            Assert.NotEqual("", GlobalTestVariable)
        Finally
            File.Delete(AdminLogfile)
        End Try
    End Sub

    ' Internetzeit beim Start: der Zeitserver (fest im Code) ist hier nicht erreichbar; das gilt als keine Abweichung.
    <Fact>
    Public Sub Internetzeit_OhneZeitserverKeineWarnung()
        ' An unreachable time server makes the check return False, so no warning is shown.
        Assert.False(WeichtWindowsZeitVonTimeServerAb())
    End Sub

    ' Erster Start: "Demo starten" setzt die Demo-Seriennummer; die Lizenzmodul-Abfrage (lc, Ersatz verweigert) ergibt
    ' den Demomodus.
    <Fact>
    Public Sub Lizenzmodul_OhneDongleBleibtEsDemomodus()
        ' Runs in a child, because the demo button saves a serial number to the settings.
        If Not IstKind() Then ImKindprozess(NameOf(Lizenzmodul_OhneDongleBleibtEsDemomodus)) : Return
        Using f As New frm_SeriennummerEingabe
            ' Registered before the demo click, which asks for confirmation.
            Dialoge.Klicke("Button_Yes")
            Klick(f.btn_demo)
        End Using
        Assert.Equal("11111-11111111-11", Kasse.Einstellungen.Programmseriennummer)
        Assert.True(PruefeDongle())
        ' Without a dongle the hardware serial is 0.
        Assert.Equal(0, Programmseriennummer.DongleSeriennummerAusHardware)
        Assert.Equal("Demoversion", Programmseriennummer.ZusatzinfoUeberLizenz)
    End Sub

    ' Lizenzabgleich: im Demomodus fragt die Kasse nicht; sonst kann die Antwort des Lizenzservers (der Ersatz
    ' verweigert immer) nur sperren.
    <Fact>
    Public Sub Lizenzabgleich_KannNurSperren()
        Kasse.Starte()
        Dim anfragen As New List(Of String)
        ' Both values are restored in Finally, because they are shared state.
        Dim url = Kasse.Einstellungen.LizenzServerURL, demo = DemoModus
        Using s = Server("GESPERRT", anfragen)
            ' The licence URL is pointed at the local server, with a path below its prefix.
            Kasse.Einstellungen.LizenzServerURL = s.Prefixes.First() & "lizenzabgleich"
            Try
                DemoModus = True
                ' In demo mode no request may be sent.
                UebermittleLizenzdaten()
                Assert.Empty(anfragen)
                DemoModus = False
                UebermittleLizenzdaten()
                ' Outside demo mode exactly one request goes out, and the "GESPERRT" reply turns
                ' demo mode back on.
                Assert.Single(anfragen)
                Assert.True(DemoModus)
            Finally
                Kasse.Einstellungen.LizenzServerURL = url
                DemoModus = demo
            End Try
        End Using
    End Sub

    ' Uhrzeit-Takt des Hauptfensters: zur eingestellten Zeit geht der Tagesbericht per SMS hinaus, zum Tagesende
    ' schließt sich die Kasse.
    <Fact>
    Public Sub UhrzeitTakt_SendetSMSBerichtUndBeendetZumTagesende()
        ' Runs in a child, because the tick closes the program at TagesEnde.
        If Not IstKind() Then ImKindprozess(NameOf(UhrzeitTakt_SendetSMSBerichtUndBeendetZumTagesende)) : Return
        Dim anfragen As New List(Of String)
        Using s = Server("100", anfragen), f As New frm_hauptform
            Kasse.Einstellungen.SMSServerURL = s.Prefixes.First() & "api/sms"
            ' 64 characters, the key length the SMS test requires.
            Kasse.Einstellungen.SMSAPI = New String("k"c, 64)
            Kasse.Einstellungen.SMSAbsender = "Kasse"
            Kasse.Einstellungen.SMSEmpfaenger = "+43660123456"
            ' In the last five seconds of a minute it waits six seconds first. This keeps the
            ' HH:mm and HH:mm:ss values in the same minute as the tick, e.g. 12:00:57 moves on to
            ' 12:01:03.
            If Now.Second > 55 Then Threading.Thread.Sleep(6000)
            ' Report time equals now to the second and day end equals now to the minute, so a
            ' single tick triggers both.
            Kasse.Einstellungen.SMSBerichtUhrzeit = Now.ToString("HH:mm:ss")
            Kasse.Einstellungen.TagesEnde = Now.ToString("HH:mm")
            Dim vorher = Protokollzeilen("zum definierten Tagesende autom. beendet")
            ' A private field of the main form is set through reflection before the tick.
            GetType(frm_hauptform).GetField("BatterieStandAusleseZeit", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, 30)
            ' The private Timer1_Tick is invoked once directly instead of waiting for the timer.
            GetType(frm_hauptform).GetMethod("Timer1_Tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
            ' Single requires exactly one SMS request.
            Dim sms = Net.WebUtility.UrlDecode(anfragen.Single())
            ' The decoded body starts with the recipient, the sender and a text beginning with the
            ' station name.
            Assert.StartsWith("to=+43660123456&from=Kasse&text=Kasse: 11111", sms)
            Assert.Contains("Gesamtumsatz", sms)
            Assert.Equal(vorher + 1, Protokollzeilen("zum definierten Tagesende autom. beendet"))
        End Using
    End Sub

    ' Import aus dem Vorgängerprogramm: ein Exportordner (TischplanMain.exp, Artikel.bfp im alten Schema mit
    ' Gruppennummern, Artikelgruppen.exp, ein Tischplan) wird übernommen.
    <Fact>
    Public Sub ImportAusVorgaenger_UebernimmtArtikelGruppenUndTischplaene()
        If Not IstKind() Then ImKindprozess(NameOf(ImportAusVorgaenger_UebernimmtArtikelGruppenUndTischplaene)) : Return
        Dim export = Path.Combine(Kasse.Daten, "Temp", "Export")
        Directory.CreateDirectory(export)
        ' The current Artikel.bfp is copied and then reshaped into the old schema.
        File.Copy(Path.Combine(Kasse.Daten, "Artikel.bfp"), Path.Combine(export, "Artikel.bfp"))
        ' Same form as the other Kasse.Abfrage calls, which take paths such as "Artikel.bfp".
        Dim alt = Path.Combine("Temp", "Export", "Artikel.bfp")
        ' Columns the old schema lacks are dropped, two old columns are added, and every article
        ' gets group number 1.
        For Each spalte In {"Waagenartikel", "KeinRabatt", "KeinAHPreis", "Webtext", "Shopreihung"}
            Kasse.Abfrage(alt, "ALTER TABLE Artikel DROP COLUMN " & spalte)
        Next
        Kasse.Abfrage(alt, "ALTER TABLE Artikel ADD Schankanlagennummer TEXT(50)")
        Kasse.Abfrage(alt, "ALTER TABLE Artikel ADD FarbeGroesseInfo TEXT(50)")
        Kasse.Abfrage(alt, "UPDATE Artikel SET Artikelgruppe = '1'")
        ' 400 lines: "Alte Gruppe" first, then empty lines. The import must map group number 1 to
        ' this name.
        File.WriteAllLines(Path.Combine(export, "Artikelgruppen.exp"), {"Alte Gruppe", ""}.Concat(Enumerable.Repeat("", 398)))
        ' 5 areas of 6 lines each, 30 lines in all.
        File.WriteAllLines(Path.Combine(export, "TischplanMain.exp"), Enumerable.Range(1, 5).SelectMany(Function(i) {"Bereich " & i, "", "-1", "", "", ""}))
        ' 200 tables of 11 lines each, 2200 lines in all.
        File.WriteAllLines(Path.Combine(export, "Tischplan1.exp"), Enumerable.Range(1, 200).SelectMany(Function(i) {i.ToString, "T" & i, "-1", "-16777216", "10", "20", "50", "40", "True", "", ""}))
        Using f As New frm_backoffice
            ' The folder is preset and the DialogForm answer registered before the import click.
            f.FolderBrowserDialog1.SelectedPath = export
            Dialoge.Beantworte("DialogForm", Sub(d) CType(d.AcceptButton, Button).PerformClick())
            f.BFImportToolStripMenuItem.PerformClick()
        End Using
        Dim anzahl = CInt(Kasse.Abfrage(alt, "SELECT COUNT(*) FROM Artikel"))
        ' Every old article must arrive with the group name and Waagenartikel 0.
        Assert.Equal(anzahl, CInt(Kasse.Abfrage("Artikel.bfp", "SELECT COUNT(*) FROM Artikel WHERE Artikelgruppe = 'Alte Gruppe' AND Waagenartikel = 0")))
        ' Reloads the table plans from disk, so the imported area names are visible.
        TischplanLaden()
        Assert.Equal("Bereich 1", Tischplan(1).Beschriftung)
        Assert.True(File.Exists(Path.Combine(Kasse.Daten, "Touch", "Tischplan1.bfpdat")))
        Assert.Contains(Dialoge.Meldungen, Function(m) m.StartsWith("Der Import der Grunddaten wurde abgeschlossen"))
    End Sub

    ' Fernwartung: legt das Fernwartungsprogramm in Download und auf den Desktop und startet es (ein Windows-Programm:
    ' hier scheitert der Start, bevor End erreicht wird).
    <Fact>
    Public Sub Fernwartung_LegtProgrammAbStartScheitertHier()
        If Not IstKind() Then ImKindprozess(NameOf(Fernwartung_LegtProgrammAbStartScheitertHier)) : Return
        Using f As New frm_backoffice
            ' Starting the remote-maintenance program throws Win32Exception here, so the click
            ' ends before End.
            Assert.Throws(Of ComponentModel.Win32Exception)(Sub() f.FernwartungToolStripMenuItem.PerformClick())
        End Using
        Assert.True(File.Exists(Path.Combine(Kasse.Daten, "Download", "AnyDesk Fernwartung.exe")))
        Assert.True(File.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "AnyDesk Fernwartung.exe")))
    End Sub

    ' Startprüfungen von Sub main: ein Zahlenformat ohne Dezimalkomma (die Windows-Region, hier die Kultur en-US) und
    ' ein Programmordner außer C:\QuavoTra\ (der Release-Ordner der Tests enthält kein \DEBUG) beenden das Programm.
    <Fact>
    Public Sub Start_FalschesZahlenformatOderProgrammordnerBeendet()
        If IstKind() Then
            ' The child gets WARTUNG_FALL from ImKindprozess; "en-US" uses a point as decimal
            ' separator.
            If Environment.GetEnvironmentVariable("WARTUNG_FALL") = "en-US" Then Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
            For Each fenster In {"MessageBoxForm", "FRM_Messagebox"}
                Dialoge.Beantworte(fenster, Sub(m)
                                                ' Both message box types append their text plus a
                                                ' line feed, so the parent can tell how many boxes
                                                ' appeared.
                                                File.AppendAllText(Kindmeldung & ".meldung", If(TypeOf m Is FRM_Messagebox, CType(m, FRM_Messagebox).Label_Nachricht.Text, m.Text) & vbLf)
                                                m.Close()
                                            End Sub)
            Next
            ' Calls main with no arguments.
            mdl_Hauptmodul.main({})
            Assert.True(False, "Sub main endet hier mit End")
        End If
        ImKindprozess(NameOf(Start_FalschesZahlenformatOderProgrammordnerBeendet), fall:="en-US")
        ' Exactly one message: main ends right after the number-format check.
        Assert.Equal("Zahlenformat einstellen" & vbLf, File.ReadAllText(Kindmeldung & ".meldung"))
        ' The second run has no culture override, so it passes the number-format check and stops
        ' at the program-folder check.
        ImKindprozess(NameOf(Start_FalschesZahlenformatOderProgrammordnerBeendet))
        Assert.Contains("ausschließlich aus dem Ordner C:\QuavoTra\ gestartet werden", File.ReadAllText(Kindmeldung & ".meldung"))
    End Sub

    ' Lizenzlaufzeit (Sub main zeigt sie unter 11 Tagen): bis 50 Tage nach Ablauf geht es mit "Start" weiter,
    ' danach beendet "Start" das Programm.
    <Fact>
    Public Sub Lizenzlaufzeit_SperrtNach50TagenAblauf()
        If IstKind() Then
            ' die Texte einer Lizenz: ohne die Demo-Seriennummer, die "Demo starten" gespeichert hat
            Programmseriennummer = New SeriennumStruct
            Dim titel = ""
            ' -10 is within 50 days, so Start continues and ".weiter" gets the title. At -51 Start
            ' ends the process, so the file keeps the -10 title.
            For Each tage In {-10, -51}
                Programmseriennummer.AnzahlVerbleibenderTage = tage
                Dialoge.Beantworte("FRM_Lizenzlaufzeit", Sub(f)
                                                             titel = CType(f, FRM_Lizenzlaufzeit).Label_Titel.Text
                                                             CType(f, FRM_Lizenzlaufzeit).Button_Start.PerformClick()
                                                         End Sub)
                ' Uses the form's default instance.
                QuavoTra.My.MyProject.Forms.FRM_Lizenzlaufzeit.ShowDialog()
                File.WriteAllText(Kindmeldung & ".weiter", titel)
            Next
            Assert.True(False, "Start endet nach 50 Tagen mit End")
        End If
        ImKindprozess(NameOf(Lizenzlaufzeit_SperrtNach50TagenAblauf))
        Assert.Equal("Ihre Lizenz ist vor 10 Tagen abgelaufen!", File.ReadAllText(Kindmeldung & ".weiter"))
    End Sub

    ' Mit einer Backoffice-Lizenz (Afterlife, vom Lizenzmodul gesetzt) öffnet der Tisch nicht zum Buchen, und der
    ' PDA-Sync beendet sich mit einer Meldung (im Kindprozess).
    <Fact>
    Public Sub BackofficeLizenz_VerweigertBuchungenUndPDASync()
        If IstKind() Then
            Afterlife = True
            Dialoge.Beantworte("FRM_Messagebox", Sub(m)
                                                     File.WriteAllText(Kindmeldung & ".meldung", CType(m, FRM_Messagebox).Label_Nachricht.Text)
                                                     m.Close()
                                                 End Sub)
            ' Showing the PDA monitor ends the process after the message.
            QuavoTra.My.MyProject.Forms.frm_PDAUeberwachung.Show()
            Assert.True(False, "Der PDA-Sync endet mit End")
        End If
        ImKindprozess(NameOf(BackofficeLizenz_VerweigertBuchungenUndPDASync))
        Assert.Equal("Mit einer Backoffice / Afterlife Lizenz ist kein PDA-Sync möglich!", File.ReadAllText(Kindmeldung & ".meldung"))
        ' The second half runs in the test process, because refusing to open the table does not
        ' end the program.
        Kasse.Starte()
        Dim haupt = QuavoTra.My.MyProject.Forms.frm_hauptform
        ' Reset in Finally, because Afterlife is shared state.
        Afterlife = True
        Try
            ' am Hauptschirm mit Code 100 anmelden, die offenen Tische zeigen, Tisch 17 eingeben und öffnen
            If Not haupt.Visible Then haupt.Show()
            For Each taste In {"btn_1", "btn_0", "btn_0", "btn_Ok", "Button_offenetische"}
                ' Buttons are found by name in nested controls.
                CType(haupt.Controls.Find(taste, True)(0), Button).PerformClick()
            Next
            haupt.Label_Tischnummer.Text = "17"
            haupt.btn_TischOeffnen.PerformClick()
        Finally
            Afterlife = False
        End Try
        Assert.Contains("Mit einer Backoffice-Lizenz können Sie keine Buchungen erstellen!", Dialoge.Meldungen)
        ' Table 17 must not be marked as locked, because opening was refused.
        Assert.False(CBool(Kasse.Abfrage("Tische.bfp", "SELECT Gesperrt FROM Tische WHERE ID=17")))
        Assert.False(Application.OpenForms.OfType(Of frm_buchen).Any(Function(f) f.Visible))
    End Sub

    ' Touchtasten automatisch befüllen (Taste im Tasteneditor): nach Sicherheitsabfrage und Code bekommt jede sichtbare
    ' Artikelgruppe ab Ebene 4 eine Ebene mit ihren Artikeln, das Hauptmenü (Ebene 2) je eine Sprungtaste dorthin
    ' (im Kindprozess, weil alle Ebenen überschrieben werden).
    <Fact>
    Public Sub TouchtastenAutomatisch_BefuelltEbenenAusArtikelgruppen()
        If Not IstKind() Then ImKindprozess(NameOf(TouchtastenAutomatisch_BefuelltEbenenAusArtikelgruppen)) : Return
        ' Starts after index 0 and keeps named groups not hidden on touch, in order.
        Dim gruppen = Artikelgruppen.Skip(1).Where(Function(g) g.Name <> "" AndAlso Not g.intouchausblenden).Select(Function(g) g.Name).ToList()
        ' The first such group that has articles; its first article is checked below.
        Dim gruppe = gruppen.First(Function(g) Artikelliste.Any(Function(a) a.Artikelgruppe = g))
        Dim artikel = Artikelliste.First(Function(a) a.Artikelgruppe = gruppe).Artikelnummer
        Using ft As New frm_FlexXTasten
            ft.Show()
            ' BeginInvoke queues the answers on the automatic form's message loop, where they run
            ' after it has shown. The form is closed if it is still visible.
            Dialoge.Beantworte("FRM_FlexXTastenAutomatisch", Sub(a) a.BeginInvoke(New MethodInvoker(Sub()
                                                                                                      BestaetigeMitCode()
                                                                                                      CType(a, FRM_FlexXTastenAutomatisch).btn_automatischbefuellen.PerformClick()
                                                                                                      If a.Visible Then a.Close()
                                                                                                  End Sub)))
            ft.btn_automatischbefuellen.PerformClick()
        End Using
        ' Reloads the levels from disk to see what the fill wrote.
        LadeTouchscreenEbenen()
        ' The first visible group must land on level 4.
        Assert.Equal(gruppen(0), Touchebenen(4).Name)
        Dim ebene = Array.FindIndex(Touchebenen, Function(t) t.Name = gruppe)
        LadeTouchscreenTasten(ebene)
        Assert.Equal(artikel, Touchtasten(1).Artikelnummer)
        LadeTouchscreenTasten(2)
        ' Zielebene is one below the level index, e.g. a group on level 5 has Zielebene 4.
        Assert.Equal(ebene, Touchtasten.First(Function(t) t.Beschriftung = gruppe).Zielebene + 1)
        Assert.Equal(1, CInt(Kasse.Abfrage("Protokoll.bfp", "SELECT COUNT(*) FROM Protokoll WHERE Logeintrag = ?", "Touchtasten Kasse automatisch befüllt")))
    End Sub

    ' SMS-Test in den Systemeinstellungen (E-Mail/SMS): ein zu kurzer API-Schlüssel wird abgelehnt; mit gültigen
    ' Angaben geht "SMS Test" an den SMS-Dienst, die Antwort wird gemeldet.
    <Fact>
    Public Sub SMSTest_PrueftSchluesselUndSendet()
        Kasse.Starte()
        ' The four SMS settings are saved and restored in Finally.
        Dim e = Kasse.Einstellungen, vorher = {e.SMSServerURL, e.SMSAPI, e.SMSAbsender, e.SMSEmpfaenger}
        Dim anfragen As New List(Of String)
        Using s = Server("100", anfragen), f As New frm_SystemSetup
            e.SMSServerURL = s.Prefixes.First() & "api/sms"
            Try
                f.Show()
                ' Opens the E-mail/SMS page before the fields are filled in.
                f.Button_Menue_EmailSetup.PerformClick()
                f.TextBox_SMSAbsender.Text = "Kasse"
                f.TextBox_SMSEmpfaenger.Text = "+43660123456"
                f.TextBox_SMSAPI.Text = "kurz"
                ' "kurz" has 4 characters, so it is rejected before any request is sent.
                f.Button_SMSTest.PerformClick()
                Assert.Contains("API Schlüssel muss 64 Zeichen lang sein", Dialoge.Meldungen)
                Assert.Empty(anfragen)
                f.TextBox_SMSAPI.Text = New String("k"c, 64)
                f.Button_SMSTest.PerformClick()
                ' The decoded body carries the recipient, the sender and the fixed test text.
                Assert.Equal("to=+43660123456&from=Kasse&text=SMS Test", Net.WebUtility.UrlDecode(anfragen.Single()))
                Assert.Contains("SMS an +43660123456 wurde versendet.", Dialoge.Meldungen)
            Finally
                f.Close()
                e.SMSServerURL = vorher(0) : e.SMSAPI = vorher(1) : e.SMSAbsender = vorher(2) : e.SMSEmpfaenger = vorher(3)
                ' Saves the restored values, so the stored settings match what they were before.
                e.Save()
            End Try
        End Using
    End Sub
End Class
