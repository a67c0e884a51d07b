Option Compare Text

Imports System
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Text
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' Monitor form for the mobile-device link. Timer1 polls TCPEmpfangsString,
''' TCPEmpfangsStringAuswerten decodes each message into fields, dispatches on the command and
''' leaves one reply in TCPSendeString. Most replies start with "#OK" or "#ERROR=", carry
''' "|KEY=value" sections and end with "|#". Under Option Compare Text, the =, &lt;&gt; and Select
''' Case string tests in this class ignore case. String.Contains and IndexOf still match case
''' exactly.
''' </summary>
Public Class frm_PDAUeberwachung

    Public Declare Function GetDesktopWindow Lib "user32" () As IntPtr

    Public Declare Function GetClassName Lib "user32.dll" Alias "GetClassNameA" (hwnd As IntPtr, ByVal lpClassName As String, nMaxCount As Integer) As Integer

    Public Declare Auto Function GetWindowText Lib "user32.dll" (hwnd As IntPtr, ByVal lpString As String, cch As Integer) As Integer

    ''' <summary>
    ''' EnumWindows calls the callback once per top-level window. It stops early as soon as the
    ''' callback returns False.
    ''' </summary>
    Public Declare Function EnumWindows Lib "user32.dll" (lpEnumFunc As Win32Callback, lParam As IntPtr) As IntPtr

    Public Declare Function IsWindowVisible Lib "user32.dll" (hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' Signature EnumWindows expects for its callback. enumWindowsProc matches it so it can be
    ''' passed with AddressOf.
    ''' </summary>
    Public Delegate Function Win32Callback(hwnd As IntPtr, lParam As IntPtr) As Boolean

    Private Declare Auto Function PostMessage Lib "user32" (hwnd As Integer,
                                   message As UInteger,
                                   wParam As Integer,
                                   lParam As Integer) As Boolean

    ''' <summary>
    ''' Times how long one device message takes to process. It is started, stopped and reset inside
    ''' TCPEmpfangsStringAuswerten, so it never accumulates across messages.
    ''' </summary>
    Dim stpw As New Stopwatch
    ''' <summary>
    ''' Counts Timer1 ticks between toggles of the send/receive picture.
    ''' </summary>
    Dim BlinkTimer As Integer
    Dim Looptimer As Long
    Dim IstInSync As Boolean
    ''' <summary>
    ''' Set by enumWindowsProc when another visible window already carries this instance's title.
    ''' Load checks it right after EnumWindows and abandons start-up.
    ''' </summary>
    Dim IstDoppelstart As Boolean

    ''' <summary>
    ''' The window title includes the configured TCP port. Instances listening on different ports
    ''' therefore get different titles and are not treated as duplicate starts.
    ''' </summary>
    Dim WindowsTitelBezeichnung As String = "TorleVia FlexX PRO Sync für Mobile Geräte (Port " & My.Settings.TCPPort.ToString & ")"

    ''' <summary>
    ''' Called once per top-level window. Only a visible window whose title equals
    ''' WindowsTitelBezeichnung triggers the duplicate-start handling. Titles containing "Default"
    ''' or "MSCTFIME UI" are skipped first. Those Contains checks match case exactly, while the
    ''' final = comparison ignores case under Option Compare Text.
    ''' </summary>
    Function enumWindowsProc(ByVal hWnd As IntPtr, ByVal lpParam As IntPtr) As Boolean
        Dim RetString As String = Space(255)
        Dim RetString2 As String = Space(255)
        Dim strlen As Integer
        ' GetWindowText writes into the pre-sized 255-space buffer and returns the number of
        ' characters copied. The Substring then cuts the padding off, so an untitled window yields
        ' an empty string.
        strlen = GetWindowText(hWnd, RetString, 255)
        RetString = RetString.Substring(0, strlen)
        If IsWindowVisible(hWnd) Then
            If RetString.Length > 0 Then
                If Not RetString.Contains("Default") Then
                    If Not RetString.Contains("MSCTFIME UI") Then
                        ' This form's own title is only set after EnumWindows returns. So during
                        ' start-up the match can only come from another running instance.
                        If RetString = WindowsTitelBezeichnung Then
                            MessageboxSelf("Eine Instanz von " & WindowsTitelBezeichnung & " läuft bereits!", "Doppelstart nicht erlaubt.", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            IstDoppelstart = True
                            ' Returning False stops the enumeration after the first duplicate.
                            ' Closing the form here only marks it; Load still has to exit via the
                            ' IstDoppelstart check.
                            Me.Close()
                            Return False
                        End If
                    End If
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Main polling loop on the UI thread. Incoming text arrives in TCPEmpfangsString, is
    ''' evaluated, then cleared. Error text in TCPFehlerString is logged, then cleared.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' The timer is disabled for the whole tick. The DoEvents call and the possibly long
        ' message evaluation therefore cannot start a second overlapping tick.
        Timer1.Enabled = False

        BlinkTimer += 1

        ' BlinkTimer reaches 6 before the test passes, so the picture toggles every sixth tick and
        ' the counter restarts at 0.
        If BlinkTimer > 5 Then

            PictureBox_SendenEmpfangen.Visible = Not PictureBox_SendenEmpfangen.Visible

            ' Pumps pending window messages so the toggled picture is painted before a possibly
            ' long evaluation below.
            Application.DoEvents()

            BlinkTimer = 0

        End If

        ' The label shows the count before this tick's message is added, so it lags one message
        ' behind.
        Label_ComCount.Text = EmpfangeneDatensaetze.ToString

        ' The received-message counter is wrapped back to 0 once it passes this limit. The label
        ' therefore never shows a larger value.
        If EmpfangeneDatensaetze > 4194304 Then
            EmpfangeneDatensaetze = 0
        End If


        ' At most one received string is handled per tick. Clearing it only after evaluation keeps
        ' a half-processed message from being overwritten by this code.
        If TCPEmpfangsString <> "" Then

            TCPEmpfangsStringAuswerten(TCPEmpfangsString)

            TCPEmpfangsString = ""

            EmpfangeneDatensaetze += 1

        End If

        ' Transport errors are written to the error log from this thread rather than where they
        ' occur.
        If TCPFehlerString <> "" Then

            ErrorLog(TCPFehlerString, False)

            TCPFehlerString = ""

        End If

        ' Re-enables polling only after the message and any error text have been handled.
        Timer1.Enabled = True

    End Sub



    ''' <summary>
    ''' Stops the TCP thread started in Load once the form is gone, so no listener outlives the
    ''' monitor window.
    ''' </summary>
    Private Sub frm_PDAUeberwachung_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        StoppTCPThread()

    End Sub

    ''' <summary>
    ''' Only applies when the user closes the window. Other processes whose main window title
    ''' contains the shared title prefix but differ from this instance's own title trigger a single
    ''' reminder. The loop stops after the first such process.
    ''' </summary>
    Private Sub frm_PDAUeberwachung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub

        Dim RunningProcesses() As Process
        RunningProcesses = Process.GetProcesses

        For Each Process As Process In RunningProcesses

            If Process.MainWindowTitle.Contains("TorleVia FlexX PRO TCP") And Process.MainWindowTitle <> WindowsTitelBezeichnung Then
                MessageboxSelf("Bitte schließen Sie auch alle anderen PDA-Sync Instanzen!", "Es laufen weitere Instanzen von PDA-Sync", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

        Next


    End Sub

    Private Sub frm_PDAUeberwachung_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked

        ' Cancelling the event keeps Windows Forms from switching to its help-pointer mode. The
        ' form's own help is shown instead, looked up by the form name.
        e.Cancel = True

        ZeigeHilfe(Me.Name)

        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Start-up order matters. The licence and data-path checks come first, then the
    ''' duplicate-instance scan, and only then the title, layout, firewall label, TCP thread and
    ''' polling timer. A duplicate start exits before StartTCPThread, so it never opens a second
    ''' listener.
    ''' </summary>
    Private Sub frm_PDAUeberwachung_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim TRUECONST As Boolean = True

        ' With this licence the process ends immediately through End, before any TCP listener
        ' exists.
        If Afterlife Then
            MessageboxSelf("Mit einer Backoffice / Afterlife Lizenz ist kein PDA-Sync möglich!", "Backoffice Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        ' In VB "\\" is two literal backslashes, so this matches a data folder given as a UNC
        ' network path. The warning is shown only while PDASyncNetzwerkwarnung is False, but the
        ' log entry is written every time.
        If InStr(FlexX_Datenverzeichnis, "\\") Then

            If My.Settings.PDASyncNetzwerkwarnung = False Then MessageboxSelf("PDA-Sync muss auf dem Rechner laufen wo die lokale Datenbank liegt. Andernfalls kann die Performance und Datensicherheit nicht gewährleistet werden.", "Start auf diesem Rechner nicht empfohlen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ErrorLog("PDA-Sync greift auf Netzwerkpfad zu " & FlexX_Datenverzeichnis, False)

        End If

        My.Settings.Save()

        ' Scans all top-level windows for another instance with the same title. The callback sets
        ' IstDoppelstart and closes this form when it finds one.
        EnumWindows(AddressOf enumWindowsProc, 0)

        If IstDoppelstart Then Exit Sub

        ' The title is set only after the scan, so the scan never finds this window itself.
        Me.Text = WindowsTitelBezeichnung

        If DemoModus Then
            lbl_Verbindungsdaten.Text = "Server IP: DEMO " & Serveradresse & " | Port:" & ServerPort
        Else
            lbl_Verbindungsdaten.Text = "Server IP: " & Serveradresse & " | Port:" & ServerPort
        End If

        ' Places the window in the bottom-right corner of the primary screen's working area.
        Me.Left = Screen.PrimaryScreen.WorkingArea.Right - Me.Width
        Me.Top = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height

        ' Instances on ports 5556 and 5557 are moved up by one and two window heights. Up to three
        ' instances can then sit stacked without overlapping.
        If My.Settings.TCPPort = 5556 Then Me.Top = Me.Top - Me.Height
        If My.Settings.TCPPort = 5557 Then Me.Top = Me.Top - Me.Height * 2

        Dim fwstate As Boolean = FireWallIsEnabled()

        ' TRUECONST holds True, so the second case is simply the True branch of the firewall
        ' state.
        Select Case fwstate
            Case False
                lbl_firewall.Text = "Firewall deaktiviert"
            Case TRUECONST
                lbl_firewall.Text = "Firewall aktiviert"
        End Select

        ' The TCP thread starts before the timer, so Timer1 never polls before the listener
        ' exists.
        StartTCPThread()

        Timer1.Start()


    End Sub

    ''' <summary>
    ''' Shows the last command, its local time and the device number, formatted with two digits, for
    ''' example DEVICE03. The InterneIDString argument is accepted but not displayed.
    ''' </summary>
    Public Sub ZeigeKommando(DeviceID As Integer, KommandoString As String, InterneIDString As String)

        Label_Device.BackColor = Color.LightGray

        Label_Kommando.Text = KommandoString

        Label_Zeit.Text = Now.ToLongTimeString

        Label_Device.BackColor = Color.GreenYellow

        Label_Device.Text = "DEVICE" & DeviceID.ToString("00")

    End Sub


    'PDA Zone

    Public Sub TCPEmpfangsStringAuswerten(TCPStrg As String)

        ' Evaluates one device message such as "#DEVICE03|CMD_OPENTABLE|TABLE=12|...|#". Every
        ' field is extracted up front, whether the command needs it or not. One branch per command
        ' then stores the reply in TCPSendeString. IstInPDAVerarbeitung stays True for the whole
        ' run. Apart from the early exit in OPENTABLE, all paths end at the shared cleanup at the
        ' bottom, which logs slow messages, restores the idle picture and clears the flag.
        IstInPDAVerarbeitung = True

        ' The current image is disposed before it is replaced so repeated messages do not pile up
        ' undisposed bitmaps. The same swap back to the idle image happens at the end.
        PictureBox_PDA.Image.Dispose()
        PictureBox_PDA.Image = My.Resources.PDAAktiv

        PictureBox_PDA.Refresh()

        stpw.Start()

        Dim x

        Dim SendeStringTCP As String = ""

        Dim PDACommand As String = ""

        Dim PDAInterneID As String = ""

        Dim PDABNummer As Integer = 0

        Dim PDATischnummer As Integer = 0

        Dim PDADestTischnummer As Integer = 0

        Dim PDAUntertish As Integer = 0

        Dim PDADatenstring As String = ""

        Dim PDAValue As String = ""

        Dim PDAValue2 As String = ""

        Dim PDAValue3 As String = ""

        Dim PDAValue4 As String = ""

        Dim PDAZahlweise As String = ""

        Dim PDAAbruf As Integer = 0

        Dim PDASchreibString As String = ""

        Dim PDAKnrString As String = ""

        ' Each extractor searches the whole message for its own key. A missing key gives 0 or an
        ' empty string, while a key without a following "|" throws.
        PDATischnummer = ErmittlePDATable(TCPStrg)

        ' The table number and operator are also written to the global Tischnummer and
        ' BedienerIndex. Other routines called below can therefore read the device's context from
        ' them.
        Tischnummer = PDATischnummer

        PDADestTischnummer = ErmittlePDADestinationTable(TCPStrg)

        PDAUntertish = ErmittlePDASUBTable(TCPStrg)

        PDABNummer = ErmittlePDAUser(TCPStrg)

        BedienerIndex = PDABNummer

        PDACommand = ErmittlePDACommand(TCPStrg)

        PDAInterneID = ErmittlePDAID(TCPStrg)

        PDAValue = CStr(ErmittlePDAPrinter(TCPStrg))

        PDAValue2 = ErmittlePDAValue(TCPStrg)

        ' A VALUE of "SPLITT" marks a split booking. It is then turned into "0" so the numeric
        ' conversions in BILLING still succeed.
        Dim PDASplittbuchung As Boolean

        If PDAValue2 = "SPLITT" Then
            PDASplittbuchung = True
            PDAValue2 = "0"
        Else
            PDASplittbuchung = False
        End If

        PDAZahlweise = ErmittlePDAPaymentMehtode(TCPStrg).ToString

        PDADatenstring = ErmittlePDAData(TCPStrg)

        PDAKnrString = ErmittlePDAKunde(TCPStrg)

        PDAValue4 = ErmittlePDAZimmer(TCPStrg)

        ' Takes the two characters after the first seven. For "#DEVICE03|..." that gives "03" and
        ' device 3, so the message must start in exactly this shape or CInt throws.
        MobileGeraetID = CInt(TCPStrg.Substring(7, 2))

        ZeigeKommando(MobileGeraetID, PDACommand, PDAInterneID)

        ' Command names are compared without regard to case because of Option Compare Text.
        ' Unknown commands fall through to Case Else and get a plain "#OK" plus time.
        Select Case PDACommand
            Case "USERLOGIN"


                Dim Bedienernummer As Integer = 0

                ' Searches operator slots 1 to MaxBedienerAnzahlEver - 1 for the code sent in
                ' VALUE. The first slot with a matching code ends the search even if it is
                ' blocked. In that case Bedienernummer stays 0 and the device gets the empty
                ' "#USER=0" reply.
                For PositionString = 1 To MaxBedienerAnzahlEver - 1
                    If PDAValue2 = Bediener(PositionString).AnmeldeCode1 Or PDAValue2 = Bediener(PositionString).AnmeldeCode2 Or PDAValue2 = Bediener(PositionString).AnmeldeCode3 Then
                        If Bediener(PositionString).gesperrt = False Then Bedienernummer = PositionString
                        Exit For
                    End If
                Next

                If Bedienernummer <> 0 Then

                    ' The operator database is reloaded before the matched operator is read, so
                    ' the reply reflects the stored record rather than the in-memory state.
                    LadeBedienerDatenbank(DatenbankPasswort)

                    Dim TextTransfer As String = ""

                    PDABediener = Bediener(Bedienernummer)

                    ' The picture and fingerprint memo fields are blanked before serialization, so
                    ' they are not part of the XML sent to the device.
                    PDABediener.BenutzerBild_memo = ""
                    PDABediener.Finger1_memo = ""
                    PDABediener.Finger2_memo = ""
                    PDABediener.Finger3_memo = ""

                    Dim stream As New System.IO.MemoryStream

                    SerializeXml(stream, PDABediener)

                    ' The serialized XML bytes are turned into text with code page 1252 before
                    ' being embedded in the reply.
                    TextTransfer = System.Text.Encoding.GetEncoding(1252).GetString(stream.ToArray)

                    SendeStringTCP = "#USER=" & Bedienernummer & "|USERNAME=" & Bediener(Bedienernummer).Name & "|DATA=" & TextTransfer & "|#"

                    TCPSendeString = SendeStringTCP


                Else

                    ' An empty user number, name and data tell the device the login was refused.
                    SendeStringTCP = "#USER=0|USERNAME=|DATA=|#"

                    TCPSendeString = SendeStringTCP

                End If

            ' Builds a flat list of name/value pairs, each name and value followed by a tab. The
            ' device reads it in pairs.
            Case "LOADSETTINGS"

                LadeMobileLizenzen()

                Dim DatenString As String = ""

                DatenString &= "KasseRevisionsnummer" & vbTab & PDA_Revisionsnummer & vbTab

                Dim KasseIstVollversion As String = False.ToString

                ' The device ID text must be exactly DEVICE01 to DEVICE50. DEVICE07 maps to
                ' licence slot 6. For any other ID the full-version flag stays "False".
                For PositionVar = 1 To 50

                    If PDAInterneID = "DEVICE" & PositionVar.ToString("00") Then
                        If MobileDeviceLizenzen(PositionVar - 1).IstEinTablet = True Then
                            KasseIstVollversion = True.ToString
                        Else
                            KasseIstVollversion = False.ToString

                        End If
                        Exit For
                    End If

                Next PositionVar

                DatenString &= "KasseVollversion" & vbTab & KasseIstVollversion & vbTab

                ' DATA carries the device's hardware ID here. It is checked against the licence
                ' slot of the sending device.
                Dim MobileHardwareIDIstGueltig As Boolean = UeberPruefeGeraeteHardwareID(PDADatenstring, PDAInterneID)

                DatenString &= "MobileDeviceLizensiert" & vbTab & MobileHardwareIDIstGueltig.ToString & vbTab

                DatenString &= "TischplanName1" & vbTab & My.Settings.PDAPlan1 & vbTab

                DatenString &= "TischplanName2" & vbTab & My.Settings.PDAPlan2 & vbTab

                DatenString &= "TischplanName3" & vbTab & My.Settings.PDAPlan3 & vbTab

                DatenString &= "TischplanName4" & vbTab & My.Settings.PDAPlan4 & vbTab

                DatenString &= "SplittTouchEbene" & vbTab & My.Settings.PDASplittEbene.ToString & vbTab

                DatenString &= "ZeigeFertig" & vbTab & My.Settings.ZeigePDAFertig.ToString & vbTab

                DatenString &= "ArtikelKumuliertSenden" & vbTab & My.Settings.ArtikelKumuliertSenden.ToString & vbTab

                DatenString &= "PDATastenOpfern" & vbTab & My.Settings.PDATastenOpfern.ToString & vbTab

                DatenString &= "PDAMehrTastenOpfern" & vbTab & My.Settings.PDAMehrTastenOpfern.ToString & vbTab

                SendeStringTCP = "#OK|DATA=" & DatenString & "|#"

                TCPSendeString = SendeStringTCP

            ' Pays a table from the device. Infoprint payment types only print the informational
            ' receipt and unlock the table. Real payments go through frm_buchen.AbrechnungPDA. The
            ' device waits for that result only when the booking can fail in ways it must hear
            ' about.
            Case "BILLING"

                LadeTischDatenbank(0)

                ' Only occupied tables can be billed. Otherwise the device gets an error and the
                ' table lock is released.
                If Tischliste(PDATischnummer).belegt Then

                    LadeZahlungsarten()

                    DruckDaten.Bedienername = Bediener(PDABNummer).Name
                    DruckDaten.Bedienernummer = PDABNummer

                    Tischliste(PDATischnummer).BedienerIndex = PDABNummer
                    Tischliste(PDATischnummer).BedienerName = Bediener(PDABNummer).Name

                    ' AbrechnungPDA receives VALUE as a Double, so non-numeric text, including the
                    ' "0" left by a split booking, is reduced to "0" first.
                    If Not IsNumeric(PDAValue2) Then PDAValue2 = "0"

                    ' PAYMENT_METHODE indexes Zahlungsarten directly. A missing key yields 0, so
                    ' slot 0 would be used.
                    If Zahlungsarten(CInt(PDAZahlweise)).Infoprint Then

                        SendeStringTCP = "#OK" & Now.ToLongTimeString & "|#"

                        TCPSendeString = SendeStringTCP

                        frm_buchen.Infodruck(CInt(PDAZahlweise), PDATischnummer, PDAUntertish)

                        SperreTischNummer(PDATischnummer, False, "")

                    Else

                        Dim ArtikelOderKummuliert As Boolean = False

                        ' Looks through table positions 1 to 100 for a non-zero quantity of the
                        ' KKSUM or KKPUNKT items. Finding either means the reply must wait for the
                        ' billing result.
                        For B = 1 To 100

                            If TischArtikelListe(B).Menge <> 0 And TischArtikelListe(B).Artikelnummer = "KKSUM" Then
                                ArtikelOderKummuliert = True
                                Exit For
                            End If

                            If TischArtikelListe(B).Menge <> 0 And TischArtikelListe(B).Artikelnummer = "KKPUNKT" Then
                                ArtikelOderKummuliert = True
                                Exit For
                            End If

                        Next

                        ' Split bookings, payment types bound to a terminal, and bills with a
                        ' customer number also need the real billing result. For example, a
                        ' terminal payment whose Zahlungsterminal is set and not "keine Anbindung"
                        ' waits for AbrechnungPDA before replying.
                        If PDASplittbuchung = True Then ArtikelOderKummuliert = True

                        If Zahlungsarten(CInt(PDAZahlweise)).Zahlungsterminal <> "" And Zahlungsarten(CInt(PDAZahlweise)).Zahlungsterminal <> "keine Anbindung" Then ArtikelOderKummuliert = True

                        If PDAKnrString <> "" Then ArtikelOderKummuliert = True

                        ' In the simple case the OK is stored before billing runs, so the device's
                        ' answer does not depend on how AbrechnungPDA returns.
                        If ArtikelOderKummuliert = False Then

                            SendeStringTCP = "#OK" & Now.ToLongTimeString & "|#"

                            TCPSendeString = SendeStringTCP

                            Dim PDARueckmeldung As String = frm_buchen.AbrechnungPDA(CInt(PDAZahlweise), PDATischnummer, PDAUntertish, CDbl(PDAValue2), PDAValue4, PDAKnrString, DruckDaten.Bedienernummer)

                        Else

                            Dim PDARueckmeldung As String = frm_buchen.AbrechnungPDA(CInt(PDAZahlweise), PDATischnummer, PDAUntertish, CDbl(PDAValue2), PDAValue4, PDAKnrString, DruckDaten.Bedienernummer)

                            ' An empty return text means success. Any other text is passed to the
                            ' device as the error and the table lock is released.
                            If PDARueckmeldung = "" Then
                                SendeStringTCP = "#OK" & Now.ToLongTimeString & "|#"
                            Else
                                SendeStringTCP = "#ERROR=" & PDARueckmeldung & "|" & Now.ToLongTimeString & "|#"
                                SperreTischNummer(PDATischnummer, False, "")
                            End If

                            TCPSendeString = SendeStringTCP

                        End If

                    End If

                Else

                    SendeStringTCP = "#ERROR=Tisch ist nicht belegt|" & Now.ToLongTimeString & "|#"

                    TCPSendeString = SendeStringTCP

                    SperreTischNummer(PDATischnummer, False, "")

                End If

            ' Prints the informational receipt for one table. A locked table is refused unless
            ' VALUE is non-empty, which lets the lock be bypassed.
            Case "INFOPRINT"

                LadeTischDatenbank(0)

                If Tischliste(PDATischnummer).Gesperrt = True And PDAValue2 = "" Then

                    SendeStringTCP = "#ERROR=Tisch ist gesperrt|" & Now.ToLongTimeString & "|#"

                    TCPSendeString = SendeStringTCP

                Else

                    ' The OK is stored before printing. Infodruck is called with payment type 1
                    ' and the requested sub-table, after which the table is unlocked.
                    If Tischliste(PDATischnummer).belegt Then

                        DruckDaten.Bedienername = Bediener(PDABNummer).Name
                        DruckDaten.Bedienernummer = PDABNummer

                        SendeStringTCP = "#OK" & Now.ToLongTimeString & "|#"

                        TCPSendeString = SendeStringTCP

                        frm_buchen.Infodruck(1, PDATischnummer, PDAUntertish)

                        SperreTischNummer(PDATischnummer, False, "")

                    Else

                        SendeStringTCP = "#ERROR=Tisch ist nicht belegt|" & Now.ToLongTimeString & "|#"

                        TCPSendeString = SendeStringTCP

                    End If

                End If

                ' This block runs after the lock and occupancy checks whatever their result, and
                ' sends one info-receipt record with a new transaction ID and the table total.
                ' Problems reported back are only written to the error log.
                If My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 2 Then

                    Dim InfoPrintTID As String = EFSTAD_GetNewTID()

                    ' The table sum is formatted by ZahlMitPunkt before being placed into the T
                    ' attribute. The transaction ID comes from EFSTAD_GetNewTID.
                    Dim EFStaDESOrderString As String = "<Tra><ESR TL='" & My.Settings.EFSTAD_KassennummerTL & "' TT='" & My.Settings.EFSTAD_KassennummerTT & "' NFS='INFOBELEG' TID='" & InfoPrintTID & "'  DN='Infobeleg Tisch " & PDATischnummer.ToString & "' T='" & ZahlMitPunkt(Tischliste(PDATischnummer).Summe) & "' /></Tra>"


                    SendEFSTA_V2_DE(EFStaDESOrderString)

                    ' A non-empty Warning, UserMessage or ErrorCode in the first response record
                    ' counts as a failure and is logged with all three texts.
                    If EFSTA_D_TRA(1).Warning <> "" Or EFSTA_D_TRA(1).UserMessage <> "" Or EFSTA_D_TRA(1).ErrorCode <> "" Then

                        Dim ErrorZusatztext As String = ""

                        If EFSTA_D_TRA(1).Warning.Contains("#TSE_NF") Or EFSTA_D_TRA(1).Warning.Contains("UNLOADED") Then
                            ErrorZusatztext = "Vermutlicher Fehler: USB TSE ist nicht angesteckt oder wird nicht erkannt. 1. Lösung: USB TSE anstecken und Software nach 1 Minute neu starten. 2. Lösung: Computer neu starten."
                        End If

                        If EFSTA_D_TRA(1).Warning.Contains("OPENING") Or EFSTA_D_TRA(1).Warning.Contains("OFFLINE") Or EFSTA_D_TRA(1).Warning.Contains("CONNREFUSED") Or EFSTA_D_TRA(1).Warning.Contains("#TSE_DN_11") Then
                            ErrorZusatztext = "Vermutlicher Fehler: USB TSE wird gerade initialisiert (nach dem neu Anstecken) oder der PC wurde erst kürzlich hochgefahren. Lösung: Warten Sie 30 Sekunden und starten danach die Software neu."
                        End If
                        ErrorLog("TSE ausgefallen: " & EFSTA_D_TRA(1).Warning & " | " & EFSTA_D_TRA(1).UserMessage & " | " & EFSTA_D_TRA(1).ErrorCode, False)
                    End If

                End If

            ' The OK is stored before the lock changes. "0"/"False" unlock the table and
            ' "1"/"True" lock it with the device ID as owner. Any other VALUE changes nothing but
            ' is still answered with OK.
            Case "LOCKTABLE"

                SendeStringTCP = "#OK" & Now.ToLongTimeString & "|#"

                TCPSendeString = SendeStringTCP

                Select Case PDAValue2

                    Case "0", "False", "false"
                        SperreTischNummer(PDATischnummer, False, "")

                    Case "1", "True", "true"
                        SperreTischNummer(PDATischnummer, True, PDAInterneID)

                End Select

            ' Force-unlocks every table that is currently locked. The reply's VALUE carries how
            ' many were unlocked, and the action is written both to the error log and to the
            ' change protocol.
            Case "UNLOCKALLTABLES"

                LadeTischDatenbank(0)

                Dim AnzahlTischeAufgebrochen As Integer = 0

                For T = 1 To MaxTischAnzahlEver

                    If Tischliste(T).Gesperrt Then

                        SperreTischNummer(T, False, "")

                        AnzahlTischeAufgebrochen += 1

                    End If

                Next T

                SendeStringTCP = "#OK" & Now.ToLongTimeString & "|VALUE=" & AnzahlTischeAufgebrochen.ToString & "|#"

                TCPSendeString = SendeStringTCP

                ErrorLog("Alle Tische entsperrt von XPLORE: " & PDAInterneID, False)

                SchreibeAenderungsProtokollEintrag(0, 0, PDABNummer, 0, "Alle Tische entsperrt von XPLORE: " & PDAInterneID, "", 0)

            ' Opens a table for editing on the device. It checks the operator's permission,
            ' refuses tables locked by someone else, then locks the table for this device and
            ' sends its item list.
            Case "OPENTABLE"

                LadeTischDatenbank(0)

                Dim PDADarfTischNichtLesenReturn As String = DarfTischNichtOeffnenPDA(PDATischnummer, PDABNummer)

                ' A non-empty text from DarfTischNichtOeffnenPDA is the reason for refusal. This
                ' path leaves through Exit Sub, so it repeats the stopwatch, picture and flag
                ' cleanup that normally runs at the end.
                If PDADarfTischNichtLesenReturn <> "" Then

                    SendeStringTCP = "#ERROR=" & PDADarfTischNichtLesenReturn & "|#"

                    stpw.Stop()
                    If stpw.ElapsedMilliseconds > 6000 Then ErrorLog("PDA COMM: " & stpw.ElapsedMilliseconds.ToString.ToString & " ms", False)
                    stpw.Reset()

                    PictureBox_PDA.Image.Dispose()
                    PictureBox_PDA.Image = My.Resources.PDAInAktiv

                    TCPSendeString = SendeStringTCP

                    IstInPDAVerarbeitung = False

                    Exit Sub

                End If

                ' The error names GesperrtDurch, which is the device ID stored when the table was
                ' locked.
                If Tischliste(PDATischnummer).Gesperrt = True Then

                    SendeStringTCP = "#ERROR=Tisch ist durch " & Tischliste(PDATischnummer).GesperrtDurch & " gesperrt|" & Now.ToLongTimeString & "|#"

                    TCPSendeString = SendeStringTCP

                Else

                    ' The lock is taken before the contents are loaded, so two devices opening the
                    ' same table cannot both pass the check above.
                    SperreTischNummer(PDATischnummer, True, PDAInterneID)

                    LadeTischInhalt(PDATischnummer, False)

                    Dim DatenString As String = ""

                    ' Each item with a name and a non-zero quantity becomes 18 tab-terminated
                    ' fields, with its position first. SENDTABLE expects the same order plus a
                    ' 19th field for the handwriting image name.
                    For alleArtikelAufTisch = 1 To MaxArtikelAufTischEver

                        If TischArtikelListe(alleArtikelAufTisch).Bezeichnung <> "" And TischArtikelListe(alleArtikelAufTisch).Menge <> 0 Then
                            DatenString &= alleArtikelAufTisch.ToString & vbTab & TischArtikelListe(alleArtikelAufTisch).Artikelnummer & vbTab & TischArtikelListe(alleArtikelAufTisch).Bezeichnung & vbTab & TischArtikelListe(alleArtikelAufTisch).Zusatztext & vbTab & TischArtikelListe(alleArtikelAufTisch).Preis.ToString & vbTab & TischArtikelListe(alleArtikelAufTisch).Menge.ToString & vbTab & TischArtikelListe(alleArtikelAufTisch).Artikelgruppe & vbTab & TischArtikelListe(alleArtikelAufTisch).InterneID.ToString & vbTab & TischArtikelListe(alleArtikelAufTisch).InterneSubID.ToString & vbTab & TischArtikelListe(alleArtikelAufTisch).Speisenfolge & vbTab & TischArtikelListe(alleArtikelAufTisch).Steuer.ToString & vbTab & TischArtikelListe(alleArtikelAufTisch).Untertisch.ToString & vbTab & TischArtikelListe(alleArtikelAufTisch).MengeSchonGebucht.ToString & vbTab & TischArtikelListe(alleArtikelAufTisch).Drucker1 & vbTab & TischArtikelListe(alleArtikelAufTisch).Drucker2 & vbTab & TischArtikelListe(alleArtikelAufTisch).IstNormalInfoartikel.ToString & vbTab & TischArtikelListe(alleArtikelAufTisch).Modifyer.ToString & vbTab & TischArtikelListe(alleArtikelAufTisch).Normalpreis.ToString & vbTab
                        End If

                    Next

                    ' VALUE carries the result of IstGeradeHappyHour so the device can price new
                    ' items accordingly.
                    Dim HappyHourAktiveingabe As Integer = IstGeradeHappyHour()

                    SendeStringTCP = "#TABLE=" & PDATischnummer.ToString & "|DATA=" & DatenString & "|VALUE=" & HappyHourAktiveingabe.ToString & "|#"
                    TCPSendeString = SendeStringTCP

                End If

            ' Receives the full item list of a table from the device, replaces the table contents
            ' with it, saves them, reports the order to the TSE when enabled, reroutes printers
            ' for the device and finally lets frm_buchen process the new items.
            Case "SENDTABLE"


                ' Normal sends are acknowledged before any processing. Split bookings are
                ' acknowledged only at the very end, after NeueArtikelVerarbeiten has run.
                If PDASplittbuchung = False Then

                    SendeStringTCP = "#OK" & Now.ToLongTimeString & "|#"
                    TCPSendeString = SendeStringTCP

                End If

                LadeTischDatenbank(0)

                ' A fresh list with slots 0 to 1000 is filled from the message. Positions the
                ' device does not send stay empty in the saved table.
                HilfsTischArtikelListe = New TischArtikelStructure(1000) {}

                Dim SubText() As String
                Dim Artikelposition As Integer
                ' DATA holds 19 tab-separated fields per item and ends with a tab. Two items give
                ' 39 parts, so the loop runs for A = 0 and A = 19 and stops before the empty last
                ' part.
                SubText = PDADatenstring.Split(vbTab.ToCharArray)

                x = 0

                For A = 0 To SubText.Length - 18 Step 19

                    ' The first field is the item position and is used directly as the index. A
                    ' value above 1000 throws.
                    Artikelposition = CInt(SubText(A))

                    HilfsTischArtikelListe(Artikelposition).Artikelnummer = SubText(A + 1).Replace(vbTab, "")
                    HilfsTischArtikelListe(Artikelposition).Bezeichnung = SubText(A + 2).Replace(vbTab, "")
                    HilfsTischArtikelListe(Artikelposition).Zusatztext = SubText(A + 3).Replace(vbTab, "")

                    ' Apostrophes are removed from names and extra texts, which keeps them out of
                    ' text built from these values later.
                    HilfsTischArtikelListe(Artikelposition).Bezeichnung = Replace(HilfsTischArtikelListe(Artikelposition).Bezeichnung, "'", "", , , vbTextCompare)
                    HilfsTischArtikelListe(Artikelposition).Zusatztext = Replace(HilfsTischArtikelListe(Artikelposition).Zusatztext, "'", "", , , vbTextCompare)

                    ' Numbers are parsed with the current culture's format. The device must send
                    ' decimals with the separator the PC expects, or Parse throws.
                    HilfsTischArtikelListe(Artikelposition).Preis = Double.Parse(SubText(A + 4).Replace(vbTab, ""))
                    HilfsTischArtikelListe(Artikelposition).Menge = Double.Parse(SubText(A + 5).Replace(vbTab, ""))
                    HilfsTischArtikelListe(Artikelposition).Artikelgruppe = SubText(A + 6).Replace(vbTab, "")
                    HilfsTischArtikelListe(Artikelposition).InterneID = Integer.Parse(SubText(A + 7).Replace(vbTab, ""))
                    HilfsTischArtikelListe(Artikelposition).InterneSubID = Integer.Parse(SubText(A + 8).Replace(vbTab, ""))
                    HilfsTischArtikelListe(Artikelposition).Speisenfolge = SubText(A + 9).Replace(vbTab, "")
                    HilfsTischArtikelListe(Artikelposition).Steuer = Double.Parse(SubText(A + 10).Replace(vbTab, ""))
                    HilfsTischArtikelListe(Artikelposition).Untertisch = Integer.Parse(SubText(A + 11).Replace(vbTab, ""))
                    HilfsTischArtikelListe(Artikelposition).MengeSchonGebucht = Double.Parse(SubText(A + 12).Replace(vbTab, ""))
                    HilfsTischArtikelListe(Artikelposition).Drucker1 = SubText(A + 13).Replace(vbTab, "")
                    HilfsTischArtikelListe(Artikelposition).Drucker2 = SubText(A + 14).Replace(vbTab, "")
                    HilfsTischArtikelListe(Artikelposition).IstNormalInfoartikel = Boolean.Parse(SubText(A + 15).Replace(vbTab, ""))
                    HilfsTischArtikelListe(Artikelposition).Modifyer = Boolean.Parse(SubText(A + 16).Replace(vbTab, ""))
                    HilfsTischArtikelListe(Artikelposition).Normalpreis = Double.Parse(SubText(A + 17).Replace(vbTab, ""))
                    HilfsTischArtikelListe(Artikelposition).HandschriftlichBildName = SubText(A + 18).Replace(vbTab, "")

                Next

                ' The parsed list replaces the table's item list as a whole before it is saved.
                ' Nothing of the previous contents is merged in.
                TischArtikelListe = HilfsTischArtikelListe

                SpeichereTischInhalt(PDATischnummer)

                ' Builds one order record with per-item lines and sends it through
                ' SendeRechnung_EFSTAD when the TSE is active with EFSTA_Land set to 2.
                If My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 2 Then

                    ' A creation date more than two years back is cleared. The cleared date is
                    ' later filled from the D value of the response.
                    If Tischliste(PDATischnummer).Erstellungsdatum < Now.AddYears(-2) Then Tischliste(PDATischnummer).Erstellungsdatum = Nothing

                    ReDim EFSTA_D_ESR(1)

                    EFSTA_D_ESR(1).T = 0
                    EFSTA_D_ESR(1).DT = ""
                    EFSTA_D_ESR(1).DN = ""
                    EFSTA_D_ESR(1).Opr = PDABNummer
                    EFSTA_D_ESR(1).OprN = Bediener(PDABNummer).Name
                    EFSTA_D_ESR(1).TP = PDATischnummer.ToString
                    EFSTA_D_ESR(1).NFS = "ORDER"
                    EFSTA_D_ESR(1).D = Tischliste(PDATischnummer).Erstellungsdatum
                    EFSTA_D_ESR(1).TID = ""

                    ReDim EFSTA_D_PosA(MaxArtikelAufTischEver)

                    ' One line per named position. The position number becomes PN, and the amount
                    ' is price times quantity, for example 3.5 × 2 = 7.
                    For StelläschPos = 1 To MaxArtikelAufTischEver
                        If TischArtikelListe(StelläschPos).Bezeichnung <> "" Then

                            If TischArtikelListe(StelläschPos).Gutschein = True Then
                                EFSTA_D_PosA(StelläschPos).PTY = "Vou"
                                EFSTA_D_PosA(StelläschPos).VouID = "siehe DSC"
                            Else
                                EFSTA_D_PosA(StelläschPos).PTY = ""
                                EFSTA_D_PosA(StelläschPos).VouID = ""
                            End If


                            EFSTA_D_PosA(StelläschPos).PN = StelläschPos
                            EFSTA_D_PosA(StelläschPos).Dsc = Replace(TischArtikelListe(StelläschPos).Bezeichnung, "'", "", , , vbTextCompare)

                            ' Maps the item's tax rate to a tax group letter. The cases are tried
                            ' in order, so if two configured rates are equal the earlier case
                            ' wins. A rate matching none of the four gives "G".
                            Select Case TischArtikelListe(StelläschPos).Steuer
                                Case Steuersatz(2)
                                    EFSTA_D_PosA(StelläschPos).TaxG = "A"

                                Case Steuersatz(1)
                                    EFSTA_D_PosA(StelläschPos).TaxG = "B"

                                Case Steuersatz(3)
                                    EFSTA_D_PosA(StelläschPos).TaxG = "E"

                                Case Steuersatz(4)
                                    EFSTA_D_PosA(StelläschPos).TaxG = "E"
                                Case Else

                                    EFSTA_D_PosA(StelläschPos).TaxG = "G"

                            End Select

                            EFSTA_D_PosA(StelläschPos).Amt = TischArtikelListe(StelläschPos).Preis * TischArtikelListe(StelläschPos).Menge
                            EFSTA_D_PosA(StelläschPos).Qty = TischArtikelListe(StelläschPos).Menge

                            EFSTA_D_PosA(StelläschPos).QtyU = ""

                            EFSTA_D_PosA(StelläschPos).Pri = TischArtikelListe(StelläschPos).Preis
                            EFSTA_D_PosA(StelläschPos).INU = ""
                            EFSTA_D_PosA(StelläschPos).ID = ""
                            EFSTA_D_PosA(StelläschPos).Cat = TischArtikelListe(StelläschPos).Artikelgruppe

                            EFSTA_D_PosA(StelläschPos).CatN = ""

                            EFSTA_D_PosA(StelläschPos).Inhouse = ""

                        End If

                    Next

                    ReDim EFSTA_D_Ctm(1)
                    ReDim EFSTA_D_PayA(1)
                    SendeRechnung_EFSTAD()

                    ' Only a non-empty UserMessage triggers the log entry here, and the logged
                    ' text includes the warning and error code as well.
                    If EFSTA_D_TRA(1).UserMessage <> "" Then
                        Dim ErrorZusatztext As String = ""
                        If EFSTA_D_TRA(1).Warning.Contains("#TSE_NF") Or EFSTA_D_TRA(1).Warning.Contains("UNLOADED") Then
                            ErrorZusatztext = "Vermutlicher Fehler: USB TSE ist nicht angesteckt oder wird nicht erkannt. 1. Lösung: USB TSE anstecken und Software nach 1 Minute neu starten. 2. Lösung: Computer neu starten."
                        End If

                        If EFSTA_D_TRA(1).Warning.Contains("OPENING") Or EFSTA_D_TRA(1).Warning.Contains("OFFLINE") Or EFSTA_D_TRA(1).Warning.Contains("CONNREFUSED") Or EFSTA_D_TRA(1).Warning.Contains("#TSE_DN_11") Then
                            ErrorZusatztext = "Vermutlicher Fehler: USB TSE wird gerade initialisiert (nach dem neu Anstecken) oder der PC wurde erst kürzlich hochgefahren. Lösung: Warten Sie 30 Sekunden und starten danach die Software neu."
                        End If
                        ErrorLog("TSE ausgefallen: " & EFSTA_D_TRA(1).Warning & " | " & EFSTA_D_TRA(1).UserMessage & " | " & EFSTA_D_TRA(1).ErrorCode, False)
                    End If

                    ' Fills a cleared creation date from the D value of the first response record.
                    ' Date.Parse throws if that text is not a valid date.
                    If Tischliste(PDATischnummer).Erstellungsdatum = Nothing Then
                        Tischliste(PDATischnummer).Erstellungsdatum = Date.Parse(EFSTA_D_TRA(1).D)
                    End If

                End If

                ' Writes the table's status before the new items are processed for printing.
                frm_buchen.SpeichereTischDatenInTStatus(PDATischnummer, False)


                ' KommtVonPDA is True only around NeueArtikelVerarbeiten, so that call can tell it
                ' was triggered by a device. It is reset right after.
                KommtVonPDA = True

                ' Strips the six letters of "DEVICE" and converts the rest to a zero-based licence
                ' index. For DEVICE07 that gives 7 - 1 = 6.
                Dim MobileDeviceID As Integer = CInt(Microsoft.VisualBasic.Right(PDAInterneID, Len(PDAInterneID) - 6)) - 1

                ' Without a valid table range, meaning VonTisch or BisTisch is 0 or the range is
                ' reversed, the device's printer redirection applies to every table. Otherwise it
                ' applies only from VonTisch to BisTisch.
                If MobileDeviceLizenzen(MobileDeviceID).VonTisch = 0 Or MobileDeviceLizenzen(MobileDeviceID).BisTisch = 0 Or MobileDeviceLizenzen(MobileDeviceID).VonTisch > MobileDeviceLizenzen(MobileDeviceID).BisTisch Then
                    QuellUmlDrucker = MobileDeviceLizenzen(MobileDeviceID).Quelldrucker
                    ZielUmlDrucker = MobileDeviceLizenzen(MobileDeviceID).Zieldrucker
                Else
                    If PDATischnummer >= MobileDeviceLizenzen(MobileDeviceID).VonTisch And PDATischnummer <= MobileDeviceLizenzen(MobileDeviceID).BisTisch Then
                        QuellUmlDrucker = MobileDeviceLizenzen(MobileDeviceID).Quelldrucker
                        ZielUmlDrucker = MobileDeviceLizenzen(MobileDeviceID).Zieldrucker
                    End If
                End If

                ' Redirection only happens when both printers are set. Every Drucker1 or Drucker2
                ' entry equal to the source printer is replaced by the target before the items are
                ' processed.
                If ZielUmlDrucker <> "" And QuellUmlDrucker <> "" Then

                    For artsuch = 1 To 1000
                        If TischArtikelListe(artsuch).Drucker1 = QuellUmlDrucker Then TischArtikelListe(artsuch).Drucker1 = ZielUmlDrucker
                        If TischArtikelListe(artsuch).Drucker2 = QuellUmlDrucker Then TischArtikelListe(artsuch).Drucker2 = ZielUmlDrucker
                    Next artsuch

                End If

                frm_buchen.NeueArtikelVerarbeiten(PDATischnummer)

                ' The redirection printers and the device flag are cleared so the next message, or
                ' a booking made at the till, starts without them.
                QuellUmlDrucker = ""
                ZielUmlDrucker = ""
                KommtVonPDA = False

                If PDASplittbuchung = True Then

                    SendeStringTCP = "#OK" & Now.ToLongTimeString & "|#"
                    TCPSendeString = SendeStringTCP

                End If

            Case "CONNECTIONTEST"

                SendeStringTCP = "#OK" & Now.ToLongTimeString & "|#"

                TCPSendeString = SendeStringTCP

            ' Replies with the pending call flag and clears it. Only the first keep-alive after
            ' btn_call was pressed carries VALUE=1, and the button turns white again.
            Case "KEEPALIVEPING"

                SendeStringTCP = "#OK" & Now.ToLongTimeString & "|VALUE=" & Mobilruf & "|#"

                TCPSendeString = SendeStringTCP

                Mobilruf = ""

                If btn_call.BackColor <> Color.White Then btn_call.BackColor = Color.White

            Case "CONNTESTPING"

                ' The reply is padded with 4096 spaces in VALUE, making it larger than a plain OK.
                SendeStringTCP = "#OK" & Now.ToLongTimeString & "|VALUE=" & Space(4096) & "|#"

                TCPSendeString = SendeStringTCP

            ' Receives a handwriting image as Base64 in DATA and stores it as a JPEG named
            ' "B<table>_<VALUE>.jpg" in the Temp folder under the data directory. Invalid Base64
            ' or image data throws before any reply is stored.
            Case "PICTURE"

                Dim bytes As Byte()

                bytes = Convert.FromBase64String(PDADatenstring)

                Dim ms As New MemoryStream(bytes, 0, bytes.Length)

                Dim Bild As Bitmap = New Bitmap(ms)

                ' HandschriftlichBildName is a shared field, so the most recent image name stays
                ' available after this command.
                HandschriftlichBildName = "B" & PDATischnummer.ToString & "_" & PDAValue2

                Dim BildOrdner As String = Path.Combine(FlexX_Datenverzeichnis, "Temp")
                Dim BildPfad As String = Path.Combine(BildOrdner, HandschriftlichBildName & ".jpg")

                ' VALUE becomes part of the file name. The save only happens when the resolved
                ' path still lies inside the Temp folder; a VALUE such as "..\x" resolves outside
                ' it and gets the error reply.
                If LiegtImOrdner(BildOrdner, BildPfad) Then

                    Bild.Save(BildPfad, System.Drawing.Imaging.ImageFormat.Jpeg)

                    SendeStringTCP = "#OK" & Now.ToLongTimeString & "|VALUE=1|#"

                Else

                    SendeStringTCP = "#ERROR=Ungültiger Bildname|" & Now.ToLongTimeString & "|#"

                End If

                ' The bitmap and its stream are disposed on both paths.
                Bild.Dispose()
                ms.Dispose()

                TCPSendeString = SendeStringTCP


            ' Sends one graphical table plan. The plan number comes from VALUE, and the request is
            ' refused while the plan designer form is open.
            Case "LOADTABLEPLAN"

                If frm_PDAGrafischerTischplan.Visible Then

                    SendeStringTCP = "#ERROR=Der Tischplan wird momentan konfiguriert - bitte versuchen Sie es später erneut.|#"

                    TCPSendeString = SendeStringTCP

                Else

                    PDADatenstring = ""

                    ' Loads the plan into TischplanElemente. Only the active elements among slots
                    ' 1 to 200 are sent, with eight fields each.
                    frm_PDAGrafischerTischplan.PDATischplanElementeLaden(CInt(PDAValue2))

                    Dim R As String = ""
                    Dim G As String = ""

                    For T = 1 To 200

                        If TischplanElemente(T).Aktiv Then

                            ' Background and text colours are sent as signed ARGB integers.
                            R = TischplanElemente(T).Color.ToArgb.ToString
                            G = TischplanElemente(T).TextColor.ToArgb.ToString

                            PDADatenstring &= TischplanElemente(T).links.ToString & vbTab & TischplanElemente(T).oben.ToString & vbTab & TischplanElemente(T).breite.ToString & vbTab & TischplanElemente(T).hoehe.ToString & vbTab & TischplanElemente(T).Tischnummer.ToString & vbTab & R & vbTab & G & vbTab & TischplanElemente(T).BackgroundImageBeschreibung & vbTab

                        End If

                    Next


                    ' VALUE is the fixed text "Plan 1" whichever plan number was requested.
                    SendeStringTCP = "#OK|VALUE=Plan 1|DATA=" & PDADatenstring & "|#"

                    TCPSendeString = SendeStringTCP

                End If

            ' Sends the whole loaded article list with 28 tab-terminated fields per article. VALUE
            ' holds the article count so the device can check the field total.
            Case "GETITEMLIST"

                LadeArtikelDatenbank(0, "")

                PDADatenstring = ""

                For ArtPos = 1 To MaxArtikelAnzahlLoaded

                    ' Tabs are removed from the EAN because a tab inside it would shift every
                    ' later field.
                    PDADatenstring &= Artikelliste(ArtPos).Artikelnummer & vbTab & Artikelliste(ArtPos).Artikelbezeichnung & vbTab & Artikelliste(ArtPos).Artikelgruppe & vbTab & Artikelliste(ArtPos).Speisenfolge & vbTab & Artikelliste(ArtPos).Zusatztext & vbTab & Artikelliste(ArtPos).Preis1.ToString & vbTab & Artikelliste(ArtPos).Preis2.ToString & vbTab & Artikelliste(ArtPos).Preis3.ToString & vbTab & Artikelliste(ArtPos).Preis4.ToString & vbTab & Artikelliste(ArtPos).Preis5.ToString & vbTab & Artikelliste(ArtPos).Preis6.ToString & vbTab & Artikelliste(ArtPos).Steuer1.ToString & vbTab & Artikelliste(ArtPos).Steuer2.ToString & vbTab & Artikelliste(ArtPos).Steuer3.ToString & vbTab & Artikelliste(ArtPos).Steuer4.ToString & vbTab & Artikelliste(ArtPos).Steuer5.ToString & vbTab & Artikelliste(ArtPos).Steuer6.ToString & vbTab & Artikelliste(ArtPos).VariablerVerkaufspreis.ToString & vbTab & Artikelliste(ArtPos).Gutschein.ToString & vbTab & Artikelliste(ArtPos).Modifikator.ToString & vbTab & Artikelliste(ArtPos).AllergeneInfo & vbTab & Artikelliste(ArtPos).Folgeartikel & vbTab & Artikelliste(ArtPos).FolgeartikelOpt & vbTab & Artikelliste(ArtPos).NurFolgeArtikel.ToString & vbTab & Artikelliste(ArtPos).Bondrucker1 & vbTab & Artikelliste(ArtPos).Bondrucker2 & vbTab & Artikelliste(ArtPos).LagerstandAufTaste.ToString & vbTab & Replace(Artikelliste(ArtPos).EAN, vbTab, "") & vbTab

                Next

                SendeStringTCP = "#OK|VALUE=" & MaxArtikelAnzahlLoaded.ToString & "|DATA=" & PDADatenstring & "|#"

                TCPSendeString = SendeStringTCP

            ' Room data is read in every case, but the list is sent only when the hotel-software
            ' link is enabled. VALUE is 1 when the link is on and 0 when it is off.
            Case "GETROOMS"

                LeseHS3CASHOUT()

                PDADatenstring = ""

                If My.Settings.Hotelsoftwareanbindung Then

                    ' Only room slots with a booking number are sent, three fields each.
                    For ZimPos = 1 To 1000
                        If Zimmer(ZimPos).Buchungsnummer <> "" Then
                            PDADatenstring &= Zimmer(ZimPos).Buchungsnummer & vbTab & Zimmer(ZimPos).Gastname & vbTab & Zimmer(ZimPos).Zimmernummer & vbTab
                        End If
                    Next

                    SendeStringTCP = "#OK|DATA=" & PDADatenstring & "|VALUE=1|#"

                    TCPSendeString = SendeStringTCP

                Else

                    SendeStringTCP = "#OK|DATA=" & PDADatenstring & "|VALUE=0|#"

                    TCPSendeString = SendeStringTCP


                End If

            ' Loads the single article whose number is in VALUE into the last article slot and
            ' returns its first stock value in VALUE.
            Case "GETLAGERSTAND"

                LadeArtikelDatenbank(MaxArtikelAnzahlEver, PDAValue2)

                Dim Lagerstand As Double = Artikelliste(MaxArtikelAnzahlEver).Lager1

                ' PDASchreibString is never assigned, so DATA is always empty here.
                SendeStringTCP = "#OK|DATA=" & PDASchreibString & "|VALUE=" & Lagerstand.ToString & "|#"

                TCPSendeString = SendeStringTCP

            ' Returns up to 1000 rows for the requested table that are not struck out, newest ID
            ' first. Each row is sent as six tab-terminated fields.
            Case "GETFERNDISPLAY"

                PDADatenstring = ""

                Dim SqlConnection1 As OleDb.OleDbConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
                Dim SqlDataReader1 As OleDb.OleDbDataReader
                Dim oCmd As OleDb.OleDbCommand
                oCmd = New OleDb.OleDbCommand()
                oCmd.Connection = SqlConnection1

                ' The table number is an Integer from ErmittlePDATable, so only a number can end
                ' up in this query text.
                oCmd.CommandText = "SELECT TOP 1000 * FROM Ferndisplay WHERE Tisch=" & PDATischnummer.ToString & " AND Ausgestrichen=False ORDER by ID DESC"

                ' Finally closes the connection even when the query throws, but the exception
                ' still leaves this method and skips the reply and the cleanup below.
                Try

                SqlConnection1.Open()

                SqlDataReader1 = oCmd.ExecuteReader()

                While (SqlDataReader1.Read() = True)

                    PDADatenstring &= SqlDataReader1("Buchungsnummer").ToString & vbTab & SqlDataReader1("PLU").ToString & vbTab & SqlDataReader1("Bezeichnung").ToString & vbTab & SqlDataReader1("Ferndisplaykennung").ToString & vbTab & SqlDataReader1("Abruf").ToString & vbTab & SqlDataReader1("id").ToString & vbTab

                End While

                SqlDataReader1.Close()

                Finally
                SqlConnection1.Close()
                End Try

                SendeStringTCP = "#OK|DATA=" & PDADatenstring & "|#"

                TCPSendeString = SendeStringTCP

            ' Updates the Abruf column of remote-display rows. DATA holds id/value pairs.
            ' "5\tTrue\t9\t0\t" splits into five parts, so the loop runs for A = 0 and 2, giving
            ' the pairs (5, True) and (9, 0).
            Case "SENDFERNDISPLAY"

                Dim SubText() As String
                SubText = PDADatenstring.Split(vbTab.ToCharArray)

                For A = 0 To SubText.Length - 2 Step 2

                    ' A new connection is opened and closed for each pair.
                    Dim SqlConnection1 As OleDb.OleDbConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
                    Dim myCmd As OleDb.OleDbCommand
                    Dim SQLstring As String = ""

                    myCmd = New OleDb.OleDbCommand()

                    myCmd.Connection = SqlConnection1

                    Try

                    SqlConnection1.Open()

                    ' OleDb fills ? placeholders by position, not by name, so Abruf must be added
                    ' before id.
                    SQLstring = "UPDATE Ferndisplay SET Abruf = ? WHERE id = ?"

                    myCmd = New OleDb.OleDbCommand(SQLstring, SqlConnection1)

                    Dim AbrufWert As Boolean
                    ' Abruf accepts True/False text or a number. Anything else makes CDbl throw.
                    If Boolean.TryParse(SubText(A + 1).Replace(vbTab, ""), AbrufWert) Then
                        myCmd.Parameters.AddWithValue("@Abruf", AbrufWert)
                    Else
                        myCmd.Parameters.AddWithValue("@Abruf", CDbl(SubText(A + 1).Replace(vbTab, "")))
                    End If
                    myCmd.Parameters.AddWithValue("@id", CLng(SubText(A).Replace(vbTab, "")))

                    myCmd.ExecuteNonQuery()

                    Finally
                    SqlConnection1.Close()
                    End Try

                Next

                SendeStringTCP = "#OK|#"

                TCPSendeString = SendeStringTCP

            ' Sends the configured price levels that have a name, nine fields each.
            Case "GETPREISEBENEN"


                LadePreisEbenen()

                PDADatenstring = ""

                For PreisebenenPos = 1 To MaxPreisebenenAnzahl

                    If Preisebenen(PreisebenenPos).Bezeichnung <> "" Then PDADatenstring &= Preisebenen(PreisebenenPos).Nummer.ToString & vbTab & Preisebenen(PreisebenenPos).Bezeichnung & vbTab & Preisebenen(PreisebenenPos).Berechnung.ToString & vbTab & Preisebenen(PreisebenenPos).Prozentabzug.ToString & vbTab & Preisebenen(PreisebenenPos).Prefix & vbTab & Preisebenen(PreisebenenPos).Suffix & vbTab & Preisebenen(PreisebenenPos).Berechtigung.ToString & vbTab & Preisebenen(PreisebenenPos).Gueltigkeit.ToString & vbTab & Preisebenen(PreisebenenPos).Artikelgruppe.ToString & vbTab

                Next

                SendeStringTCP = "#OK|DATA=" & PDADatenstring & "|#"

                TCPSendeString = SendeStringTCP

            ' Moves a table's contents to the destination table via frm_hauptform.TischUmsetzen.
            ' The request is refused with an error when EFSTA_active is set with EFSTA_Land 2, or
            ' when the destination is locked.
            Case "SWITCHTABLE"

                PDADatenstring = ""

                ' Exit Select skips the lock check and the move and goes straight to the shared
                ' cleanup.
                If My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 2 Then

                    SendeStringTCP = "#ERROR=Umsetzen bei aktivierter TSE nur auf der Kasse möglich!|" & Now.ToLongTimeString & "|#"

                    TCPSendeString = SendeStringTCP
                    Exit Select

                End If

                ' Reads the lock state from Tischliste as last loaded. No table reload happens in
                ' this command.
                If Tischliste(PDADestTischnummer).Gesperrt = True Then

                    SendeStringTCP = "#ERROR=Zieltisch ist gesperrt. Umsetzen wurde nicht durchgeführt!|" & Now.ToLongTimeString & "|#"

                    TCPSendeString = SendeStringTCP

                Else


                    ' The OK is stored before the move runs.
                    SendeStringTCP = "#OK|#"

                    TCPSendeString = SendeStringTCP

                    frm_hauptform.TischUmsetzen(PDATischnummer, PDADestTischnummer)

                End If

            ' Sends every named payment type with six fields, including its terminal binding.
            Case "GETZAHLARTEN"

                LadeZahlungsarten()

                PDADatenstring = ""

                For ZahlungPos = 1 To MaxZahlungsartenAnzahl

                    If Zahlungsarten(ZahlungPos).Bezeichnung <> "" Then PDADatenstring &= Zahlungsarten(ZahlungPos).Nummer.ToString & vbTab & Zahlungsarten(ZahlungPos).Bezeichnung & vbTab & Zahlungsarten(ZahlungPos).Prefix & vbTab & Zahlungsarten(ZahlungPos).AufZimmer.ToString & vbTab & Zahlungsarten(ZahlungPos).VariableProzente.ToString & vbTab & Zahlungsarten(ZahlungPos).Zahlungsterminal & vbTab

                Next

                SendeStringTCP = "#OK|DATA=" & PDADatenstring & "|#"

                TCPSendeString = SendeStringTCP

            ' Scans all 3600 button slots and sends only labelled buttons, ten fields each. Each
            ' button's position comes first and its colour is sent as a signed ARGB integer.
            Case "GETTOUCHBUTTONS"

                frm_PDAFlexXTasten.LadeTouchscreenTastenPDA()

                PDADatenstring = ""

                Dim TaskenFarbe As String = ""

                For TastenPos = 1 To 3600

                    If PDAFlexXTasten(TastenPos).Tastenbeschriftung <> "" Then

                        TaskenFarbe = PDAFlexXTasten(TastenPos).Farbe.ToArgb.ToString

                        PDADatenstring &= TastenPos.ToString & vbTab & PDAFlexXTasten(TastenPos).Tastenbeschriftung & vbTab & PDAFlexXTasten(TastenPos).Artikelnummer & vbTab & PDAFlexXTasten(TastenPos).Funktionsart.ToString & vbTab & PDAFlexXTasten(TastenPos).Funktionsunterart & vbTab & PDAFlexXTasten(TastenPos).nurManager.ToString & vbTab & PDAFlexXTasten(TastenPos).nurSonderberechtigung2.ToString & vbTab & PDAFlexXTasten(TastenPos).Zielebene.ToString & vbTab & PDAFlexXTasten(TastenPos).Menge.ToString & vbTab & TaskenFarbe & vbTab

                    End If

                Next

                SendeStringTCP = "#OK|DATA=" & PDADatenstring & "|#"

                TCPSendeString = SendeStringTCP


            ' Sends all 200 button levels, including unnamed ones, so the device always receives
            ' exactly 400 fields.
            Case "GETTOUCHEBENEN"

                frm_PDAFlexXTasten.LadeTouchscreenEbenenPDA()

                PDADatenstring = ""

                For EbenenPos = 1 To 200

                    PDADatenstring &= PDAEbenen(EbenenPos).EbeneName & vbTab & PDAEbenen(EbenenPos).LinkTaste.ToString & vbTab

                Next

                SendeStringTCP = "#OK|DATA=" & PDADatenstring & "|#"

                TCPSendeString = SendeStringTCP


            Case "GETDATE"

                ' In .NET custom formats "/" and ":" are replaced by the current culture's date
                ' and time separators. The exact characters sent therefore follow the PC's culture
                ' settings.
                PDADatenstring = Now.ToString("MM-dd-yyyy/HH:mm:ss")

                SendeStringTCP = "#OK|DATA=" & PDADatenstring & "|#"

                TCPSendeString = SendeStringTCP

            ' VALUE chooses the list. ALL sends every table, STAMMGAST and NAME send named tables
            ' with and without the regular-guest flag, OWN sends the requesting operator's tables,
            ' and OCCUPIED sends the occupied ones. Any other VALUE stores no reply at all.
            Case "GETTABLELIST"

                If PDAValue2 = "ALL" Then

                    LadeTischDatenbank(0)

                    PDADatenstring = ""

                    ' The release flag starts True. After the first inactive table it stays False
                    ' for that row and every later one.
                    Dim tischfreigabeauf As Boolean = True

                    For T = 1 To MaxTischAnzahlEver

                        If Tischliste(T).aktiv = False Then tischfreigabeauf = False

                        PDADatenstring &= T.ToString & vbTab & Tischliste(T).BedienerIndex.ToString & vbTab & Tischliste(T).Summe.ToString & vbTab & Tischliste(T).NameBildschirm & vbTab & Tischliste(T).belegt.ToString & vbTab & tischfreigabeauf.ToString & vbTab

                    Next

                    SendeStringTCP = "#OK" & Now.ToLongTimeString & "|DATA=" & PDADatenstring & "|#"
                    TCPSendeString = SendeStringTCP

                ElseIf PDAValue2 = "STAMMGAST" Then

                    LadeTischDatenbank(0)

                    PDADatenstring = ""

                    Dim tischfreigabeauf As Boolean = True

                    For T = 1 To MaxTischAnzahlEver

                        If Tischliste(T).NameBildschirm <> "" And Tischliste(T).IstStammgast = True Then

                            If Tischliste(T).aktiv = False Then tischfreigabeauf = False

                            PDADatenstring &= T.ToString & vbTab & Tischliste(T).BedienerIndex.ToString & vbTab & Tischliste(T).Summe.ToString & vbTab & Tischliste(T).NameBildschirm & vbTab & Tischliste(T).belegt.ToString & vbTab & tischfreigabeauf.ToString & vbTab

                        End If

                    Next

                    SendeStringTCP = "#OK" & Now.ToLongTimeString & "|DATA=" & PDADatenstring & "|#"
                    TCPSendeString = SendeStringTCP

                ElseIf PDAValue2 = "NAME" Then

                    LadeTischDatenbank(0)

                    PDADatenstring = ""

                    Dim tischfreigabeauf As Boolean = True

                    For T = 1 To MaxTischAnzahlEver

                        If Tischliste(T).NameBildschirm <> "" And Tischliste(T).IstStammgast = False Then

                            If Tischliste(T).aktiv = False Then tischfreigabeauf = False

                            PDADatenstring &= T.ToString & vbTab & Tischliste(T).BedienerIndex.ToString & vbTab & Tischliste(T).Summe.ToString & vbTab & Tischliste(T).NameBildschirm & vbTab & Tischliste(T).belegt.ToString & vbTab & tischfreigabeauf.ToString & vbTab

                        End If

                    Next

                    SendeStringTCP = "#OK" & Now.ToLongTimeString & "|DATA=" & PDADatenstring & "|#"
                    TCPSendeString = SendeStringTCP

                ElseIf PDAValue2 = "OWN" Then

                    LadeTischDatenbank(0)

                    PDADatenstring = ""

                    For T = 1 To MaxTischAnzahlEver

                        ' OWN and OCCUPIED always send True as the sixth field.
                        If PDABNummer = Tischliste(T).BedienerIndex Then PDADatenstring &= T.ToString & vbTab & Tischliste(T).BedienerIndex.ToString & vbTab & Tischliste(T).Summe.ToString & vbTab & Tischliste(T).NameBildschirm & vbTab & Tischliste(T).belegt.ToString & vbTab & True.ToString & vbTab

                    Next

                    SendeStringTCP = "#OK" & Now.ToLongTimeString & "|DATA=" & PDADatenstring & "|#"
                    TCPSendeString = SendeStringTCP

                ElseIf PDAValue2 = "OCCUPIED" Then

                    LadeTischDatenbank(0)

                    PDADatenstring = ""

                    For T = 1 To MaxTischAnzahlEver

                        If Tischliste(T).belegt Then PDADatenstring &= T.ToString & vbTab & Tischliste(T).BedienerIndex.ToString & vbTab & Tischliste(T).Summe.ToString & vbTab & Tischliste(T).NameBildschirm & vbTab & Tischliste(T).belegt.ToString & vbTab & True.ToString & vbTab

                    Next

                    SendeStringTCP = "#OK" & Now.ToLongTimeString & "|DATA=" & PDADatenstring & "|#"
                    TCPSendeString = SendeStringTCP

                End If

            Case Else

                SendeStringTCP = "#OK" & Now.ToLongTimeString & "|#"

                TCPSendeString = SendeStringTCP

        End Select

        ' Shared cleanup for every branch except the OPENTABLE refusal. Messages taking over 6000
        ' ms are logged, and the stopwatch is reset for the next message.
        stpw.Stop()
        If stpw.ElapsedMilliseconds > 6000 Then ErrorLog("PDA COMM: " & stpw.ElapsedMilliseconds.ToString.ToString & " ms", False)
        stpw.Reset()

        PictureBox_PDA.Image.Dispose()
        PictureBox_PDA.Image = My.Resources.PDAInAktiv

        ' Cleared last, after the reply has been stored and the picture reset.
        IstInPDAVerarbeitung = False

    End Sub

    ''' <summary>
    ''' Returns the number after the first "TABLE=" up to the next "|". IndexOf takes the first
    ''' match, so TABLE= must come before SUBTABLE= and DESTTABLE= in the message. A key at position
    ''' 0 is treated as missing. Non-numeric text throws when converted to Integer.
    ''' </summary>
    Public Function ErmittlePDATable(Zeichenkette As String) As Integer

        Dim Ort As Integer = Zeichenkette.IndexOf("TABLE=")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 6)

            Ort = ErstenRest.IndexOf("|")

            ' A key without a following "|" makes IndexOf return -1, and Substring(0, -1) throws.
            ErmittlePDATable = ErstenRest.Substring(0, Ort)

        Else

            ErmittlePDATable = 0

        End If

    End Function

    ''' <summary>
    ''' Same scheme as ErmittlePDATable for "SUBTABLE=", which is 9 characters long. A missing key
    ''' gives sub-table 0.
    ''' </summary>
    Public Function ErmittlePDASUBTable(Zeichenkette As String) As Integer

        Dim Ort As Integer = Zeichenkette.IndexOf("SUBTABLE=")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 9)

            Ort = ErstenRest.IndexOf("|")

            ErmittlePDASUBTable = ErstenRest.Substring(0, Ort)

        Else

            ErmittlePDASUBTable = 0

        End If

    End Function

    ''' <summary>
    ''' Reads the destination table from "DESTTABLE=", which is 10 characters long. It is used only
    ''' by SWITCHTABLE.
    ''' </summary>
    Public Function ErmittlePDADestinationTable(Zeichenkette As String) As Integer

        Dim Ort As Integer = Zeichenkette.IndexOf("DESTTABLE=")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 10)

            Ort = ErstenRest.IndexOf("|")

            ErmittlePDADestinationTable = ErstenRest.Substring(0, Ort)

        Else

            ErmittlePDADestinationTable = 0

        End If

    End Function


    ''' <summary>
    ''' Reads the number after "PRINTER=", converted to Integer. A missing key gives 0.
    ''' </summary>
    Public Function ErmittlePDAPrinter(Zeichenkette As String) As Integer

        Dim Ort As Integer = Zeichenkette.IndexOf("PRINTER=")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 8)

            Ort = ErstenRest.IndexOf("|")

            ErmittlePDAPrinter = ErstenRest.Substring(0, Ort)

        Else

            ErmittlePDAPrinter = 0

        End If

    End Function

    ''' <summary>
    ''' Reads the operator number after "USER=". The result is used directly as the index into
    ''' Bediener in several commands.
    ''' </summary>
    Public Function ErmittlePDAUser(Zeichenkette As String) As Integer

        Dim Ort As Integer = Zeichenkette.IndexOf("USER=")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 5)

            Ort = ErstenRest.IndexOf("|")

            ErmittlePDAUser = ErstenRest.Substring(0, Ort)

        Else

            ErmittlePDAUser = 0

        End If

    End Function

    ''' <summary>
    ''' Returns the text between "CMD_" and the next "|", for example "OPENTABLE" from
    ''' "|CMD_OPENTABLE|". A missing key gives an empty command, which ends in Case Else.
    ''' </summary>
    Public Function ErmittlePDACommand(Zeichenkette As String) As String

        Dim Ort As Integer = Zeichenkette.IndexOf("CMD_")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 4)

            Ort = ErstenRest.IndexOf("|")

            ErmittlePDACommand = ErstenRest.Substring(0, Ort)

        Else

            ErmittlePDACommand = ""

        End If

    End Function

    ''' <summary>
    ''' Returns VALUE as text. A missing key gives an empty string, which several commands treat as
    ''' a distinct case.
    ''' </summary>
    Public Function ErmittlePDAValue(Zeichenkette As String) As String

        Dim Ort As Integer = Zeichenkette.IndexOf("VALUE=")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 6)

            Ort = ErstenRest.IndexOf("|")

            ErmittlePDAValue = ErstenRest.Substring(0, Ort)

        Else

            ErmittlePDAValue = ""

        End If

    End Function


    ''' <summary>
    ''' Returns the customer number text after "CUSTOMER=". A non-empty value makes BILLING wait for
    ''' the billing result.
    ''' </summary>
    Public Function ErmittlePDAKunde(Zeichenkette As String) As String

        Dim Ort As Integer = Zeichenkette.IndexOf("CUSTOMER=")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 9)

            Ort = ErstenRest.IndexOf("|")

            ErmittlePDAKunde = ErstenRest.Substring(0, Ort)

        Else

            ErmittlePDAKunde = ""

        End If

    End Function

    ''' <summary>
    ''' Returns the room text after "ROOM=", passed unchanged to AbrechnungPDA.
    ''' </summary>
    Public Function ErmittlePDAZimmer(Zeichenkette As String) As String

        Dim Ort As Integer = Zeichenkette.IndexOf("ROOM=")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 5)

            Ort = ErstenRest.IndexOf("|")

            ErmittlePDAZimmer = ErstenRest.Substring(0, Ort)

        Else

            ErmittlePDAZimmer = ""

        End If

    End Function


    ''' <summary>
    ''' Reads the payment type after "PAYMENT_METHODE=", which is 16 characters long. A missing key
    ''' gives 0.
    ''' </summary>
    Public Function ErmittlePDAPaymentMehtode(Zeichenkette As String) As Integer

        Dim Ort As Integer = Zeichenkette.IndexOf("PAYMENT_METHODE=")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 16)

            Ort = ErstenRest.IndexOf("|")

            ErmittlePDAPaymentMehtode = ErstenRest.Substring(0, Ort)

        Else

            ErmittlePDAPaymentMehtode = 0

        End If

    End Function

    ''' <summary>
    ''' Builds the device ID from the first "DEVICE" up to the next "|". "#DEVICE03|..." gives
    ''' "DEVICE03". The same value is stored in GlobalMobileID as a side effect, and GlobalMobileID
    ''' is reset to empty when no ID is found.
    ''' </summary>
    Public Function ErmittlePDAID(Zeichenkette As String) As String

        Dim Ort As Integer = Zeichenkette.IndexOf("DEVICE")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 6)

            Ort = ErstenRest.IndexOf("|")

            GlobalMobileID = "DEVICE" & ErstenRest.Substring(0, Ort)

            ErmittlePDAID = "DEVICE" & ErstenRest.Substring(0, Ort)

        Else

            GlobalMobileID = ""

            ErmittlePDAID = ""

        End If

    End Function

    ''' <summary>
    ''' DATA ends at the first "|#" rather than at "|", so the data may contain single "|"
    ''' characters. Without a closing "|#" after it, Substring throws.
    ''' </summary>
    Public Function ErmittlePDAData(Zeichenkette As String) As String

        Dim Ort As Integer = Zeichenkette.IndexOf("DATA=")

        If Ort > 0 Then

            Dim ErstenRest As String = Zeichenkette.Substring(Ort + 5)

            Ort = ErstenRest.IndexOf("|#")

            ErmittlePDAData = ErstenRest.Substring(0, Ort)

        Else

            ErmittlePDAData = ""

        End If

    End Function

    ''' <summary>
    ''' Reports whether Dateipfad resolves to a location under Ordner. An empty folder name means
    ''' the current directory.
    ''' </summary>
    Private Shared Function LiegtImOrdner(Ordner As String, Dateipfad As String) As Boolean

        ' Both paths are made absolute, and the base gets exactly one trailing separator.
        ' "C:\Data\Temp" becomes "C:\Data\Temp\", so "C:\Data\Temp2\a.jpg" does not count as
        ' inside it.
        Dim Basis As String = Path.GetFullPath(If(String.IsNullOrEmpty(Ordner), ".", Ordner)).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim Ziel As String = Path.GetFullPath(Dateipfad)

        ' The prefix test ignores case, matching how Windows compares paths.
        Return Ziel.StartsWith(Basis, StringComparison.OrdinalIgnoreCase)

    End Function

    Private Sub txt_Device01_GotFocus(sender As Object, e As EventArgs)

        btn_focus.Focus()

    End Sub

    ''' <summary>
    ''' Opens the back office after checking a manager code. If the data folder is unreachable, the
    ''' process ends through End with nichtbeendet set to False.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_PDABackoffice.Click

        If Not Directory.Exists(FlexX_Datenverzeichnis) Then
            MessageboxSelf("Der TorleViaFlexX Datenordner '" & FlexX_Datenverzeichnis & "' ist nicht mehr vorhanden oder nicht erreichbar. Kontrollieren Sie Ihre Netzwerkverbindung und den Datenordner!", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            My.Settings.nichtbeendet = False
            End
        End If

        Dim Eingabestring As String
        Eingabestring = InputboxSelf("Bitte geben Sie Ihre Berechtigung ein!", "Berechtigung eingeben", "", False)

        ' An empty entry or a cancelled prompt returns without searching.
        If Eingabestring = "" Then Exit Sub

        ' A code matching an operator without manager rights does not stop the search. A later
        ' operator with the same code and manager rights can still open the dialog.
        For Positionstring = 1 To MaxBedienerAnzahlEver
            If Bediener(Positionstring).AnmeldeCode1 = Eingabestring Or Bediener(Positionstring).AnmeldeCode2 = Eingabestring Or Bediener(Positionstring).AnmeldeCode3 = Eingabestring Then

                If Bediener(Positionstring).ManagerRecht = True Then

                    BedienerIndex = Positionstring

                    frm_backoffice.ShowDialog()

                    Exit For

                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Same manager check as the back-office button, but it opens frm_PDA instead.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If Not Directory.Exists(FlexX_Datenverzeichnis) Then
            MessageboxSelf("Der TorleViaFlexX Datenordner '" & FlexX_Datenverzeichnis & "' ist nicht mehr vorhanden oder nicht erreichbar. Kontrollieren Sie Ihre Netzwerkverbindung und den Datenordner!", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            My.Settings.nichtbeendet = False
            End
        End If

        Dim Eingabestring As String
        Eingabestring = InputboxSelf("Bitte geben Sie Ihre Berechtigung ein!", "Berechtigung eingeben", "", False)

        If Eingabestring = "" Then Exit Sub

        For Positionstring = 1 To MaxBedienerAnzahlEver
            If Bediener(Positionstring).AnmeldeCode1 = Eingabestring Or Bediener(Positionstring).AnmeldeCode2 = Eingabestring Or Bediener(Positionstring).AnmeldeCode3 = Eingabestring Then

                If Bediener(Positionstring).ManagerRecht = True Then

                    BedienerIndex = Positionstring

                    frm_PDA.ShowDialog()

                    Exit For

                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Compares the hardware ID sent by the device with the one stored in its licence slot.
    ''' </summary>
    Public Function UeberPruefeGeraeteHardwareID(HardID As String, DevID As String) As Boolean

        ' The last two characters give the device number, and the slot index is one less.
        ' "DEVICE12" gives slot 11.
        Dim MobileDeviceID As Integer = CInt(Microsoft.VisualBasic.Right(DevID, 2))

        ' CLng throws if the device sends a non-numeric hardware ID.
        If MobileDeviceLizenzen(MobileDeviceID - 1).HardwareID = CLng(HardID) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Marks a pending call for the devices. The next KEEPALIVEPING delivers it and turns the
    ''' button white again.
    ''' </summary>
    Private Sub btn_call_Click(sender As Object, e As EventArgs) Handles btn_call.Click

        Mobilruf = "1"

        btn_call.BackColor = Color.Yellow

    End Sub



    Private Sub frm_PDAUeberwachung_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim HelpString As Object
        HelpString = " " & My.Settings.SpeisenaenderungsKuerzel & " "
    End Sub
End Class
