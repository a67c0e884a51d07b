' Holds shared program state for operators, customer lookups, the table plan and touchscreen
' layers, and runs the startup checks: a single-instance check, sorting a scanned or typed code
' into login, logout, receipt or customer card, and a USB dongle license check. PruefeDongle
' parses the stored serial into prefix, dongle number and checksum, and opens the dongle whose
' hardware serial matches. It derives the license length from the prefix and compares it with the
' first-activation date kept on the dongle through LeseDatenVonDongle and SchreibeDatenAufDongle.
' The remaining routines serialize the table plan, the layer list and each layer's buttons to
' per-layout files, building defaults when a file is missing. Option Compare Text makes every
' string = and InStr in this file case-insensitive.
Option Compare Text

Imports System.IO
Imports IDEALSoftware.VpeProfessional.Vpe
Imports System.Security.Cryptography
Imports System.Text


Partial Public Module mdl_Hauptmodul

    ''' <summary>
    ''' Read after the online extension dialog closes and multiplied by 365 days when the
    ''' first-activation date is pushed forward.
    ''' </summary>
    Public OnlineVerlaengertWievielJahre As Integer
    ''' <summary>
    ''' When True, PruefeDongle opens the extension dialog whatever the remaining days are;
    ''' PruefeDongle resets it to False before returning.
    ''' </summary>
    Public JetztVerlaengern As Boolean
    ''' <summary>
    ''' Deferred logout flag, set instead of clearing BedienerIndex while the booking form is still
    ''' visible.
    ''' </summary>
    Public BenutzerJetztAbmelden As Boolean
    ''' <summary>
    ''' Set to True only by PruefeDongle, for prefixes from 95001 to 99998.
    ''' </summary>
    Public Afterlife As Boolean
    ''' <summary>
    ''' When True, PruefeDongle returns True at once without touching any dongle.
    ''' </summary>
    Public IstTerminalserver As Boolean
    Public OnlineVerlaengert As Boolean
    ''' <summary>
    ''' Set by PruefeTastaturEingabe to the card owner's customer number, or to an empty string when
    ''' a card lookup finds nothing.
    ''' </summary>
    Public KundenNummerDerzeitAngemeldet As String
    ''' <summary>
    ''' Prefixed directly to "Touch" in every file path, so it must end with a path separator.
    ''' </summary>
    Public FlexX_Datenverzeichnis As String = ""

    ''' <summary>
    ''' Touchtasten is sized MaxTastenProEbene + 1, giving indices 0 to 101 per layer.
    ''' </summary>
    Public Const MaxTastenProEbene As Integer = 100

    ''' <summary>
    ''' 0 means no operator is logged in; the master code sets it to 1.
    ''' </summary>
    Public BedienerIndex As Integer

    Public SchluesselAbziehenIgnorieren As Boolean
    ''' <summary>
    ''' Only indices 1 to 5 are compared as logout codes; index 0 is never read.
    ''' </summary>
    Public SchluesselAbziehcode(5) As String

    ''' <summary>
    ''' Only index 1 is used here, as the slot that LadeKundenDatenbank is expected to fill.
    ''' </summary>
    Public KundenListe(1) As KundenStructure
    ''' <summary>
    ''' The array below is sized once from this value (indices 0 to 200); the login scan covers
    ''' indices 1 to 199.
    ''' </summary>
    Public MaxBedienerAnzahlEver As Integer = 200
    Public Bediener(MaxBedienerAnzahlEver) As BedienerStructure
    ''' <summary>
    ''' Indices 1 to 5 hold the table plan areas; index 0 is left unused by the defaults.
    ''' </summary>
    Public Tischplan(5) As TischplanStructure
    Public Programmseriennummer As SeriennumStruct
    Public Touchtasten(MaxTastenProEbene + 1) As TouchtastenStruct
    ''' <summary>
    ''' Sized and filled by LadeTouchscreenEbenen.
    ''' </summary>
    Public Touchebenen() As TouchEbenenStruct
    ''' <summary>
    ''' The match is a substring test on the process name and a case-insensitive substring test on
    ''' the window title, and the current process is skipped by Id. The loop does not stop at the
    ''' first hit, so every matching window is brought forward. ShowWindow with 9 is the Win32
    ''' restore command, which un-minimizes the window.
    ''' </summary>
    Public Function AnwendungLaeuftBereits(ByVal FensterTitel As String) As Boolean  'Prüft ob Anwendung nicht schon einmal geöffnet ist, und gibt das offene Fenster wieder in den Vordergrund
        AnwendungLaeuftBereits = False
        Dim prlist As System.Diagnostics.Process()
        prlist = System.Diagnostics.Process.GetProcesses
        For i = 0 To prlist.Length - 1         'Durchsucht nur Prozesse mit dem Namen "QuavoTra" und vergleicht ob noch eine weitere Instanz laueft
            If prlist(i).ProcessName.Contains("QuavoTra") Then
                If System.Diagnostics.Process.GetCurrentProcess.Id = prlist(i).Id Then
                    Continue For
                End If
                If prlist(i).MainWindowTitle.ToUpper.Contains(FensterTitel.ToUpper) Then   'Laeuft schon... Sets App to foreground and returns true 
                    Dim hWndMainApp As IntPtr
                    hWndMainApp = Win32Api.FindWindow(Nothing, prlist(i).MainWindowTitle)
                    If Not hWndMainApp.Equals(IntPtr.Zero) Then
                        Win32Api.SetForegroundWindow(hWndMainApp)
                        Win32Api.ShowWindow(hWndMainApp, 9)
                    End If
                    AnwendungLaeuftBereits = True
                End If
            End If
        Next
    End Function
    'Prueft eine Tastatureingabe .. ob gueltige Chipkarte oder ein Stoppsignal oder Anmeldung eines Bedieners
    Public Function PruefeTastaturEingabe(ByVal AnmeldeCode As String) As Integer

        '   '1 = Bediener erfolgreich angemeldet
        '   '2 = Abmeldecode erhalten
        '   '3 = Chipkarte (Kunde) erkannt
        '   '4 = FalschLaufender Beleg
        '   '0 = Ignorieren - nicht bekannt (Strings noch nicht zurücksetzen

        Dim Bedienerindex_temp As Integer = 0     '0 Falscher Code , größer 0 = Index des Mitarbeiters
        ' Default result 0 leaves the caller's input unhandled.
        PruefeTastaturEingabe = 0

        '#1 Falsch laufender Kassenbon wurde eingescannt ... Wechsel in die Buchungsmaske ...
        If UCase(Left(AnmeldeCode, 3)) = "FIS" And InStr(UCase(AnmeldeCode), "R") <> 0 Then
            ' Any code starting with FIS that also contains an R anywhere counts as a receipt;
            ' because of Option Compare Text, "fis...r" matches as well.
            Return 4
        End If

        '#2 
        If AnmeldeCode = "MASTER_CODE" Then    'Master Anmeldecode
            ' The master code bypasses the operator table and the locked flag.
            BedienerIndex = 1                     'Anmeldung als Chef
            Return 1
        End If
        ' The first operator whose code matches ends the scan even when that operator is locked,
        ' so a locked match leaves Bedienerindex_temp at 0 and the code then falls through to the
        ' logout and customer-card checks.
        For i As Integer = 1 To MaxBedienerAnzahlEver - 1
            ' With this setting on, the third code of each operator is not accepted.
            If My.Settings.ReserveCode2Ignorieren Then
                If AnmeldeCode = Bediener(i).AnmeldeCode1 Or AnmeldeCode = Bediener(i).AnmeldeCode2 Then
                    If Bediener(i).gesperrt = False Then Bedienerindex_temp = i
                    Exit For
                End If
            Else
                If AnmeldeCode = Bediener(i).AnmeldeCode1 Or AnmeldeCode = Bediener(i).AnmeldeCode2 Or AnmeldeCode = Bediener(i).AnmeldeCode3 Then
                    If Bediener(i).gesperrt = False Then Bedienerindex_temp = i
                    Exit For
                End If
            End If
        Next

        ' Index 0 is never a valid operator, so 0 doubles as "no match".
        If Bedienerindex_temp <> 0 Then
            BedienerIndex = Bedienerindex_temp
            Return 1
        Else
            ' Logout codes are checked only after the operator table, so a code that is both an
            ' operator code and a logout code logs in.
            If Not My.Settings.SchluesselAbziehenIgnorieren Then
                For i As Integer = 1 To 5
                    If AnmeldeCode = SchluesselAbziehcode(i) Then
                        If frm_buchen.Visible Then     'Falls die Buchungsmaske noch aktiv ist die Abmeldung zuruechstellen .. wird dann aufgerufen sobald Buchungsmaske keine Buchungen mehr durchfuehrt
                            BenutzerJetztAbmelden = True
                        Else
                            BenutzerJetztAbmelden = False
                            BedienerIndex = 0
                        End If
                        Return 2
                    End If
                Next
            End If


            ' Customer cards are only looked up while an operator is logged in.
            If BedienerIndex = 0 Then Return 0      'Ignoriert Tastatureingaben wenn kein Bediener angemeldet ist


            'wenn keine der etwaigen Eingaben einem Bediener zugeordnet werden kann ... handelt es sich nun um den Kunden
            Dim TempSqlText As String = "WHERE Kartennummer = '" & Replace(AnmeldeCode, "'", "''") & "'"
            ' Clearing the number first means a leftover result from an earlier lookup cannot be
            ' taken as a hit.
            KundenListe(1).Kundennummer = ""
            LadeKundenDatenbank("", TempSqlText, "")


            'Chipkarte wurde erkannt
            If KundenListe(1).Kundennummer <> "" Then

                KundenNummerDerzeitAngemeldet = KundenListe(1).Kundennummer

                Return 3
            Else
                KundenNummerDerzeitAngemeldet = ""
                Return 0
            End If

        End If

    End Function

    Public Function PruefeDongle() As Boolean

        ' Both early exits skip the checksum, dongle access and license dates entirely.
        If IstTerminalserver Then Return True

        If Programmseriennummer.Seriennummer = "" Then
            Return True
        End If

        ' True only when none of the five main forms is visible, i.e. during startup; it controls
        ' whether progress text, the search dialog and the retry loop are used.
        Dim dumper As Boolean = False

        If frm_hauptform.Visible = False And frm_HandelHauptschirm.Visible = False And frm_PDAUeberwachung.Visible = False And frm_kassenbuch.Visible = False And frm_Ferndisplay.Visible = False Then dumper = True

        ' This serial never shows progress or retries.
        If Programmseriennummer.Seriennummer = "11111-11111111-11" Then dumper = False

        If dumper Then
            If frm_about.Visible Then
                frm_about.ProgressBar1.Value = 1
                BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 1, "")
                frm_about.Label_Ausgabe.Text = "Lizenzmodul Abfrage ..."
            End If
            Application.DoEvents()
        End If

        If Programmseriennummer.Seriennummer = "10030-00090675-75" Or Programmseriennummer.Seriennummer = "11347-00201491-92" Or Programmseriennummer.Seriennummer = "34434-34342555-57" Then
            frm_EigeneDialogBox.ShowDialog()
        End If

        ' The label set here stays if every later step fails or no prefix range matches.
        Programmseriennummer.ZusatzinfoUeberLizenz = "Demoversion"     'Bei Fehler als Demoversion führen...
        InstalliereDongleTreiber()  'Muss vor erstem Zugriff auf Lizenzmodul ausgeführt werden

        Programmseriennummer.DongleSeriennummerAusHardware = 0
        ' Serial layout is five prefix digits, a separator, eight dongle digits, a separator and
        ' two check digits; non-numeric sections make CInt throw.
        Programmseriennummer.Prefix5Stellig = CInt(Left(Programmseriennummer.Seriennummer, 5))
        Programmseriennummer.DongleSeriennummer = CInt(Mid(Programmseriennummer.Seriennummer, 7, 8))
        Programmseriennummer.Pruefsumme = CInt(Mid(Programmseriennummer.Seriennummer, 16, 2))

        ' The check digits are the last two digits of dongle number Mod prefix. Example: prefix
        ' 12345 and dongle number 12399 give 12399 Mod 12345 = 54, so the serial must end in 54; a
        ' one-digit remainder such as 7 yields 7.
        Dim errorTemp As Integer = CInt(Right((Programmseriennummer.DongleSeriennummer Mod Programmseriennummer.Prefix5Stellig), 2))
        ' A checksum mismatch returns True in both branches; only the startup case also closes the
        ' search dialog.
        If errorTemp <> Programmseriennummer.Pruefsumme Then

            If dumper Then

                If frm_DongleAbfrage.Visible Then frm_DongleAbfrage.Close()

                Return True
            Else
                Return True
            End If
        End If


        Dim r As New Random

        Dim ersteranlauf As Boolean = False
        Dim handle As Integer
        Dim DongleFehlernummer As Integer
        Dim loop_mitfehler As Boolean = True

        Dim device As Integer
        Dim Erkanntesdevice As Integer
        Dim info As lc.LC_hardware_info


        ' The loop body runs at most twice because of ersteranlauf, with a random pause between
        ' attempts.
        Do                          ' Kann bei langsamen Startsequenzen von Windows dazu führen das der Dongle noch nicht mit FlexX aufgerufen wird


            handle = 0
            If dumper Then
                If frm_about.Visible Then
                    frm_about.ProgressBar1.Value = 1
                    BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 1, "")
                    frm_about.Label_Ausgabe.Text = "USB Lizenzmodul wird gesucht ..."
                End If
                Application.DoEvents()
            End If


            device = 0
            ' Probes device indices 0 to 9; device keeps the last index whose hardware serial
            ' equals the expected one, and stays 0 if none matches. Each probe handle is closed
            ' again.
            For Erkanntesdevice = 0 To 9
                Dim SuchHandle As Integer

                DongleFehlernummer = lc.LC_open(960901444, Erkanntesdevice, SuchHandle)

                If DongleFehlernummer = 0 Then
                    Dim info2 As New lc.LC_hardware_info
                    DongleFehlernummer = lc.LC_get_hardware_info(SuchHandle, info2)

                    If Programmseriennummer.DongleSeriennummer = CInt(System.Text.Encoding.Default.GetString(info2.serialNumber)) Then
                        device = Erkanntesdevice
                        DongleFehlernummer = lc.LC_close(SuchHandle)
                    Else
                        DongleFehlernummer = lc.LC_close(SuchHandle)
                    End If
                End If

            Next
            ' The chosen device is reopened to get the handle used for everything below.
            DongleFehlernummer = lc.LC_open(960901444, device, handle)

            If DongleFehlernummer = 0 Then GoTo Programmfortfuehren
            ' Outside startup there is no retry: a failed open ends the loop and the method
            ' returns True.
            If dumper = False Then Exit Do
            If frm_about.Visible Then
                frm_about.ProgressBar1.Value = 1
                BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 1, "")
                frm_about.Label_Ausgabe.Text = "Suche USB Lizenzmodul ..."
            Else
                frm_DongleAbfrage.Show()
                frm_DongleAbfrage.lbl_ausgabe.Text = "Suche USB Lizenzmodul ..."
            End If
            ' r.Next(3, 8) excludes 8, so the pause argument is 3 to 7.
            Warte(r.Next(3, 8))

            If ersteranlauf Then Exit Do
            ersteranlauf = True

        Loop

        ' Reached only after both attempts failed to open a dongle.
        If dumper Then
            If frm_DongleAbfrage.Visible Then frm_DongleAbfrage.Close()
        End If
        Return True

' Entered only by the GoTo once a handle is open.
Programmfortfuehren:


        If dumper Then
            If frm_about.Visible Then
                frm_about.ProgressBar1.Value = 1
                BODrawProgress(frm_about.Panel_Progressbar, frm_about.ProgressBar1.Value * 10, Color.GreenYellow, Color.YellowGreen, 6, 1, "")
                frm_about.Label_Ausgabe.Text = "Seriennummer auslesen ..."
            Else
                frm_DongleAbfrage.lbl_ausgabe.Text = "Seriennummer auslesen ..."
            End If
            Application.DoEvents()
        End If

        info = New lc.LC_hardware_info()
        ' Reads the hardware serial again on the real handle; loop_mitfehler becomes False only
        ' when it equals the serial's middle section.
        DongleFehlernummer = lc.LC_get_hardware_info(handle, info)
        If DongleFehlernummer = 0 Then
            Programmseriennummer.DongleSeriennummerAusHardware = CInt(System.Text.Encoding.Default.GetString(info.serialNumber))
            If Programmseriennummer.DongleSeriennummer = Programmseriennummer.DongleSeriennummerAusHardware Then
                loop_mitfehler = False              'Seriennummer Dongle war ok - daher keine weitere Abfrage nötig ....
            End If
        Else
            If dumper Then
                If frm_DongleAbfrage.Visible Then frm_DongleAbfrage.Close()

                Return True
            Else
                Return True
            End If
        End If

        ' The bounds are exclusive, so values such as 14000, 20000 or 94999 match no branch; the
        ' duration then keeps its previous value and the label stays as set above.
        If Programmseriennummer.Prefix5Stellig > 14000 And Programmseriennummer.Prefix5Stellig < 20000 Then
            Programmseriennummer.GenerelleLizenzdauerInTagen = 365
            Programmseriennummer.ZusatzinfoUeberLizenz = "TorleVia FlexX PRO 1 Jahr"
        ElseIf Programmseriennummer.Prefix5Stellig > 34000 And Programmseriennummer.Prefix5Stellig < 50000 Then
            Programmseriennummer.GenerelleLizenzdauerInTagen = 1095         '3Jahre
            Programmseriennummer.ZusatzinfoUeberLizenz = "TorleVia FlexX PRO 3 Jahre"
        ElseIf Programmseriennummer.Prefix5Stellig > 54000 And Programmseriennummer.Prefix5Stellig < 90000 Then
            Programmseriennummer.GenerelleLizenzdauerInTagen = 1825         '5Jahre
            Programmseriennummer.ZusatzinfoUeberLizenz = "TorleVia FlexX PRO 5 Jahre"
        ElseIf Programmseriennummer.Prefix5Stellig > 94000 And Programmseriennummer.Prefix5Stellig < 94999 Then
            Programmseriennummer.GenerelleLizenzdauerInTagen = 36500
            Programmseriennummer.ZusatzinfoUeberLizenz = "TorleVia FlexX PRO Unlimited"
        ElseIf Programmseriennummer.Prefix5Stellig > 95000 And Programmseriennummer.Prefix5Stellig < 99999 Then 'Afterlife ... dh. Prefix >95000
            Programmseriennummer.GenerelleLizenzdauerInTagen = 36500
            Programmseriennummer.ZusatzinfoUeberLizenz = "TorleVia FlexX PRO Backoffice / Afterlife"
            Afterlife = True
        ElseIf Programmseriennummer.Prefix5Stellig = 11111 Then 'Demolizenz fuer Interessenten ...
            Programmseriennummer.GenerelleLizenzdauerInTagen = 0
            Programmseriennummer.ZusatzinfoUeberLizenz = "Demoversion"
        End If

        ' The password check gates both reading and writing of the stored activation date below.
        Dim varpasswd As String = "DONGLE_PASSWORD"
        DongleFehlernummer = lc.LC_passwd(handle, 1, varpasswd)
        If DongleFehlernummer = 0 Then

            ' Dates are handled only when the hardware serial matched.
            If loop_mitfehler = False Then
                Dim ReadDate As String = LeseDatenVonDongle(handle)
                ' The stored text is a six-character marker followed by the activation date;
                ' exactly ten characters after it are parsed with CDate, so the short date written
                ' must fit that width in the current culture.
                If Left(ReadDate, 6) = "#FlexX" Then
                    Programmseriennummer.Erstaktivierung = CDate(Mid(ReadDate, 7, 10))
                    Programmseriennummer.AnzahlBenutzterTage = CInt(DateDiff(DateInterval.Day, Programmseriennummer.Erstaktivierung, Now(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                    Programmseriennummer.AnzahlVerbleibenderTage = Programmseriennummer.GenerelleLizenzdauerInTagen - Programmseriennummer.AnzahlBenutzterTage
                    ' Example: a 365-day license used for 380 days gives -15 and still passes;
                    ' after 400 days it gives -35 and the result becomes True.
                    If Programmseriennummer.AnzahlVerbleibenderTage < -30 Then          'Ist die Lizenz weniger als 30 Tage abgelaufen darf sich das Programm starten!!!
                        loop_mitfehler = True
                    End If
                    ' And binds tighter than Or, so JetztVerlaengern alone opens the dialog;
                    ' otherwise the days must be negative, the serials equal and none of the three
                    ' main forms visible.
                    If Programmseriennummer.AnzahlVerbleibenderTage < 0 And Programmseriennummer.DongleSeriennummerAusHardware = Programmseriennummer.DongleSeriennummer And frm_hauptform.Visible = False And frm_HandelHauptschirm.Visible = False And frm_PDAUeberwachung.Visible = False Or JetztVerlaengern Then

                        frm_LizenzverlaengerungOnline.lbl_version.Text = My.Settings.ProduktVersion
                        frm_LizenzverlaengerungOnline.lbl_seriennummer.Text = Programmseriennummer.Seriennummer
                        frm_LizenzverlaengerungOnline.ShowDialog()

                        If OnlineVerlaengert Then
                            ' Extension is done by moving the stored first-activation date forward
                            ' by 365 days per year bought, which raises the remaining days by the
                            ' same amount on the next start.
                            Dim ErstaktivierungDateVonJetzt = Programmseriennummer.Erstaktivierung.AddDays(OnlineVerlaengertWievielJahre * 365)
                            SchreibeDatenAufDongle("#FlexX" & ErstaktivierungDateVonJetzt.ToShortDateString, handle)
                            ErrorLog("Lizenz wurde um " & OnlineVerlaengertWievielJahre.ToString & " Jahre verlängert.", False)
                            If OnlineVerlaengertWievielJahre > 1 Then
                                MessageboxSelf("Die Lizenz wurde online um " & OnlineVerlaengertWievielJahre.ToString & " Jahre verlängert. Bitte starten Sie TorleVia FlexX PRO neu um die Änderungen anzuwenden!", "Lizenz wurde erneuert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                MessageboxSelf("Die Lizenz wurde online um 1 Jahr ab " & Programmseriennummer.Erstaktivierung.AddDays(365).ToShortDateString & " verlängert! Bitte starten Sie TorleVia FlexX PRO neu um die Änderungen anzuwenden!", "Lizenz wurde erneuert", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                            ErrorLog("Lizenz online um " & OnlineVerlaengertWievielJahre.ToString & " Jahre verlängert", False)

                            ' Restart launches a new instance and End stops this one, so the
                            ' handle is not closed on this path.
                            Application.Restart()
                            End

                        End If

                    End If

                Else
                    ' With no marker found, including when the read returned "ERROR", today's date
                    ' is written as the first activation.
                    SchreibeDatenAufDongle("#FlexX" & Now.ToShortDateString, handle)
                End If
            End If
        Else
            MsgBox("Dongle Userpasswort inkorrekt! ERROR CODE : " & Str(DongleFehlernummer))
            ' A wrong password makes the result True.
            loop_mitfehler = True
        End If

        ' Closed on every path that reaches here, including the password failure.
        DongleFehlernummer = lc.LC_close(handle)

        If dumper Then
            If frm_DongleAbfrage.Visible Then frm_DongleAbfrage.Close()
        End If
        ' Reset so a forced extension applies to a single check only.
        JetztVerlaengern = False
        ' True unless the serials matched, the password was accepted and the license is at most 30
        ' days expired.
        Return loop_mitfehler
    End Function
    ''' <summary>
    ''' The 512-byte buffer is replaced by the converted string; passing its first element ByRef
    ''' hands the library the start of that array.
    ''' </summary>
    Public Sub SchreibeDatenAufDongle(Daten As String, Handle As Integer)
        Dim errorTemp As Integer
        Dim readback(0 To 511) As Byte
        readback = TextStringToByteArray(Daten)

        errorTemp = lc.LC_write(Handle, 0, readback(0))
        If errorTemp <> 0 Then
            MsgBox("USB Lizenzmodul konnte nicht beschrieben werden! ERROR CODE : " & Str(errorTemp))
        End If
    End Sub
    ''' <summary>
    ''' Callers get the literal "ERROR" on failure, which PruefeDongle treats like a dongle with no
    ''' stored date.
    ''' </summary>
    Public Function LeseDatenVonDongle(Handle As Integer) As String
        Dim errorTemp As Integer
        Dim readback(0 To 511) As Byte
        errorTemp = lc.LC_read(Handle, 0, readback(0))
        If errorTemp = 0 Then
            LeseDatenVonDongle = ByteArrayToTextString(readback)
        Else
            MsgBox("Vom USB Lizenzmodul konnte nicht gelesen werden! ERROR CODE : " & Str(errorTemp))
            LeseDatenVonDongle = "ERROR"
        End If

    End Function
    Public Sub TischplanSpeichern()
        ' FileMode.Create overwrites any existing plan file for the current touch layout.
        Dim objFileStream As New FileStream(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TischplanMain.bfpdat", FileMode.Create, FileAccess.Write)
        Call Serialize(objFileStream, Tischplan)
        objFileStream.Dispose()
    End Sub
    Public Sub TischplanLaden()

        ' Defaults are only placed in memory here; nothing is written until TischplanSpeichern
        ' runs.
        If Not System.IO.File.Exists(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TischplanMain.bfpdat") Then          'Wenn DATEN plan  nichtvorhanden dann neu anlegen
            Tischplan(1).Beschriftung = "Restaurant"
            Tischplan(2).Beschriftung = "Cafe"
            Tischplan(3).Beschriftung = "Bar"
            Tischplan(4).Beschriftung = "Lobby"
            Tischplan(5).Beschriftung = "Stammgast"

            Tischplan(1).buttonColor = Color.Beige
            Tischplan(2).buttonColor = Color.Beige
            Tischplan(3).buttonColor = Color.Beige
            Tischplan(4).buttonColor = Color.Beige
            Tischplan(5).buttonColor = Color.Beige
            Exit Sub
        End If



        Dim objFileStream As New FileStream(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TischplanMain.bfpdat", FileMode.Open, FileAccess.Read)
        ' The loaded array replaces the whole plan, so its length is whatever was saved.
        Tischplan = Deserialize(Of TischplanStructure())(objFileStream)
        objFileStream.Dispose()

    End Sub
    Public Sub LadeTouchscreenEbenen()
        ' Indices 0 to 201; a loaded file replaces this array with its own length.
        ReDim Touchebenen(201)    '200 Ebenen ... 180 mit Tasten ... 20 Opionsnebenen

        If Not System.IO.File.Exists(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbenenMain.bfpdat") Then          'Wenn DATEN plan  nichtvorhanden dann neu anlegen
            ErstelleDemoTouchEbenen()

            ' The new default layers are saved before the layer-28 function table is written back.
            SpeichereTouchscreenEbenen()
            SchreibeFunktionenAufEbene28()      'Schreibt wieder die ursrüngliche Zusatztabelle der Ebenen

        Else

            'OEffnet Ebenen
            Dim objFileStream As New FileStream(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbenenMain.bfpdat", FileMode.Open, FileAccess.Read)
            Touchebenen = Deserialize(Of TouchEbenenStruct())(objFileStream)

            objFileStream.Dispose()

        End If
    End Sub
    Public Sub LadeTouchscreenTasten(ebene As Integer)

        ' Clearing first means a missing file builds demo buttons on an empty array instead of on
        ' the previous layer's buttons.
        ReDim Touchtasten(MaxTastenProEbene + 1)
        If Not System.IO.File.Exists(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbene" & ebene & ".bfpdat") Then          'Wenn DATEN plan  nichtvorhanden dann neu anlegen
            ErstelleDemoTouchTasten(ebene)
        Else
            'OEffnet Ebenen
            Dim objFileStream As New FileStream(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbene" & ebene & ".bfpdat", FileMode.Open, FileAccess.Read)
            ' The loaded array replaces the cleared one, so its length comes from the file.
            Touchtasten = Deserialize(Of TouchtastenStruct())(objFileStream)

            objFileStream.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Writes the current Touchtasten, so the buttons of the given layer must be loaded into it
    ''' first.
    ''' </summary>
    Public Sub SpeichereTouchscreenTasten(Ebene As Integer) 'Speichert Tasten einer bestimmten Ebene

        Dim objFileStream As New FileStream(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbene" & Ebene & ".bfpdat", FileMode.Create, FileAccess.Write)
        Call Serialize(objFileStream, Touchtasten)
        objFileStream.Dispose()
    End Sub

    ''' <summary>
    ''' FileMode.Create overwrites the layer list file of the current touch layout.
    ''' </summary>
    Public Sub SpeichereTouchscreenEbenen()


        Dim objFileStream As New FileStream(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbenenMain.bfpdat", FileMode.Create, FileAccess.Write)
        Call Serialize(objFileStream, Touchebenen)
        objFileStream.Dispose()
    End Sub

End Module
