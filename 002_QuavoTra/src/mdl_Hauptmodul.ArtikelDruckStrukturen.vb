Option Compare Text

Partial Module mdl_Hauptmodul
    ''' <summary>
    ''' Built up by BGW_USB_DoWork as one line per recognized device, each ending in CrLf, and reset
    ''' to empty at the start of every scan.
    ''' </summary>
    Public Device_Details As String
    ''' <summary>
    ''' Count summary from the same scan in the form "(nT|nD|nR)", holding the TSE, license module
    ''' and smartcard reader counts in that order.
    ''' </summary>
    Public Device_Menge As String

    ''' <summary>
    ''' Set False when a USB scan starts and True only after Device_Details and Device_Menge are
    ''' complete, so code on another thread should wait for True before reading them.
    ''' </summary>
    Public Device_Read_Ready As Boolean
    ''' <summary>
    ''' Ends the polling loop in BGW_Touchbeep_DoWork once set True; the loop tests it once per
    ''' pass, so it stops after the current pass and its 10 ms sleep.
    ''' </summary>
    Public StopTouchBeep As Boolean
    ''' <summary>
    ''' Passed unchanged as the first argument of the Beep call in BeepAsync, read when each beep
    ''' thread runs.
    ''' </summary>
    Public TonHoehe As Integer

    ''' <summary>
    ''' Edge-detection latches for the left and right mouse button: True while a button is still
    ''' held after its beep, so holding a button gives one beep instead of one every 10 ms.
    ''' </summary>
    Public IgnoreMouseButton1IsDown As Boolean
    Public IgnoreMouseButton2IsDown As Boolean
    ''' <summary>
    ''' Per-pass flag of the touch-beep loop, set when a button has just gone down and cleared again
    ''' before the beep thread starts.
    ''' </summary>
    Public MacheBeep As Boolean
    ''' <summary>
    ''' Raw result of the last GetAsyncKeyState call; the loop treats any nonzero value as button
    ''' down.
    ''' </summary>
    Public TouchBeepStatus As Integer
    ''' <summary>
    ''' Status of the last admin-log run: the log text when one was found, or a short reason when
    ''' sending was skipped or an error was caught.
    ''' </summary>
    Public GlobalTestVariable As String

    ''' <summary>
    ''' True while BGW_AdminLog_DoWork runs and False once it has finished, also after a caught
    ''' error, because the reset follows the Try block.
    ''' </summary>
    Public NoMailOutput As Boolean
    ''' <summary>
    ''' AdminLog appends to this path; BGW_AdminLog_DoWork mails its content and then deletes it.
    ''' </summary>
    Public AdminLogfile As String

    ''' <summary>
    ''' PruefeVersion parses the last ten characters of this string as a date, so any new value must
    ''' keep a date of that form at its end.
    ''' </summary>
    Public VariableProduktVersion As String = "Version 07.07.2021"

    ''' <summary>
    ''' When True, AdminLog returns at once and writes nothing.
    ''' </summary>
    Public DemoModus As Boolean

    ''' <summary>
    ''' Extracts bundled files from the application resources. Each is written only when no file of
    ''' that name exists, so an existing copy, even an older one, is never replaced; most land next
    ''' to the executable, one on the user's desktop.
    ''' </summary>
    Public Sub InstalliereDlls()
        If Not System.IO.File.Exists(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "vpep3271.dll")) Then System.IO.File.WriteAllBytes(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "vpep3271.dll"), My.Resources.vpep3271)

        If Not System.IO.File.Exists(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "IDEALSoftware.VpeProfessional.dll")) Then System.IO.File.WriteAllBytes(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "IDEALSoftware.VpeProfessional.dll"), My.Resources.IDEALSoftware_VpeProfessional)

        '----------------------------------------------------------------------------------------------------------------------------------------------------------------
        '24.01.2024: Wieder gelöschte DLL´s einbinden wegen Uneinheitlichkeiten bei der Umschaltung von 1.0.8 auf 1.0.9
        '----------------------------------------------------------------------------------------------------------------------------------------------------------------

        '23.12.2023
        'B.F.P.Simple Calendar
        If Not System.IO.File.Exists(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BFPSimpleCalendar.exe")) Then System.IO.File.WriteAllBytes(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BFPSimpleCalendar.exe"), My.Resources.Simple_Calendar)

        ' Unlike the other files, this one goes to the current user's desktop folder rather than
        ' the application directory.
        If Not System.IO.File.Exists(System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "AnyDesk Fernwartung.exe")) Then
            System.IO.File.WriteAllBytes(System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "AnyDesk Fernwartung.exe"), My.Resources.fernwartung1)
        End If

        If Not System.IO.File.Exists(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Newtonsoft.Json.dll")) Then System.IO.File.WriteAllBytes(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Newtonsoft.Json.dll"), My.Resources.Newtonsoft_Json)

        If Not System.IO.File.Exists(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "lc.dll")) Then System.IO.File.WriteAllBytes(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "lc.dll"), My.Resources.lc)

        If Not System.IO.File.Exists(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mail.dll")) Then System.IO.File.WriteAllBytes(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mail.dll"), My.Resources.Maildll)
        If Not System.IO.File.Exists(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MailLicense.xml")) Then System.IO.File.WriteAllBytes(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MailLicense.xml"), My.Resources.MailLicense)
        If Not System.IO.File.Exists(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Bytescout.BarCode.dll")) Then System.IO.File.WriteAllBytes(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Bytescout.BarCode.dll"), My.Resources.Bytescout_BarCode)
        '----------------------------------------------------------------------------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Rewrites the whole group file: FileMode.Create truncates an existing file before the array
    ''' is serialized into it, so the file always holds the complete current array.
    ''' </summary>
    Public Sub SpeichereArtikelgruppen()
        ' FlexX_Datenverzeichnis is concatenated directly, so it must end with a path separator;
        ' PruefeVersion uses Path.Combine instead.
        Dim ArtikelgruppenDateiwriter As New System.IO.FileStream(FlexX_Datenverzeichnis & "Artikelgruppen.bfpdat", IO.FileMode.Create, IO.FileAccess.Write)
        Serialize(ArtikelgruppenDateiwriter, Artikelgruppen)
        ArtikelgruppenDateiwriter.Dispose()
    End Sub
    ''' <summary>
    ''' Fills Artikelgruppen either with six default groups, saved at once, or with the stored
    ''' array, to which a group named Gutschein is added when none exists. Slot 0 is not used: the
    ''' defaults and both loops start at index 1.
    ''' </summary>
    Public Sub LadeArtikelgruppen()
        Dim ArtikelgruppenDateireader As System.IO.FileStream
        Dim Zaehler As Integer

        ' This size only matters for the first-run defaults; when the file exists the deserialized
        ' array replaces it, so the length then comes from the file.
        ReDim Artikelgruppen(MaxArtikelGruppenEver)
        If Not System.IO.File.Exists(FlexX_Datenverzeichnis & "Artikelgruppen.bfpdat") Then
            Dim ColorSchemas() As String

            ' The standard colour scheme is a comma-separated list; entries 0 to 5 colour the six
            ' default groups, so the scheme needs at least six entries.
            ColorSchemas = Split(MDL_Farbkombi.myColorSchemes(My.Settings.StandardFarbSchema), ",")

            Artikelgruppen(1).Name = "Handelsware"
            ' Substring(2) drops the first two characters of each entry and only the rest is
            ' converted from hex to a colour.
            Artikelgruppen(1).Farbe = MDL_Farbkombi.HEXtoColor(ColorSchemas(0).Substring(2))
            Artikelgruppen(2).Name = "Dienstleistungen"
            Artikelgruppen(2).Farbe = MDL_Farbkombi.HEXtoColor(ColorSchemas(1).Substring(2))
            Artikelgruppen(3).Name = "Speisen"
            Artikelgruppen(3).Farbe = MDL_Farbkombi.HEXtoColor(ColorSchemas(2).Substring(2))
            Artikelgruppen(4).Name = "Getränke"
            Artikelgruppen(4).Farbe = MDL_Farbkombi.HEXtoColor(ColorSchemas(3).Substring(2))
            Artikelgruppen(5).Name = "Gutschein"
            Artikelgruppen(5).Farbe = MDL_Farbkombi.HEXtoColor(ColorSchemas(4).Substring(2))
            Artikelgruppen(6).Name = "Sonstiges"
            Artikelgruppen(6).Farbe = MDL_Farbkombi.HEXtoColor(ColorSchemas(5).Substring(2))
            ' Saving right away means the defaults are created on the first run only; later runs
            ' find the file and take the Else branch.
            SpeichereArtikelgruppen()
        Else
            Dim gutscheinVorhanden As Boolean

            ArtikelgruppenDateireader = New System.IO.FileStream(FlexX_Datenverzeichnis & "Artikelgruppen.bfpdat", IO.FileMode.Open, IO.FileAccess.Read)
            ' Replaces the whole array, including the size set by the ReDim above.
            Artikelgruppen = Deserialize(Of ArtikelGruppenStructure())(ArtikelgruppenDateireader)
            ArtikelgruppenDateireader.Dispose()

            'OMEGA 161: Nachträgliche Prüfung ob schon ein Gutschein Artikelgruppe vorhanden ist.
            gutscheinVorhanden = False
            ' Name & "" turns a Nothing name into an empty string so Contains can be called.
            ' Contains is a .NET string method, so Option Compare Text does not make it
            ' case-insensitive, and a lowercase "gutschein" is not found.
            For Zaehler = 1 To MaxArtikelGruppenEver
                If (Artikelgruppen(Zaehler).Name & "").Contains("Gutschein") Then gutscheinVorhanden = True
            Next
            'Wenn nein, die nächste freie Artikelgruppe für diesen Zweck adaptieren
            If Not gutscheinVorhanden Then
                ' Takes the first slot from index 1 upward with an empty name; in Visual Basic
                ' comparing Nothing with "" gives True, so never-set names count as free. When no
                ' slot is free, nothing is added and the file stays as it was.
                For Zaehler = 1 To MaxArtikelGruppenEver
                    If Artikelgruppen(Zaehler).Name = "" Then
                        Artikelgruppen(Zaehler).Farbe = Color.White
                        Artikelgruppen(Zaehler).Name = "Gutschein"
                        ' Saving and then leaving the loop adds exactly one Gutschein group per
                        ' load.
                        SpeichereArtikelgruppen()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes each change of network availability to the error log as True or False.
    ''' </summary>
    Private Sub MyComputerNetwork_NetworkAvailabilityChanged(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.Devices.NetworkAvailableEventArgs) '08.11.2023
        ErrorLog("Network: " & e.IsNetworkAvailable.ToString, True)
    End Sub

    ''' <summary>
    ''' Every call adds another handler, so calling it twice logs each change twice.
    ''' </summary>
    Private Sub ActivateHandle_NetworkAvailabilityChanged()
        'Überprüfen ob was mit der NetworkAvailability passiert
        AddHandler My.Computer.Network.NetworkAvailabilityChanged, AddressOf MyComputerNetwork_NetworkAvailabilityChanged

    End Sub

    ''' <summary>
    ''' Keeps stations that share one data directory on the newest version. version.bfp holds the
    ''' version string written last; if it is newer than this program, update.bat copies
    ''' updatefile.bfp over the running executable, restarts it and this process ends. If it is
    ''' older, this executable is copied to updatefile.bfp for the others, and in every case that
    ''' does not end the process, version.bfp then receives this program's version.
    ''' </summary>
    Public Sub PruefeVersion()
        Dim strGelesenerLiesString As String
        Dim TextreaderVersion As System.IO.StreamReader
        Dim TextwriterVersion As System.IO.StreamWriter
        Dim strVersionFilename As String = IO.Path.Combine(FlexX_Datenverzeichnis, "version.bfp")

        strGelesenerLiesString = ""
        ' Only the first line is read; without the file the string stays empty and no comparison
        ' is made.
        If System.IO.File.Exists(strVersionFilename) Then
            TextreaderVersion = My.Computer.FileSystem.OpenTextFileReader(strVersionFilename)
            strGelesenerLiesString = TextreaderVersion.ReadLine
            TextreaderVersion.Close()
        End If
        Dim strPfadAktuellesIcon As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QuavoTra.exe")
        Dim updateFilename As String = IO.Path.Combine(FlexX_Datenverzeichnis, "updatefile.bfp")
        If strGelesenerLiesString <> "" Then
            ' Both sides take their last ten characters and parse them with Date.Parse in the
            ' current culture; a stored line whose end is not a date throws here.
            If Date.Parse(Right(strGelesenerLiesString, 10)) > Date.Parse(Right(VariableProduktVersion, 10)) Then
                'Hier Abfrage ob vorhandenes Programm up2date ist
                MessageboxSelf("Sie verwenden eine ältere Version als ein anderer Benutzer im Netzwerk. Es wird die neue Programmdatei automatisch installiert.", "Veraltete Programmversion", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                ' Without an update file there is nothing to install, so execution falls through
                ' and this older version is written into version.bfp.
                If System.IO.File.Exists(updateFilename) Then
                    Dim strWrite As Integer = FreeFile()
                    Try
                        ' The batch file is created under a relative name, so it lands in the
                        ' current working directory, which is also where Process.Start looks for
                        ' it.
                        FileOpen(strWrite, "update.bat", OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                        PrintLine(strWrite, "TIMEOUT 2")
                        ' The TIMEOUT pauses give this process time to exit after End so the
                        ' executable is no longer locked when xcopy overwrites it; /y suppresses
                        ' the overwrite prompt.
                        PrintLine(strWrite, "xcopy """ & updateFilename & """ """ & strPfadAktuellesIcon & """ /y")
                        PrintLine(strWrite, "TIMEOUT 2")
                        PrintLine(strWrite, "START """" """ & strPfadAktuellesIcon & """")
                        PrintLine(strWrite, "EXIT")
                        FileClose(strWrite)
                    Catch
                    End Try
                    ' End stops the process immediately so the batch file can replace the
                    ' executable; nothing after it runs.
                    Process.Start("update.bat")
                    End
                End If
            ElseIf Date.Parse(Right(strGelesenerLiesString, 10)) < Date.Parse(Right(VariableProduktVersion, 10)) Then
                ' File.Copy without an overwrite flag fails on an existing target, so an old
                ' update file is deleted first.
                If System.IO.File.Exists(updateFilename) Then
                    System.IO.File.Delete(updateFilename)
                End If
                System.IO.File.Copy(strPfadAktuellesIcon, updateFilename)
            End If
        End If

        ' False opens the file for overwriting, so version.bfp ends up holding only this program's
        ' version line.
        TextwriterVersion = My.Computer.FileSystem.OpenTextFileWriter(strVersionFilename, False)
        TextwriterVersion.WriteLine(VariableProduktVersion)
        TextwriterVersion.Close()
    End Sub

    ''' <summary>
    ''' Closes gaps in HilfsTischArtikelListe: walking from LetzterGefundenerArtikel down to 1, each
    ''' row whose Bezeichnung is empty is overwritten by moving the following rows up one place.
    ''' Walking backwards means each shift only moves rows that have already been checked.
    ''' </summary>
    Public Sub EntferneLeereStellenAusTischbuchung(ByVal LetzterGefundenerArtikel As Integer)
        Dim Zaehler As Integer
        Dim SuchZaehler As Integer
        Dim InterneID As Integer

        For Zaehler = LetzterGefundenerArtikel To 1 Step -1
            ' Visual Basic equality treats Nothing as "", so rows without a Bezeichnung count as
            ' empty too.
            If HilfsTischArtikelListe(Zaehler).Bezeichnung = "" Then
                InterneID = HilfsTischArtikelListe(Zaehler).InterneID
                'Hier Zeilen repositionieren
                For SuchZaehler = Zaehler To LetzterGefundenerArtikel + 1
                    ' nur die Zeile, die jetzt eine Stelle nachrückt, und nur wenn ihr Artikel hinter der leeren Zeile stand
                    If HilfsTischArtikelListe(SuchZaehler + 1).InterneSubID > Zaehler Then HilfsTischArtikelListe(SuchZaehler + 1).InterneSubID -= 1
                    ' Example: an empty row at 3 with LetzterGefundenerArtikel 5 moves rows 4 to 7
                    ' into 3 to 6, and a moved row whose InterneSubID was 4 gets 3, while one with
                    ' 2 keeps it.
                    HilfsTischArtikelListe(SuchZaehler) = HilfsTischArtikelListe(SuchZaehler + 1)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Polls both mouse buttons every 10 ms and starts a short beep when one goes from up to down.
    ''' The left button is tested first; on a pass where it has just been pressed, the right button
    ''' is not read.
    ''' </summary>
    Sub BGW_Touchbeep_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW_Touchbeep.DoWork
        While Not StopTouchBeep
            MacheBeep = False
            ' GetAsyncKeyState with 1 and 2 queries the left and right mouse button.
            TouchBeepStatus = GetAsyncKeyState(1)
            If TouchBeepStatus <> 0 AndAlso Not IgnoreMouseButton1IsDown Then
                MacheBeep = True
                IgnoreMouseButton1IsDown = True
            Else
                ' Releasing a button clears its latch, so the next press beeps again.
                If TouchBeepStatus = 0 Then IgnoreMouseButton1IsDown = False
                TouchBeepStatus = GetAsyncKeyState(2)
                If TouchBeepStatus <> 0 AndAlso Not IgnoreMouseButton2IsDown Then
                    MacheBeep = True
                    IgnoreMouseButton2IsDown = True
                ElseIf TouchBeepStatus = 0 Then
                    IgnoreMouseButton2IsDown = False
                End If
            End If
            If MacheBeep Then
                MacheBeep = False
                ' The beep runs on its own background thread so the Beep call does not hold up
                ' polling, and the thread does not keep the process alive at exit.
                Dim BeepThread As New System.Threading.Thread(AddressOf BeepAsync) With {
                    .IsBackground = True,
                    .Name = "Beepsen"
                }

                BeepThread.Start()
            End If
            ' Pauses between polls; a press shorter than this interval can go unnoticed.
            System.Threading.Thread.Sleep(10)
        End While
    End Sub
    Sub BeepAsync()
        Beep(TonHoehe, 150)
    End Sub

    ''' <summary>
    ''' Mails the collected admin log when a network is available and the host answers a ping, then
    ''' deletes the file so its entries are sent once. If the send call throws, the Catch leaves the
    ''' file in place for the next run.
    ''' </summary>
    Sub BGW_AdminLog_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW_AdminLog.DoWork
        Dim neueMail(10) As String
        Dim LogReader As System.IO.StreamReader
        Dim LogText As String
        NoMailOutput = True
        GlobalTestVariable = ""
        Try
            If System.IO.File.Exists(AdminLogfile) Then
                LogReader = My.Computer.FileSystem.OpenTextFileReader(AdminLogfile)
                LogText = LogReader.ReadToEnd
                LogReader.Close()
                LogReader.Dispose()
                ' An empty log file is neither mailed nor deleted.
                If LogText.Length > 0 Then
                    GlobalTestVariable = LogText
                    If My.Computer.Network.IsAvailable Then
                        If My.Computer.Network.Ping("www.kassensoftware.example") Then
                            NeueEmailSenden("info@kassensoftware.example", "", "", "TorleVia FlexX PRO - AdminLog " & Programmseriennummer.Seriennummer, LogText, neueMail)
                            System.IO.File.Delete(AdminLogfile)
                        Else
                            GlobalTestVariable = "kassensoftware.example nicht erreichbar"
                        End If
                    Else
                        GlobalTestVariable = "kein Netzwerk"
                    End If
                End If
            End If
        Catch
            GlobalTestVariable = "Fehler beim Adminlog!"
        End Try
        NoMailOutput = False
    End Sub
    ''' <summary>
    ''' Appends a timestamped entry followed by blank lines; a failure to open or write is
    ''' swallowed, so logging never interrupts the caller.
    ''' </summary>
    Public Sub AdminLog(ByVal Logeintrag As String)
        Dim MessageWriter As System.IO.StreamWriter
        If DemoModus Then Exit Sub 'Keinen Adminlog im Demomodus
        Try
            MessageWriter = My.Computer.FileSystem.OpenTextFileWriter(AdminLogfile, True)
            MessageWriter.WriteLine(Now.ToString & ":" & ControlChars.CrLf & Logeintrag & ControlChars.CrLf & ControlChars.CrLf)
            MessageWriter.Close()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Classifies every device WMI reports by substrings of its DeviceID, Description and Name,
    ''' adds a line per match to Device_Details and counts TSEs, license modules and smartcard
    ''' readers for Device_Menge. The checks are independent, so a device matching several patterns
    ''' is listed and counted once per match.
    ''' </summary>
    Sub BGW_USB_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGW_USB.DoWork
        Dim NumberOfTSEs, NumberOfUSBLizenzModule, NumberOfUSBReader As Integer
        Dim usbDevices As List(Of USBDeviceInfo)
        Device_Read_Ready = False
        Device_Details = ""
        usbDevices = GetUSBDevices()
        For Each usbDevice In usbDevices
            ' ToUpper is needed because String.Contains compares case-sensitively regardless of
            ' Option Compare Text.
            If usbDevice.DeviceID.ToUpper.Contains("6&2FB") Then
                Device_Details &= "Diebold Nixdorf TSE" & ControlChars.CrLf
                NumberOfTSEs += 1
            End If
            If usbDevice.DeviceID.ToUpper.Contains("9F1D") Then 'Wenn der Lizenzstick auch erfolgreich gelesen wurde, dann muss es die passende LicenseID geben
                ' Only the last eight characters of the device ID are shown, between fixed
                ' placeholder parts.
                Device_Details &= String.Format("USB Lizenzmodul rot XXXXX-{0}-XX", Right(usbDevice.DeviceID, 8)) & ControlChars.CrLf
                NumberOfUSBLizenzModule += 1
            End If
            ' Both conditions must hold; And evaluates both sides even when the first is False.
            If usbDevice.DeviceID.ToUpper.Contains("PID_5220") And usbDevice.Description.ToUpper.Contains("USB") Then
                Device_Details &= "USB Lizenzmodul türkis mini" & ControlChars.CrLf
                NumberOfUSBLizenzModule += 1
            End If
            If usbDevice.Name.ToUpper.Contains("USBCCID") Then 'Wenn der SmartcardReader auch gefunden wurde...
                Device_Details &= "USB Smartcard Reader" & ControlChars.CrLf
                NumberOfUSBReader += 1
            End If
            If usbDevice.Name.ToUpper.Contains("GEMALTO") Then 'Wenn der SmartcardReader GEMALTO in der USB-Deviceliste gefunden wurde
                Device_Details &= "GEMALTO USB Smartcard Reader (THALES)" & ControlChars.CrLf
                NumberOfUSBReader += 1
            End If
        Next
        ' Example: one TSE, no license module and two readers give "(1T|0D|2R)".
        Device_Menge = "(" & NumberOfTSEs.ToString & "T|" & NumberOfUSBLizenzModule.ToString & "D|" & NumberOfUSBReader.ToString & "R)"
        Device_Read_Ready = True
    End Sub

    ''' <summary>
    ''' Lists every CIM_LogicalDevice instance, not only USB devices; the caller does the filtering.
    ''' The Using blocks dispose the WMI searcher and its result collection when done.
    ''' </summary>
    Function GetUSBDevices() As List(Of USBDeviceInfo)
        GetUSBDevices = New List(Of USBDeviceInfo)
        Using searcher = New System.Management.ManagementObjectSearcher("Select * From CIM_LogicalDevice")
            Using collection = searcher.Get()
                '(Die Werte sind normalerweise DeviceID, PNPDeviceID, Description auf CIM_LogicalDevice und Name auf Win32_SerialPort.) 
                For Each device In collection
                    ' Arguments are passed by position as DeviceID, Description and Name.
                    GetUSBDevices.Add(New USBDeviceInfo(CStr(device.GetPropertyValue("DeviceID")), CStr(device.GetPropertyValue("Description")), CStr(device.GetPropertyValue("Name"))))
                Next
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Data for one printed receipt; unlike most structures below it carries no Serializable
    ''' attribute.
    ''' </summary>
    Public Structure DruckStructure
        Public DruckerFuerInternenBeleg As String
        Public FormularFuerInternenBeleg As String
        Public Bedienername As String
        Public Bedienernummer As Integer
        Public Datum As Date
        Public Checkindatum As Date
        Public Rechnungsnummer As Long
        Public Bonnummer As String
        Public RechnungsPrefix As String
        Public Tischnummer As Integer
        Public Kundennummer As String
        Public PunkteAbzug As Double
        Public KundenKartenAufladungVorwahl As Double
        Public PunkteAlt As Double
        Public PunkteNeu As Double
        Public Zahlart As String
        Public Zusatztextunten As String
        Public BarTeilbetrag As Double
        Public Trinkgeld As Double
        Public Gegeben As Double
        Public Rueckgeld As Double

        ''' <summary>
        ''' Stays Nothing unless the constructor with AnzahlDerArtikel is used; a structure's
        ''' parameterless default does not allocate it.
        ''' </summary>
        Public DruckArtikel() As DruckArtikelStructure

        Public Gastname As String
        Public Stationskennung As String
        Public KartenDatenBankomatKredit As String
        Public Ausgabenummer As Integer
        Public Sitzplatz As Integer
        Public Zimmernummer As String
        Public ZimmerBuchungsNummer As String
        Public ZimmerGast As String
        ''' <summary>
        ''' ReDim with AnzahlDerArtikel creates AnzahlDerArtikel + 1 elements, indices 0 through
        ''' AnzahlDerArtikel, so New DruckStructure(3) gives four slots. Copying the structure
        ''' copies only the array reference, so copies share the same article lines.
        ''' </summary>
        Public Sub New(AnzahlDerArtikel As Integer)
            '28.07.2023
            'Hier gabs einen Fehler: Index außerhalb des definierten Bereichs. Jetzt wieder richtiggestellt
            ReDim DruckArtikel(AnzahlDerArtikel)
        End Sub
    End Structure

    <Serializable>
    Public Structure AenderungsProtokollStructure
        Public Datum As Date
        Public PLU As String
        Public Bezeichnung As String
        Public Menge As Double
        Public Preis As Double
        Public Tisch As Integer
        Public Eintragart As Integer
        Public Summe As Double
        Public Bediener As String
        Public Logeintrag As String
        Public Buchungsnummer As String
        Public Rechnungsnummer As Long
    End Structure

    Public Structure ArtGruStruct
        Public Bezeichnung As String
        Public SteuersatzProzent As Double
        Public Netto As Double
        Public Brutto As Double
        Public Steuerhoehe As Double
    End Structure

    Public Structure ArtikelAuswertungStruct
        Public Bezeichnung As String
        Public Gesamt As Double
        Public Erloes As Double
        Public Menge As Double
        Public Steuer As Double
    End Structure

    ''' <summary>
    ''' Stored as an array in Artikelgruppen.bfpdat by SpeichereArtikelgruppen and read back by
    ''' LadeArtikelgruppen, so its fields make up that file's content.
    ''' </summary>
    <Serializable>
    Public Structure ArtikelGruppenStructure
        Public Name As String
        Public Position As Integer
        ''' <summary>
        ''' LadeArtikelgruppen sets this from the colour scheme for default groups and to white for
        ''' an added Gutschein group.
        ''' </summary>
        Public Farbe As Color
        Public intouchausblenden As Boolean
        Public Bondrucker As String
        Public ReserveDBL As Double
        Public Reserve As String
    End Structure

    <Serializable>
    Public Structure ArtikelStructure
        Public Artikelnummer As String
        Public Artikelbezeichnung As String
        Public Artikelgruppe As String
        Public Speisenfolge As String
        Public Zusatztext As String
        Public EAN As String
        Public Webtext As String
        Public Shopreihung As Integer
        Public Bondrucker1 As String
        Public Bondrucker2 As String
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
        Public EK As Double
        Public VariablerVerkaufspreis As Boolean
        Public Lieferant As String
        Public Lager1 As Double
        Public Lager2 As Double
        Public Lager3 As Double
        Public Mindestlagerstand As Double
        Public LagerstandAufTaste As Boolean
        Public Gebinde As String
        Public Gutschein As Boolean
        Public Modifikator As Boolean
        Public AllergeneInfo As String
        Public LetzteAenderung As Date
        Public Folgeartikel As String
        Public FolgeartikelOpt As String
        Public NurFolgeArtikel As Boolean
        Public KuechenDisplay As Boolean
        Public MengenStaffel As Double
        Public MengenProzent As Double
        Public Waagenartikel As Boolean
        Public KeinRabatt As Boolean
        Public KeinAHPreis As Boolean
    End Structure

    Public Structure Artikelgr
        Public Name As String
        Public Anzahltasten As Integer
        Public Farbe As Color
        Public intouchausblenden As Boolean
    End Structure

    ''' <summary>
    ''' When passed to FelderAnlegen, String and Integer fields get text boxes, Boolean rights get
    ''' check boxes, and LetzteAenderung, being a Date, gets no field.
    ''' </summary>
    <Serializable>
    Public Structure BedienerStructure
        Public Benutzer_ID As Integer
        Public Name As String
        Public AnmeldeCode1 As String
        Public AnmeldeCode2 As String
        Public AnmeldeCode3 As String
        ''' <summary>
        ''' FelderAnlegen makes every field whose name ends in "memo" a multi-line text box 90
        ''' pixels high, so this suffix and those on the Finger fields shape the editor layout.
        ''' </summary>
        Public BenutzerBild_memo As String
        Public Finger1_memo As String
        Public Finger2_memo As String
        Public Finger3_memo As String
        Public gesperrt As Boolean
        Public ManagerRecht As Boolean
        Public StornoRecht As Boolean
        Public PreisAenderungsRecht As Boolean
        Public TagesAbschlussRecht As Boolean
        Public BerichteRecht As Boolean
        Public LagerzugangsRecht As Boolean
        Public TischrueckholungsRecht As Boolean
        Public ArtikelAenderungsRecht As Boolean
        Public BenutzerSetupRecht As Boolean
        Public UmsatzanzeigeRecht As Boolean
        Public AlleTischnummernRecht As Boolean
        Public Sonderberechtigung1 As Boolean
        Public Sonderberechtigung2 As Boolean
        Public Sonderberechtigung3 As Boolean
        Public Revierzwang As Boolean
        Public RevierzwangVonTisch As Integer
        Public RevierzwangBisTisch As Integer
        Public SofortstornoVerbieten As Boolean
        Public ArbeitsZeitAngemeldet As Boolean
        Public IstNurManager As Boolean
        Public LetzteAenderung As Date
        Public Provision As Double
    End Structure

    ''' <summary>
    ''' One article line of a receipt, held in DruckStructure.DruckArtikel.
    ''' </summary>
    Public Structure DruckArtikelStructure
        Public Artikelnummer As String
        Public Artikelbezeichnung As String
        Public Zusatztext As String
        Public Menge As Double
        Public Preis As Double
        Public Normalpreis As Double
        Public Steuer As Double
        Public Speisenfolge As String
        ''' <summary>
        ''' Holds a reference to a control, so copies of the structure share the same PictureBox.
        ''' </summary>
        Public Bild As PictureBox
        Public AngezeigtTemp As Boolean
        Public InterneSubID As Integer
        Public InterneID As Integer
        Public HandschriftlichBildName As String
        Public Untertisch As Integer
    End Structure

    ''' <summary>
    ''' Its Font fields get no field in FelderAnlegen, whose type switch skips everything except
    ''' Boolean, String, Int32, Int64 and Double.
    ''' </summary>
    <Serializable>
    Public Structure DruckFormularStructure
        Public Bezeichnung As String
        Public IndividuelleBezeichnung As String
        Public Logo As String
        Public Logogroesse As Integer
        Public SchriftartKopf As Font
        Public SchriftartMittelteil As Font
        Public SchriftartFuss As Font
        Public EsBedienteSie As Boolean
        Public EndsummeGroesser As Boolean
        Public Tischnummer As Boolean
        Public Datum As Boolean
        Public Belegnummer As Boolean
        Public Einzelpreise As Boolean
        Public Artikelnummern As Boolean
        Public ArtikelZusatztext As Boolean
        Public Steuer As Boolean
        Public Steuerflags As Boolean
        Public ZeilenabstandGroesser As Boolean
        Public Kopftext As Boolean
        Public Fusstext As Boolean
        Public Infotext1 As Boolean
        Public Infotext2 As Boolean
        Public Zimmerbuchunstext As Boolean
        Public Bewirtungstext As Boolean
        Public Kassenkennung As Boolean
        Public Barcode As Boolean
        Public Zahlungsterminal As Boolean
        Public Kundenadresse As Boolean
        Public DebitKredit As Boolean
        Public AusgabenummerDrucken As Boolean
    End Structure

    <Serializable>
    Public Structure DruckerHardwareStructure
        Public Druckername As String
        Public DruckertreiberName As String
        Public Anschluss As String
        Public aktiv As Boolean
        Public XOffsetRechnungen As Double
        Public XOffsetBerichte As Double
        Public Kopien As Integer
        Public Icon As Image
        Public Ersatzdrucker As String
        Public KlemmleisteOben As Double
        Public KlemmleisteUnten As Double
        Public EinzelbonsProArtikelnummer As Boolean
        Public Speisenfolgen As Boolean
        Public SchriftartKlein As Font
        Public SchriftartGross As Font
        Public TischErstbuchungsdatum As Boolean
        Public Tischnummer As Boolean
        Public TischnummerGross As Boolean
        Public Bondatum As Boolean
        Public Bedienername As Boolean
        Public Kassenkennung As Boolean
        Public Gastname As Boolean
        Public GastnameGross As Boolean
        Public Bonnummer As Boolean
        Public Artikelgross As Boolean
        Public Artikelpreise As Boolean
        Public Gesamtsumme As Boolean
        Public Barcode As Boolean
        Public Artikelzusatztexte As Boolean
        Public Vorhanden As Integer
        Public Signalgeber As Boolean
        Public Ausgabenummer As Boolean
        Public Artikeltrennung As Boolean
        Public ArtikelAnzahl As Boolean
        Public Logo As String
        Public LogoGroesse As Integer
        Public Skalierung As Integer
    End Structure

    <Serializable>
    Public Structure EFSTA_DatenbankstrukturStructure
        Public Rechnungsnummer As String
        ''' <summary>
        ''' Both names end in "memo" even without an underscore, which satisfies EndsWith("memo") in
        ''' FelderAnlegen and gives multi-line boxes.
        ''' </summary>
        Public EFSTA_Sendstringmemo As String
        Public EFSTA_Empfangsstringmemo As String
    End Structure

    <Serializable>
    Public Structure FerndisplayStructure
        Public Datum As Date
        Public Checkindatum As Date
        Public FertigDatum As Date
        Public PLU As String
        Public Bezeichnung As String
        Public Menge As Double
        Public Preis As Double
        Public Speisenfolge As String
        Public InterneID As Integer
        Public InterneSubID As Integer
        Public Tisch As Integer
        Public Untertisch As Integer
        Public Bediener As String
        Public Logeintrag As String
        Public Buchungsnummer As String
        Public FerndisplayKennung As String
        Public Ausgestrichen As Boolean
        Public NichtMehrSichtbar As Boolean
        Public ReserveID As Integer
        Public Gezeigt As Boolean
        Public WurdeSchonAngezeigt As Boolean
        Public Abruf As Boolean
        Public AusgabeNummer As Integer
    End Structure

    <Serializable>
    Public Structure GastroShopStruct
        Public Modulaktivierung As String
        Public Unternehmensbezeichnung As String
        Public Email As String
        Public PLZ As String
        Public ShopAktiv As Boolean
        Public BestellfunktionAktiv As Boolean
        Public NurAbholung As Boolean
        Public NurLieferung As Boolean
        Public Titel1 As String
        Public Titel2 As String
        Public Freitext1 As String
        Public Freitext2 As String
        Public Freitext3 As String
        Public Zustellgebuehr As Double
        Public KeineZustellgebuehrAb As Double
        Public Mindestbestellwert As Double
        Public Logo As String
        Public Hintergrund As String
        Public TextUnterGesamtbetrag As String
        Public PayPalEmail As String
    End Structure

    <Serializable>
    Public Structure HappyHourStructure
        Public Nummer As Integer
        Public Preisebene As Integer
        Public Startzeit As Date
        Public Endzeit As Date
        Public Montag As Boolean
        Public Dienstag As Boolean
        Public Mittwoch As Boolean
        Public Donnerstag As Boolean
        Public Freitag As Boolean
        Public Samstag As Boolean
        Public Sonntag As Boolean
        Public aktiv As Boolean
    End Structure

    <Serializable>
    Public Structure KassenbuchDatenbankStructure
        Public VonKasse As Boolean
        Public Belegdatum As Date
        Public Zugang As Double
        Public Abgang As Double
        Public Saldo As Double
        Public Buchungstext As String
        Public Zusatztext As String
        Public Benutzer As String
    End Structure

    ''' <summary>
    ''' In the field editor Transaktionen_memo becomes a multi-line box, and Double fields such as
    ''' Kontostand are parsed by FelderLesen in the current culture, so a blank box stores 0.
    ''' </summary>
    <Serializable>
    Public Structure KundenStructure
        Public Kundennummer As String
        Public Lieferant As Boolean
        Public Anrede As String
        Public Titel As String
        Public Firma As String
        Public Vorname As String
        Public Nachname As String
        Public Land As String
        Public Plz As String
        Public Ort As String
        Public Adresse As String
        Public LLand As String
        Public LPlz As String
        Public LOrt As String
        Public LName As String
        Public LAdresse As String
        Public Telefon1 As String
        Public Telefon2 As String
        Public Email As String
        Public Freifeld As String
        Public MCode As String
        Public UID As String
        Public Kartennummer As String
        Public KarteAktiv As Boolean
        Public Kurzname As String
        Public Preisebene As Integer
        Public PunkteSystemAktiv As Boolean
        Public Punktestand As Double
        Public EinPunktProXEuro As Double
        Public EinEuroProXPunkte As Double
        Public Kredit As Boolean
        Public Debit As Boolean
        Public Kontostand As Double
        Public Kredithoehe As Double
        Public Transaktionen_memo As String
    End Structure

    <Serializable>
    Public Structure LagerZugangsStructure
        Public Datum As Date
        Public LagerZugangsNummer As Long
        Public Lieferant As String
        Public Lieferscheinnummer As String
        Public Lieferscheindatum As String
        Public Bediener As String
        Public PLU As String
        Public Bezeichnung As String
        Public Menge As Double
        Public Gebinde As String
        Public Lager1Vorher As Double
        Public Lager1Nachher As Double
        Public Lager2Vorher As Double
        Public Lager2Nachher As Double
        Public Lager3Vorher As Double
        Public Lager3Nachher As Double
        Public Art As Integer
    End Structure

    <Serializable>
    Public Structure MobDevStructure
        Public DeviceID As Integer
        ''' <summary>
        ''' Long maps to TypeCode.Int64, so HardwareID and Lizenzcode still get text boxes in
        ''' FelderAnlegen and are converted back with Convert.ChangeType.
        ''' </summary>
        Public HardwareID As Long
        Public Lizenzcode As Long
        Public aktiv As Boolean
        Public Quelldrucker As String
        Public Zieldrucker As String
        Public VonTisch As Integer
        Public BisTisch As Integer
        Public IstEinTablet As Boolean
    End Structure

    <Serializable>
    Public Structure PDAEbenenStructure
        Public EbeneName As String
        Public LinkTaste As Integer
    End Structure

    <Serializable>
    Public Structure PDATouchStructure
        Public Artikelnummer As String
        Public Funktionsart As Integer
        Public Funktionsunterart As String
        Public Tastenbeschriftung As String
        Public Menge As Double
        Public Zielebene As Integer
        Public Farbe As Color
        Public nurManager As Boolean
        Public nurSonderberechtigung2 As Boolean
    End Structure

    <Serializable>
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

    <Serializable>
    Public Structure RezepturenStructure
        Public Artikelnummer As String
        Public RezepturArtikelnummer As String
        Public Lager As Integer
        Public RezepturMenge As Double
    End Structure

    <Serializable>
    Public Structure RezepturenStructure1
        Public Artikelnummer As String
        Public Artikelbezeichnung As String
        Public Gebinde As String
    End Structure

End Module
