' Startup entry point for the point-of-sale application: it checks the environment, licence and
' data folder, prepares global tables and databases, then opens exactly one start mode. The mode
' (remote display, PDA sync, cash book, Smart Sync or the till) comes from the command-line
' arguments. A splash form (frm_about) shows progress throughout. Most failed checks end the
' process at once with End, so the order of the checks decides which message a user sees. After
' the chosen main form closes, the same method saves settings, runs the optional periodic export
' and ends the process. Option Compare Text makes every "=" and "<>" string comparison below
' case-insensitive.
Option Compare Text

Imports System.Globalization
Imports IDEALSoftware.Vpe.Classic
Imports IDEALSoftware.Vpe.Common
Imports System.IO

Partial Public Module mdl_Hauptmodul

    ''' <summary>
    ''' Windows Forms dialogs and the COM-based controls they host need a single-threaded apartment
    ''' on the thread that shows them.
    ''' </summary>
    <STAThread>
    Sub main(args() As String)

        ' Checks for another running copy using the executable's module name, before any settings
        ' are touched.
        PruefenObAnwendunglauft(Diagnostics.Process.GetCurrentProcess.MainModule.ModuleName)

        ' Runs before the first My.Settings read, so every later read sees the user configuration
        ' it has prepared.
        CheckUserConfig()

        'Auch bei USA diese Einstellwerte sonst falsch
        If My.Settings.Stationskennung = "" Then
            ' Derives a ten-character station ID once and stores it in settings. On Windows it
            ' comes from the current user's SID; on Unix it comes from a fixed prefix plus the
            ' token handle text.
            Dim Computername = If(Environment.OSVersion.Platform = PlatformID.Unix, "S-1-22-1-" & System.Security.Principal.WindowsIdentity.GetCurrent().Token.ToString, System.Security.Principal.WindowsIdentity.GetCurrent().User.Value)
            ' Worked example: "S-1-5-21-345" loses its dashes, spaces, zeros and ones and becomes
            ' "S52345". Padding with ten zeros and keeping the rightmost ten gives "0000S52345".
            Computername = Replace(Computername, "-", "")
            Computername = Replace(Computername, " ", "")
            Computername = Replace(Computername, "0", "")
            Computername = "0000000000" + Replace(Computername, "1", "")
            ' Right(…, 10) always yields exactly ten characters, because the zero padding before
            ' it supplies at least ten.
            Computername = Right(Computername, 10)
            My.Settings.Stationskennung = Computername
        End If

        'Auch bei USA diese Einstellwerte sonst falsch
        Try
            ' FormatNumber uses the current culture, which is still the system one at this point.
            ' The check therefore passes only when the Windows region settings use a comma for
            ' decimals and a dot for grouping.
            Dim dblPreis As Double = 1999.80
            Dim strPreis As String = "1.999,80"
            ' A mismatch or any exception ends the process, even though the thread culture is
            ' forced to de-DE a few steps later.
            If FormatNumber(dblPreis, 2) <> strPreis Then
                MessageBox.Show("Bitte stellen Sie das Zahlenformat in der Windows Regionseinstellung auf Komma für Dezemaltrennzeichen und Punkt für Zifferngruppierung!", "Zahlenformat einstellen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End If
        Catch
            MessageBox.Show("Bitte stellen Sie das Zahlenformat in der Windows Regionseinstellung auf Komma für Dezemaltrennzeichen und Punkt für Zifferngruppierung!", "Zahlenformat einstellen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End Try


        'Besonderen internationalen Formate eliminieren und nur deutschen Kulturcode verwenden
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        ' Parsed only after the culture is switched to de-DE, so the date string is read with
        ' German day/month order.
        AblaufDatum = DateTime.Parse(AblaufDatumString)

        ' The search strings leave out the leading "W", so either case of that letter matches.
        ' String.Contains itself stays case-sensitive whatever Option Compare says.
        If My.Computer.Info.OSFullName.Contains("indows 10") = False And My.Computer.Info.OSFullName.Contains("indows 11") = False Then
            MessageboxSelf("Windows 10 oder Windows 11 erforderlich!", "Windows 10 or Windows 11 expected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        ' BaseDirectory ends with a backslash, so it is compared against "C:\QUAVOTRA\". Any path
        ' containing "\DEBUG" is exempt.
        If AppDomain.CurrentDomain.BaseDirectory.ToUpper() <> "C:\QUAVOTRA\" And AppDomain.CurrentDomain.BaseDirectory.ToUpper.Replace("/", "\").Contains("\DEBUG") = False Then
            Dim dr_vbnocurrentdir As DialogResult = MessageboxSelf("ACHTUNG: TorleVia FlexX PRO darf ausschließlich aus dem Ordner C:\QuavoTra\ gestartet werden (direkt oder per Verknüpfung).", ".EXE Datei liegt in falschem Ordner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        Dim IniFileName As String
        ' TotalPhysicalMemory is in bytes; dividing by 1024 three times gives gigabytes. Below 3
        ' GB the user only gets a warning and startup continues.
        Dim arbeitsspeicher As Double = My.Computer.Info.TotalPhysicalMemory / 1024 / 1024 / 1024
        If arbeitsspeicher < 3 Then MessageboxSelf("Ihr System verfügt nur über " & FormatNumber(arbeitsspeicher, 0) & " Gigabyte Arbeitsspeicher." & vbCrLf & vbCrLf & "Für den Betrieb von TorleVia FlexX PRO sind mindestens 4 Gigabyte an RAM-Speicher erforderlich.", "Zu wenig Arbeitsspeicher, keine Funktionsgarantie", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ' Runs before any form is shown and before the background workers start.
        InstalliereDlls()

        ' The USB device read runs in the background during the rest of startup. The till path
        ' later waits for it to finish or for Device_Read_Ready.
        If BGW_USB.IsBusy = False Then BGW_USB.RunWorkerAsync()

        'Allergene Zuordnung
        Allergene(1) = "glutenhaltiges Getreide"
        ' Allergen names are stored from index 1 to 15, so an allergen number can be used directly
        ' as the index; index 0 is left unset.
        Allergene(2) = "Krebstiere"
        Allergene(3) = "Ei"
        Allergene(4) = "Fisch"
        Allergene(5) = "Erdnuss"
        Allergene(6) = "Soja"
        Allergene(7) = "Milch oder Laktose"
        Allergene(8) = "Schalenfrüchte"
        Allergene(9) = "Sellerie"
        Allergene(10) = "Senf"
        Allergene(11) = "Sesam"
        Allergene(12) = "Schwefeldiosxid und Sulfite"
        Allergene(13) = "Lupinen"
        Allergene(14) = "Weichtiere"
        Allergene(15) = "keine"

        'EFSTA TagLabels Initialisierungen
        ReDim MDL_EFSTADE.EFSTA_D_TRA(1)
        ' ReDim (1) gives indices 0 and 1; ReDim (11) gives 12 label and 12 value slots, 0 to 11,
        ' on entry 1.
        ReDim MDL_EFSTADE.EFSTA_D_TRA(1).Tag_Label(11)
        ReDim MDL_EFSTADE.EFSTA_D_TRA(1).Tag_Value(11)

        My.Settings.ProduktVersion = VariableProduktVersion

        'Professionelles Surface
        Application.EnableVisualStyles()

        'Feststellen in welchem Modus das Programm gestartet wurde
        For Each strArgument As String In My.Application.CommandLineArgs
            ' Each argument sets at most one mode, because the branches are tested in this order.
            ' For example "smartsync" contains "sync" and so sets PDASync, not SMARTSync. An
            ' argument containing "fern" wins over everything else.
            If InStr(LCase(strArgument), "erndisplay") <> 0 Or InStr(LCase(strArgument), "fern") <> 0 Then
                'Hier Ferndisplay aktiv machen
                Ferndisplaymode = True
            ElseIf InStr(LCase(strArgument), "pda") <> 0 Or InStr(LCase(strArgument), "sync") <> 0 Then
                'Hier PDA Syncmodus aktiv machen, TCP-Port festlegen
                PDASync = True
                ' Starts from the stored port. Each later match overrides the earlier one, so
                ' "pda5556" gives 5556, while a plain "sync" keeps the saved TCPPort.
                Dim zaehler As Integer = My.Settings.TCPPort
                If InStr(strArgument, "5555") <> 0 Then zaehler = 5555
                If InStr(strArgument, "5556") <> 0 Then zaehler = 5556
                If InStr(strArgument, "5557") <> 0 Then zaehler = 5557
                ' Saved at once, because the PDA window title checked further down includes this
                ' port.
                My.Settings.TCPPort = zaehler
                My.Settings.Save()
            ElseIf InStr(LCase(strArgument), "kassenbuch") <> 0 Then
                'Hier als Kassenbuch starten
                InstanzIstKassenbuch = True
            ElseIf InStr(LCase(strArgument), "smart") <> 0 Then
                'Hier als Smart Sync starten
                SMARTSync = True
            End If
        Next

        ' A reading below 1 byte is treated as a failed query. The fallback of 204,800,000,000
        ' bytes (about 190.7 GB) lets startup continue instead of blocking it.
        Dim FreeBytes As Long = GetFreeDiskSpace("c")
        If FreeBytes < 1 Then
            FreeBytes = 204800000000L
        End If

        ' Despite the variable name, the value is in gigabytes. Below 2 GB the user is warned and
        ' it is logged. Below 0.2 GB both messages appear, then the process ends. For example 0.1
        ' GB triggers the warning, the log entry and then the stop.
        Dim MBytesFree As Double = FreeBytes / 1024 / 1024 / 1024
        If MBytesFree < 2 Then
            MessageboxSelf("Das Laufwerk C verfügt nur noch über weniger als 2 GB freie Kapazität. Löschen Sie nicht mehr benötigte Daten um Speicherplatz freizugeben!", "Festplatte bald voll", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ErrorLog("Nur noch " & FormatNumber(MBytesFree, 2) & "GB auf SSD frei - wird gestartet", False)
        End If
        If MBytesFree < 0.2 Then
            MessageboxSelf("Das Laufwerk C verfügt nur noch über weniger als 200 MB freie Kapazität. Löschen Sie nicht mehr benötigte Daten um Speicherplatz freizugeben! TorleVia FlexX PRO wird aus Sicherheitsgründen nicht gestartet!", "Festplatte voll", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrorLog("Nur noch " & FormatNumber(MBytesFree, 2) & "GB auf SSD frei - kein Start möglich", False)
            End
        End If

        'Seriennummer eingeben lassen, falls noch nicht vorhanden
        Programmseriennummer.Seriennummer = My.Settings.Programmseriennummer
        ' With no stored serial number the entry dialog opens before the dongle check, so that
        ' check runs against the newly entered number.
        If Programmseriennummer.Seriennummer = "" Then frm_SeriennummerEingabe.ShowDialog()

        'Prüfen ob USB Sicherheitsmodul gesteckt ist
        DemoModus = PruefeDongle()

        ' A true DemoModus is treated as "licence module not found", as the prompt further down
        ' shows.
        IstTerminalserver = False
        ' The terminal-server check is skipped for the fixed serial literal compared here.
        If Programmseriennummer.Seriennummer <> "11111-11111111-11" Then
            'Feststellen ob TorleViaFlexX PRO als Terminalserver oder über RemoteInstallation aufgerufen wird
            RemoteKennung = System.Environment.GetEnvironmentVariable("SESSIONNAME")
            ' SESSIONNAME values such as "RDP-Tcp#3" end the process, while "Console" passes. A
            ' remote session whose name ends in "#0" is also let through.
            If InStr(RemoteKennung, "RDP") <> 0 And Right(RemoteKennung, 2) <> "#0" Then
                IstTerminalserver = True
                DemoModus = True
                MessageboxSelf("NICHT MÖGLICH - Produktivbetrieb nicht möglich!" & vbCrLf & vbCrLf & "Das USB-Lizenzmodul wird bei Zugriff über 'Remote Desktop' oder 'Terminalserver' aus Lizenzgründen nicht abgefragt!" & vbCrLf & vbCrLf & "Verwenden Sie für die Fernsteuerung Ihrer Kasse externe Programme wie z.B. 'AnyDesk', 'VNC' oder ähnliche!", "Betriebsmodus 'Windows Remotedesktop' verhindert Produktivbetrieb", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End
            End If
        End If

        ' Past AblaufDatum plus 30 days, the user gets an error and the update dialog. The next
        ' block then also applies, so the user sees a second message and a second update dialog.
        ' Ten days past AblaufDatum triggers only the next block; forty days past triggers both.
        ' Startup continues afterwards in both cases.
        If Now() > AblaufDatum.AddDays(30) Then
            MessageboxSelf("Diese Programmversion ist bereits veraltet. Bitte machen Sie ein kostenloses Update.", "Versionsprüfung ergab: Out of Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Update automatisch gestartet", "", 0)
            frm_update.ShowDialog()
        End If

        If Now() > AblaufDatum Then
            ' The date shown is the end of the 30-day grace period, not AblaufDatum itself.
            MessageboxSelf("Diese Programmversion wurde schon länger nicht mehr aktualisiert." & vbCrLf & vbCrLf & "TorleVia FlexX PRO läuft noch bis " & AblaufDatum.AddDays(30).ToString("dd. MMMM yyyy") & "! Bitte führen Sie ein kostenloses Update durch um die Software weiterhin in vollem Umfang nutzen zu können.", "Alte Programmversion", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Update automatisch gestartet", "", 0)
            frm_update.ShowDialog()
        End If

        'Anzeige Lizenzerinnerung
        Dim dr As DialogResult
        Dim versuchezaehler As Integer = 0
        ' The label neuversuch sits just before Loop, so GoTo neuversuch starts another pass,
        ' while Exit Do ends the loop. Answering Yes re-reads the dongle. The first Yes raises
        ' versuchezaehler to 1 and loops again. A second Yes raises it to 2 and leaves the loop.
        ' So there are at most two rechecks. If a recheck clears DemoModus, the next pass skips
        ' the prompt and exits.
        Do
            ' Headless or secondary modes (PDA sync, remote display) never see the dongle prompt.
            ' The fixed serial literal skips it as well.
            If DemoModus = True And PDASync = False And Ferndisplaymode = False Then
                If Programmseriennummer.Seriennummer <> "11111-11111111-11" Then
                    If IstTerminalserver = False Then
                        dr = MessageboxSelf("Kein USB-Lizenzmodul zur Seriennummer " & Programmseriennummer.Seriennummer & " gefunden!" & vbCrLf & vbCrLf & "Bitte überprüfen Sie ob das rote USB-Lizenzmodul angesteckt ist (ggf. erneut ab- und anstecken)." & vbCrLf & vbCrLf & "Möchten Sie das Lizenzmodul nochmals prüfen?", "USB-Lizenzmodul nicht gefunden", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
                        If dr = DialogResult.Yes Then
                            DemoModus = PruefeDongle()
                            versuchezaehler = versuchezaehler + 1
                            If versuchezaehler < 2 Then GoTo neuversuch
                        End If
                    ElseIf IstTerminalserver = True Then
                        dr = DialogResult.Yes
                    Else
                        dr = DialogResult.Yes
                    End If
                End If
            End If
            Exit Do
neuversuch:
        Loop

        ' Reminds the user for 1 to 14 remaining days. The comparison here is against the short
        ' literal "11111", not the full serial literal used above.
        If Programmseriennummer.AnzahlVerbleibenderTage > 0 And Programmseriennummer.AnzahlVerbleibenderTage < 15 And Programmseriennummer.Seriennummer <> "11111" Then
            ErrorLog("Hinweis auf Lizenzverlängerung angezeigt und mit OK vom Kunden bestätigt.", False)
            MessageBox.Show("Die Gültigkeitsdauer Ihrer Lizenz läuft in " & Programmseriennummer.AnzahlVerbleibenderTage.ToString & " Tagen ab." & vbCrLf & "Bestellen Sie bitte rechtzeitig eine Lizenzverlängerung!", "Lizenz läuft demnächst ab", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If Programmseriennummer.AnzahlVerbleibenderTage < 0 And Programmseriennummer.Seriennummer <> "11111" Then
            ' alterwert equals 30 plus the (negative) remaining days. For -10 it is 20, which is
            ' logged. For -45 it is -15, not below -19, so it is logged. For -60 it is -30, and
            ' nothing happens. So entries are written for -1 to -49 days, and no message box is
            ' shown in any case.
            Dim alterwert As Integer = 30 - Programmseriennummer.AnzahlVerbleibenderTage * -1
            If alterwert > 0 Then
                ErrorLog("Hinweis auf Lizenzverlängerung angezeigt und mit OK vom Kunden bestätigt.", False)
            Else
                If alterwert < -19 Then
                Else
                    ErrorLog("Hinweis auf Lizenzverlängerung angezeigt und mit OK vom Kunden bestätigt.", False)
                End If
            End If
        End If

        ' The splash form is opened non-modally, so the startup code keeps running while it
        ' reports progress.
        frm_about.Show()

        frm_about.Label_Ausgabe.Text = MyText_CopyrightJahrTorlevia()
        frm_about.Label_Ausgabe.Text = Programmseriennummer.ZusatzinfoUeberLizenz
        frm_about.Label_Version.Text = VariableProduktVersion

        frm_about.ProgressBar1.Value += 1
        ' The bar value is multiplied by ten before drawing; for example the value 3 is drawn as
        ' 30.
        BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 0, "")

        Warte(0.2)

        ' RestartBit is set by the table-count optimisation below just before Application.Restart.
        ' It is cleared here on the following start.
        If My.Settings.RestartBit = True Then
            frm_about.Label_Ausgabe.Text = "Neustart wurde ausgeführt ..."
            frm_about.Label_Ausgabe.Refresh()
            My.Settings.RestartBit = False
            My.Settings.Save()
        End If

        frm_about.Label_Ausgabe.Text = "Lade " & My.Settings.Stationskennung & ".config ..."

        frm_about.ProgressBar1.Value += 1
        BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 0, "")

        'Datenverzeichnis prüfen
        FlexX_Datenverzeichnis = My.Settings.FlexX_Datenverzeichnis
        ' An empty stored data folder means a first start: the default folder is set and the
        ' folder dialog is shown once.
        If FlexX_Datenverzeichnis.Length = 0 Then
            FlexX_Datenverzeichnis = "C:\QuavoTra"
            frm_Datenverzeichnis.ShowDialog() 'Datenordner Dialog nur bei erstem Programmstart anzeigen
        End If

        frm_about.Label_Ausgabe.Text = "Prüfe Internetzeit ..."
        frm_about.Label_Ausgabe.Refresh()
        ' Only warns; startup continues even when the clock differs from the time server.
        If WeichtWindowsZeitVonTimeServerAb() = True Then
            MessageBox.Show("Bitte Windows Uhrzeit prüfen. Diese weicht über eine Minute von der Internetzeit ab!", "Uhrzeit stellen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' When the folder is missing and DatenPfadNichtAenderbar is set, the process ends.
        ' Otherwise the user can pick another folder. GlobalPfadNichtGefunden records that the
        ' original path failed.
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Der TorleViaFlexX PRO Datenordner '" & FlexX_Datenverzeichnis & "' ist nicht mehr vorhanden oder nicht erreichbar. Kontrollieren Sie Ihre Netzwerkverbindung und den Datenordner!", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            GlobalPfadNichtGefunden = True
            If My.Settings.DatenPfadNichtAenderbar = False Then
                frm_Datenverzeichnis.ShowDialog()
            Else
                End
            End If
        End If

        'User: Datenverzeichnis ist falsch eingestellt
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            ' The folder is checked again because the dialog may have left it invalid.
            ' nichtbeendet is cleared before ending, so this exit is stored like a normal one.
            My.Settings.nichtbeendet = False
            End
        End If

        ' Stays true for the whole session and is set back to false only at the normal end of main
        ' or before the optimisation restart.
        My.Settings.nichtbeendet = True

        ' Finding this file in the data folder stops startup, so data belonging to the other
        ' program is never overwritten.
        If File.Exists(System.IO.Path.Combine(FlexX_Datenverzeichnis, "Umsaetze.mdb")) = True Then
            MessageboxSelf("Der TorleViaFlexX PRO Datenordner '" & FlexX_Datenverzeichnis & "' enthält Daten von TorleVia FlexX (z.B. 'Umsaetze.mdb'). Um keine Daten der TorleVia FlexX zu überschreiben, wird TorleVia FlexX PRO zur Sicherheit nicht gestartet." & vbCrLf & vbCrLf & "Wenden Sie sich bitte an den Support!", "Versionskonflikt - falscher Datenordner konfiguriert!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End
        End If

        ' The subfolder names are joined to FlexX_Datenverzeichnis by plain concatenation, not
        ' Path.Combine. A freshly created Touch folder also sets nochkeinedemoartikel, which later
        ' opens the import dialog.
        If Directory.Exists(FlexX_Datenverzeichnis & "Touch") = False Then
            Directory.CreateDirectory(FlexX_Datenverzeichnis & "Touch")
            nochkeinedemoartikel = True
        End If
        If Directory.Exists(FlexX_Datenverzeichnis & "Tische") = False Then
            Directory.CreateDirectory(FlexX_Datenverzeichnis & "Tische")
        End If
        If Directory.Exists(FlexX_Datenverzeichnis & "Touch_Alternativ_1") = False Then
            Directory.CreateDirectory(FlexX_Datenverzeichnis & "Touch_Alternativ_1")
        End If
        If Directory.Exists(FlexX_Datenverzeichnis & "Touch_Alternativ_2") = False Then
            Directory.CreateDirectory(FlexX_Datenverzeichnis & "Touch_Alternativ_2")
        End If
        If Directory.Exists(FlexX_Datenverzeichnis & "Temp") = False Then
            Directory.CreateDirectory(FlexX_Datenverzeichnis & "Temp")
        End If
        If Directory.Exists(FlexX_Datenverzeichnis & "PDF") = False Then
            Directory.CreateDirectory(FlexX_Datenverzeichnis & "PDF")
        End If
        If Directory.Exists(FlexX_Datenverzeichnis & "Download") = False Then
            Directory.CreateDirectory(FlexX_Datenverzeichnis & "Download")
        End If
        If Directory.Exists(FlexX_Datenverzeichnis & "Produktfotos") = False Then
            Directory.CreateDirectory(FlexX_Datenverzeichnis & "Produktfotos")
        End If
        If Directory.Exists(FlexX_Datenverzeichnis & "ZVT_Logs") = False Then
            Directory.CreateDirectory(FlexX_Datenverzeichnis & "ZVT_Logs")
        End If

        If Directory.Exists(FlexX_Datenverzeichnis & "GastroShop") = False Then
            Directory.CreateDirectory(FlexX_Datenverzeichnis & "GastroShop")
        End If

        ' The two logo files go into the data folder; the next two files go into the application
        ' folder. Each is written from embedded resources only when missing, so existing files are
        ' never replaced.
        IniFileName = Path.Combine(FlexX_Datenverzeichnis, "xXlogo.jpg")
        If File.Exists(IniFileName) = False Then
            File.WriteAllBytes(IniFileName, My.Resources.xXlogo)
        End If

        IniFileName = Path.Combine(FlexX_Datenverzeichnis, "rechnungslogo.gif")
        If File.Exists(IniFileName) = False Then
            File.WriteAllBytes(IniFileName, My.Resources.rechnungslogo)
        End If

        Dim AppPath As String
        AppPath = Path.Combine(My.Application.Info.DirectoryPath, "Tastatur.exe")
        If File.Exists(AppPath) = False Then
            File.WriteAllBytes(AppPath, My.Resources.Tastatur)
        End If

        AppPath = Path.Combine(My.Application.Info.DirectoryPath, "FreeVK.ini")
        If File.Exists(AppPath) = False Then
            File.WriteAllBytes(AppPath, My.Resources.FreeVK)
        End If

        ' The table-count suggestion is offered only after a new version is detected and only
        ' while the stored maximum is exactly 2001.
        If NeueVersionVorhanden = True Then
            Dim ErsteLeereNummerAnzeigen = 0
            If My.Settings.MaxTischAnzahlEver = 2001 Then
                LadeTischDatenbank(0)
                ' Finds the highest table number changed within the last 30 days, adds one, and
                ' raises the result to at least 51. For example, if table 37 was last active the
                ' suggestion is 51; if table 120 was, it is 121.
                For x = 1 To MaxTischAnzahlEver
                    If Tischliste(x).LetzteAenderung > Now.AddDays(-30) Then
                        If ErsteLeereNummerAnzeigen < x Then ErsteLeereNummerAnzeigen = x
                    End If
                Next x
                ErsteLeereNummerAnzeigen = ErsteLeereNummerAnzeigen + 1
                If ErsteLeereNummerAnzeigen < 50 Then ErsteLeereNummerAnzeigen = 51
                dr = MessageboxSelf("Um den Programmablauf zu beschleunigen, könnten Sie die maximale Anzahl an Tischnummern reduzieren. Aufgrund Ihrer Buchungsaktivitäten der letzten 30 Tage schlagen wir die Reduzierung auf " & ErsteLeereNummerAnzeigen.ToString & " Tische vor." & vbCrLf & vbCrLf & "Die Software muss für diese Systemparameteränderungen neu gestartet werden." & vbCrLf & vbCrLf & "Soll diese Optimierung angewandt werden", "Softwareoptimierung/Geschwindigkeitsoptimierung", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If dr = DialogResult.Yes Then
                    ' Accepting saves the new maximum, marks the restart and clears nichtbeendet,
                    ' so the restarted instance does not see an unfinished session. The running
                    ' process then ends.
                    My.Settings.MaxTischAnzahlEver = ErsteLeereNummerAnzeigen
                    My.Settings.RestartBit = True
                    My.Settings.nichtbeendet = False

                    My.Settings.Save()
                    ExportSettings("")
                    Application.Restart()
                    End
                End If
            End If
        End If

        ' Settings are copied into module-level variables that the rest of the program reads.
        NoMausModus = My.Settings.NoMausModus
        WelcherTischPlanIstAktiv = My.Settings.WelcherPlanIstAktiv
        RS232_Kellnerschloss = My.Settings.RS232_Kellnerschloss
        RS232_Baudrate = My.Settings.RS232_Baudrate
        RS232_Comport = My.Settings.RS232_ComPort

        'Schlüssel Abziehcodes festlegen
        SchluesselAbziehcode(1) = "OUT"
        ' Index 4 takes an individually configured code in addition to the three fixed codes.
        SchluesselAbziehcode(2) = "000000"
        SchluesselAbziehcode(3) = "000"
        'Individueller Abziehcode
        SchluesselAbziehcode(4) = My.Settings.SchluesselAbziehCodeIndividuell

        'Steuersätze bereitstellen
        Steuersatz(1) = My.Settings.Steuersatz1
        ' Index 0 is set to 99, outside the normal tax rates, while indices 1 to 4 come from
        ' settings.
        Steuersatz(2) = My.Settings.Steuersatz2
        Steuersatz(3) = My.Settings.Steuersatz3
        Steuersatz(4) = My.Settings.Steuersatz4
        Steuersatz(0) = 99

        'Default Steuersätze bei Nicht-Setzung
        If Steuersatz(1) = 0 Then
            ' Defaults apply only when rate 1 is zero; all four rates are then replaced together,
            ' even any that were set.
            Steuersatz(1) = 10
            Steuersatz(2) = 20
            Steuersatz(3) = 0
            Steuersatz(4) = 12
        End If

        ' Letters indexed 0 to 7; indices 3 and 5 share "D".
        SteuerFlag(0) = "X"
        SteuerFlag(1) = "B"
        SteuerFlag(2) = "A"
        SteuerFlag(3) = "D"
        SteuerFlag(4) = "C"
        SteuerFlag(5) = "D"
        SteuerFlag(6) = "E"
        SteuerFlag(7) = "F"

        ' Course names start at index 1 with an empty entry, so course number 1 has no label.
        Speisenfolgen(1) = ""
        Speisenfolgen(2) = "kalte Vorspeise"
        Speisenfolgen(3) = "Suppe"
        Speisenfolgen(4) = "warme Vorspeise"
        Speisenfolgen(5) = "Zwischengericht"
        Speisenfolgen(6) = "Sorbet"
        Speisenfolgen(7) = "Hauptgericht"
        Speisenfolgen(8) = "Eis"
        Speisenfolgen(9) = "Dessert"
        Speisenfolgen(10) = "Käse"

        ' Print texts, forms and receipt layout are loaded before the printer spooler check and
        ' before the databases.
        LadeRTFTexteFuerRechnungen()
        LadeDruckFormulare()
        LadeBonLayout()

        frm_about.Label_Ausgabe.Text = "Prüfe Druckspooler (dauert)..."
        frm_about.Label_Ausgabe.Refresh()
        DruckSpoolerPruefung()

        frm_about.Label_Ausgabe.Text = "Prüfe Fremdanwendungen ..."
        frm_about.Label_Ausgabe.Refresh()
        PreufeFremdAnwendungen()

        frm_about.Label_Ausgabe.Text = "Lese Benutzer und Tischdaten ..."
        Warte(0.2)
        frm_about.ProgressBar1.Value += 1
        BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 0, "")

        ' MaxTischAnzahlEver is taken from settings before the table database is checked and
        ' loaded, so both steps use the configured table count.
        LadeBedienerDatenbank("")
        MaxTischAnzahlEver = My.Settings.MaxTischAnzahlEver
        TischDatenbankPruefen()
        LadeTischDatenbank(0)

        'Sollte es zu einer Aktivierung oder Deaktivierung der Fingerprinterkennung kommen, schrammt die Anwendung etwa drei - vier Mal hintereinnader
        'Um das vorzubeugen, wird nach einem Crash mit Abbruch der Fingerprint Funktion die Anwendung neu gestartet
        If My.Settings.AbsturzvorFingerPrintAktivierung = True Then
            ' Crash guard: the flag is set before the fingerprint form opens and cleared after it
            ' opens. If the process dies in between, the next start finds the flag still set,
            ' clears it and turns fingerprint support off for good.
            My.Settings.AbsturzvorFingerPrintAktivierung = False
            My.Settings.FingerprintAktiv = False
            My.Settings.Save()
        End If

        If My.Settings.FingerprintAktiv = True Then
            My.Settings.AbsturzvorFingerPrintAktivierung = True
            My.Settings.Save()

            Try
                frm_Fingerprint.Show()
            Catch
                ' Ends without clearing AbsturzvorFingerPrintAktivierung, so the next start also
                ' disables the fingerprint function.
                MsgBox("Es scheint keine aktuelle DigitalPersona Fingerprintreaderversion installiert zu sein. Die Fingerprint-Funktion wird deaktiviert und die Anwendung wird neu gestartet!" & vbCrLf & "(die folgende Fehlermeldung bitte mit 'Programm schließen' bestätigen)", MsgBoxStyle.Critical)
                End
            End Try

            My.Settings.AbsturzvorFingerPrintAktivierung = False
            My.Settings.Save()
        End If

        frm_about.Label_Ausgabe.Text = "Initialisiere Tischpläne ..."
        Warte(0.2)
        frm_about.ProgressBar1.Value += 1
        BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 0, "")

        TischplanLaden()

        frm_about.Label_Ausgabe.Text = "Lese Artikeldaten ..."
        Warte(0.1)
        frm_about.ProgressBar1.Value += 1
        BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 0, "")

        ' With no article database the import dialog is shown and the process always ends
        ' afterwards; the articles are loaded on the next start.
        If File.Exists(System.IO.Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp")) = False Then
            frm_importexport.ShowDialog() 'Import oder Download der Daten anbieten
            End
        End If

        ' Articles are loaded before the tax-rate check and before the article groups, whose tax
        ' rates are then checked against them.
        LadeArtikelDatenbank(0, "")
        frm_about.Label_Ausgabe.Text = "Prüfe Steuersätze ..."
        Warte(0.1)
        PruefeSteuersaetze()

        LadeArtikelgruppen()
        frm_about.ProgressBar1.Value += 1
        BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 0, "")

        UeberPruefeArtikelgruppenAufKorrekteSteuersaetze()
        LadePreisEbenen()
        LadeHappyHour()
        LadeZahlungsarten()
        frm_about.ProgressBar1.Value += 1
        BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 0, "")
        PruefeObArtikelFISExistiert()

        ' Each database is created only when its file is missing. The change log, cash book and
        ' sales databases use DatenbankPasswort; the four further down are created with an empty
        ' password.
        IniFileName = Path.Combine(FlexX_Datenverzeichnis, "Protokoll.bfp")
        If File.Exists(IniFileName) = False Then ErstelleDatenbank(IniFileName, DatenbankPasswort, AenderungsProtokoll, "Protokoll")

        'Kassenbuchdatenbank erstellen, wenn nicht vorhanden (z.B. nach frischem Update auf TorleVia FlexX PRO)
        IniFileName = Path.Combine(FlexX_Datenverzeichnis, "Kassenbuch.bfp")
        If File.Exists(IniFileName) = False Then ErstelleDatenbank(IniFileName, DatenbankPasswort, Kassenbuchstruktur, "kassenbuch")

        'Umsätze-Datenbank erstellen, wenn nicht vorhanden (z.B. nach frischem Update auf TorleVia FlexX PRO)
        IniFileName = Path.Combine(FlexX_Datenverzeichnis, "Umsaetze.bfp")
        If File.Exists(IniFileName) = False Then
            ErstelleDatenbank(IniFileName, DatenbankPasswort, Umsaetze, "Umsaetze")
            ErstelleDatenbankTabelle(IniFileName, DatenbankPasswort, UmsaetzeRechnungen, "Umsaetze", "Rechnungen")
            ErstelleDatenbankTabelle(IniFileName, DatenbankPasswort, UmsaetzeRechnungsnummer, "Umsaetze", "Rechnungsnummer")
            ErstelleDatenbankTabelle(IniFileName, DatenbankPasswort, UmsaetzeTagesAbschluesse, "Umsaetze", "Tagesabschluesse")

            Dim Verbindung As OleDb.OleDbConnection
            Dim BefehlAdd As String
            Dim DBCommand As OleDb.OleDbCommand
            ' The Jet 4.0 OLE DB provider is available only to 32-bit processes. This step seeds
            ' the new Rechnungsnummer table with one row of zeros.
            Verbindung = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Umsaetze.bfp" & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
            Verbindung.Open()
            BefehlAdd = "INSERT INTO Rechnungsnummer (Rechnungsnummer, AnzahlPersonen) values (0, 0);"
            DBCommand = New OleDb.OleDbCommand(BefehlAdd, Verbindung)
            DBCommand.ExecuteNonQuery()
            Verbindung.Close()
        End If

        frm_about.Label_Ausgabe.Text = "Prüfe Systemzeit und Datenbank ..."
        frm_about.Label_Ausgabe.Refresh()
        Warte(0.2)
        frm_about.ProgressBar1.Value += 1
        BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 0, "")

        ' Runs only after all sales, cash book and log databases exist.
        PruefeSystemzeitUndDatenbank()

        frm_about.Label_Ausgabe.Text = "Prüfe Verzeichnisse ..."
        Warte(0.1)

        'Ferndisplay.bfp
        IniFileName = Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp")
        If File.Exists(IniFileName) = False Then ErstelleDatenbank(IniFileName, "", Ferndisplay, "Ferndisplay")

        'Lagerzugang.bfp
        IniFileName = Path.Combine(FlexX_Datenverzeichnis, "Lagerzugang.bfp")
        If File.Exists(IniFileName) = False Then ErstelleDatenbank(IniFileName, "", LagerzugangDB, "Lagerzugang")

        'Gast.bfp
        IniFileName = Path.Combine(FlexX_Datenverzeichnis, "Gast.bfp")
        If File.Exists(IniFileName) = False Then ErstelleDatenbank(IniFileName, "", KundenInfo, "Gast")

        'Zeiterfassung.bfp
        IniFileName = Path.Combine(FlexX_Datenverzeichnis, "Zeiterfassung.bfp")
        If File.Exists(IniFileName) = False Then ErstelleDatenbank(IniFileName, "", ZeiterfassungTemp, "Zeiterfassung")

        frm_about.Label_Ausgabe.Text = "Prüfe Windows Einstellungen ..."
        frm_about.Label_Ausgabe.Refresh()
        ' The Hyberboot check runs only when the signature unit is active and the OS name matches
        ' Windows 10, Windows 11 or IOT.
        If (InStr(My.Computer.Info.OSFullName, "indows 10") <> 0 Or InStr(My.Computer.Info.OSFullName, "IOT") <> 0 Or InStr(My.Computer.Info.OSFullName, "indows 11") <> 0) And My.Settings.EFSTA_active = True Then PruefeHyberboot()

        ' Opens the import dialog when the Touch folder was created during this start, meaning no
        ' touch key data existed yet.
        If nochkeinedemoartikel = True Then frm_importexport.ShowDialog()

        LadeMobileLizenzen()

        ' Sets the path the admin-log worker started next uses.
        AdminLogfile = Path.Combine(FlexX_Datenverzeichnis, "dbcache.dll")

        If BGW_AdminLog.IsBusy = False Then BGW_AdminLog.RunWorkerAsync()

        Handelskassenmodus = My.Settings.Handelskassenmodus

        ' Exactly one mode runs, in this order of priority. Each mode shows its own modal form,
        ' and main continues to the shutdown steps only after that form closes.
        If Ferndisplaymode = True Then
            'Ferndisplaymodus starten
            frm_about.Close()
            'Fernbedienungsdisplay starten
            'Prüfen ob Ferndisplay bereits läuft
            Dim hWnd As IntPtr = FindWindow(vbNullString, "frm_FerndisplayHauptForm")
            ' Another instance is detected by finding a window with this exact title; if one
            ' exists, the notice is shown and this process leaves main.
            If hWnd.ToInt64() > 0 Then
                frm_HinweisDoppelstart.ShowDialog()
                Application.Exit()
                Exit Sub
            End If
            frm_FerndisplayHauptForm.ShowDialog()
        ElseIf PDASync = True Then
            'Als PDA-Sync Anbieter fungieren
            'PDAFlexXTasten-Einstellungen laden
            frm_about.Label_Ausgabe.Text = "Lade PDA Touchtasten ..."
            frm_about.Label_Ausgabe.Refresh()
            frm_PDAFlexXTasten.LadeTouchscreenTastenPDA()
            frm_PDAFlexXTasten.LadeTouchscreenEbenenPDA()

            'Prüfen ob PDA Sync Anbieter bereits vorhanden ist
            Dim hWnd As IntPtr = FindWindow(vbNullString, "TorleVia FlexX PRO Sync für Mobile Geräte (Port " & My.Settings.TCPPort.ToString & ")")
            If hWnd <> 0 Then
                frm_HinweisDoppelstart.ShowDialog()
                Application.Exit()
                Exit Sub
            End If

            frm_about.Close()
            frm_PDAUeberwachung.ShowDialog()
        ElseIf InstanzIstKassenbuch = True Then
            'Als Kassenbuch starten
            frm_about.Close()
            frm_kassenbuch.ShowDialog()
        ElseIf SMARTSync = True Then
            'Als SMART Sync starten
            frm_about.Label_Ausgabe.Text = "Start Smart Sync ..."
            frm_about.Label_Ausgabe.Refresh()
            'Prüfen ob Smart Sync bereits vorhanden ist
            Dim hWnd = FindWindow(vbNullString, "TorleVia FlexX PRO Smart Sync")
            If hWnd <> 0 Then
                frm_HinweisDoppelstart.ShowDialog()
                Application.Exit()
                Exit Sub
            End If

            frm_about.Close()
            FRM_SmartSync.ShowDialog()
        Else
            ' When another till instance is running, this is logged and the process ends before
            ' any device or signature setup.
            If AnwendungLaeuftBereits("TorleVia FlexX PRO Kassensoftware") Then
                ErrorLog("Software läuft bereits", False)
                End
            End If

            'Nochmals zur sicherheit prüfen ob die Anwendung nicht bereits einmal läuft
            If AnwendungLaeuftBereits("TorleVia FlexX PRO Kassensoftware") Then
                ErrorLog("Software läuft bereits", False)
                End
            End If

            LadeZVTEinstellungen()

            ' Belegerteilungspflicht is forced on when rate 1 is one of 10, 7, 5, 19 or 16. The
            ' setting is only ever switched on here, never off.
            If (My.Settings.Steuersatz1 = 10 Or My.Settings.Steuersatz1 = 7 Or My.Settings.Steuersatz1 = 5 Or My.Settings.Steuersatz1 = 19 Or My.Settings.Steuersatz1 = 16) And My.Settings.Belegerteilungspflicht = False Then My.Settings.Belegerteilungspflicht = True

            PruefeVersion()

            Dim EFSTARueckgabe As String

            If My.Settings.EFSTA_active = True Then
                'Falls die Signatureinheit angeschlossen ist
                frm_about.Label_Ausgabe.Text = "EFSTA Register auf '" & My.Settings.EFSTA_IP & "' prüfen ..."
                frm_about.Label_Ausgabe.Refresh()
                ' "NOEFSTA" means the register could not be reached. The failure is logged, the
                ' configuration form for the stored country is shown, and the process ends. Form D
                ' is used when EFSTABuchungenVorhandenLand is 2.
                EFSTARueckgabe = GetEFSTA_STATE_V2()
                If EFSTARueckgabe = "NOEFSTA" Then
                    SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "EFSTA Register nicht erreichbar " & My.Settings.EFSTA_IP, "", 0)
                    If EFSTABuchungenVorhandenLand = 2 Then frm_EFSTAKonfigD.ShowDialog() Else frm_EFSTAKonfig.ShowDialog()
                    End
                End If

                ' When EFSTA_NichtGefunden is set, the returned text is shown as a warning and
                ' logged, and startup continues without a test signature.
                If EFSTA_NichtGefunden = True Then
                    MessageboxSelf(EFSTARueckgabe, "EFSTA Status", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ErrorLog(EFSTARueckgabe, False)
                Else
                    If My.Settings.TestSignaturBeiProgrammstart = True And My.Settings.EFSTA_Land = 0 Then
                        ' The test signature is repeated after a two-second wait for as long as it
                        ' sets SignaturErneutPruefen; the flag is cleared before each attempt.
                        Do
                            SignaturErneutPruefen = False
                            'Testsignatur ausführen
                            frm_about.Label_Ausgabe.Text = "Start-Testsignatur (A) wird ausgeführt ..."
                            frm_about.Label_Ausgabe.Refresh()
                            TestSignaturBeiStartDurchfuehren()
                            If SignaturErneutPruefen = True Then Warte(2) Else Exit Do
                        Loop
                    ElseIf My.Settings.EFSTA_Land = 2 Then
                        'Deutschland Start-Testsignatur
                        frm_about.Label_Ausgabe.Text = "Start-Testsignatur (D) wird ausgeführt ..."
                        frm_about.Label_Ausgabe.Refresh()
                        Programmstartsignatur_Deutschland()
                    End If
                End If
            End If

            frm_about.Label_Ausgabe.Text = "Prüfe USB Geräte ..."
            frm_about.Label_Ausgabe.Refresh()

            ' Polls every 50 ms until the USB worker started at the beginning has finished or has
            ' signalled Device_Read_Ready.
            While BGW_USB.IsBusy = True And Device_Read_Ready = False
                Threading.Thread.Sleep(50)
            End While

            ErrorLog("CheckLog", False)
            ErrorLog("CheckLog", True)

            frm_about.Label_Ausgabe.Text = "Prüfe Netzwerkkonfiguration ..."

            ' The bar is set to 10 here and raised to 11 and 12 by the next steps, so
            ' BODrawProgress receives 100, 110 and 120.
            frm_about.ProgressBar1.Value = 10
            BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 0, "")

            If PruefeObWLANVerbunden() = True Then
                ErrorLog("Per WLAN mit der Hauptkasse verbunden!", False)
            End If

            frm_about.Label_Ausgabe.Text = "Gleiche Lizenzdaten ab .."
            frm_about.ProgressBar1.Value += 1
            BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 0, "")

            UebermittleLizenzdaten()

            frm_about.Label_Ausgabe.Text = "Gleiche Lizenzdaten ab ...."
            frm_about.ProgressBar1.Value += 1
            BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 0, "")

            UebermittleAPILizenzdaten()

            frm_about.Label_Ausgabe.Text = "Prüfe Fiskaleinstellungen ..."
            frm_about.Label_Ausgabe.Refresh()

            ' A database holding signature bookings cannot be used while this station has the
            ' signature unit switched off. In demo mode only the serial dialog is offered;
            ' otherwise the configuration form is shown. Both branches then end the process.
            If My.Settings.EFSTA_active = False And PruefeObBereitsEFSTABuchungenVorhandenSind() = True Then
                MessageboxSelf("Sie greifen auf eine Datenbank mit aktivierter Signatureinheit zu. Es ist erforderlich diesen Rechner ebenfalls für EFSTA zu konfigurieren (nur in der Vollversion mit angestecktem Dongle und eingegebener Seriennummer möglich)." & vbCrLf & vbCrLf & "######## ACHTUNG ########" & vbCrLf & "Achten Sie auf korrekte Kassen-ID!", "EFSTA Konfiguration erforderlich!", MessageBoxButtons.OK, MessageBoxIcon.Error)
                If DemoModus = True Then
                    frm_SeriennummerEingabe.ShowDialog()
                    End
                Else
                    If EFSTABuchungenVorhandenLand = 2 Then frm_EFSTAKonfigD.ShowDialog() Else frm_EFSTAKonfig.ShowDialog()
                    End
                End If
            End If

            ' The splash form is closed only after all checks, right before the network handler
            ' and the main form.
            frm_about.Close()

            ActivateHandle_NetworkAvailabilityChanged()

            If My.Settings.Touchbeep = True Then
                ' Frequencies below 200 are raised to 200 and saved back into settings before the
                ' beep worker starts.
                If My.Settings.Touchbeepfrequenz < 200 Then My.Settings.Touchbeepfrequenz = 200
                TonHoehe = My.Settings.Touchbeepfrequenz
                If BGW_Touchbeep.IsBusy = False Then BGW_Touchbeep.RunWorkerAsync()
            End If

            ' Also opens for expired licences, because negative day counts are below 11 as well.
            If Programmseriennummer.AnzahlVerbleibenderTage < 11 Then FRM_Lizenzlaufzeit.ShowDialog()

            ' Values 0 to 2 open the main till form and 3 opens the retail screen. Any other value
            ' opens no form and goes straight to shutdown.
            Select Case Handelskassenmodus
                Case 0, 1, 2
                    frm_hauptform.ShowDialog()
                Case 3
                    frm_HandelHauptschirm.ShowDialog()
            End Select
        End If

        ' Marks a normal end, the counterpart to nichtbeendet being set true during startup.
        My.Settings.nichtbeendet = False

        ' The fingerprint form is closed only when a reader serial number was recorded.
        If FingerPrintReaderSeriennummer <> "" Then
            frm_Fingerprint.Close()
        End If

        ' A failed save only produces a warning, so the settings export and the end steps still
        ' run.
        Try
            My.Settings.Save()
        Catch
            MessageboxSelf("Beim laden oder speichern der .NET Einstellungen ist ein Fehler aufgetreten. Prüfen Sie ob Sie genügend Rechte für die Ausführung von TorleVia FlexX besitzen!", "Windows Rechte prüfen!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ExportSettings("")

        ' The periodic export runs only for the till instance, not for the cash book, remote
        ' display, PDA sync or Smart Sync.
        If My.Settings.ExportModus = 2 And My.Settings.ExportPfad <> "" And InstanzIstKassenbuch = False And Ferndisplaymode = False And PDASync = False And SMARTSync = False Then
            FRM_DateiExportFortschritt.Show()
            FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Erstelle Export-Ordner ..."
            FRM_DateiExportFortschritt.Label_Ausgabe.Refresh()
            Directory.CreateDirectory(Path.Combine(My.Settings.ExportPfad, "FlexX_Finanzexport_periodisch"))
            ExportiereAusgewaehlteDatenCSVXML(Path.Combine(My.Settings.ExportPfad, "FlexX_Finanzexport_periodisch"), "", "Umsaetze.bfp", "Protokoll.bfp")
            FRM_DateiExportFortschritt.Hide()
        End If

        ' Called as the last step before End with the value 120.
        PruefeObSoftwareSchonZuLangeLaeuft(120)
        End

    End Sub

End Module
