' Handles the main window's startup, login input and shutdown. On load it restores the saved
' window geometry, caches the background image, labels the table plan buttons, opens the serial
' port for the waiter lock, checks the licence state and centres the panels. Digits from the
' keyboard or the on-screen keypad collect in TastaturPuffer, shown masked as "x" characters in
' lbl_status, and go to Tastaturpufferauswerten on Enter, on OK or when the buffer reaches 16
' characters. ButtonsVonPanelStartAnzeigen and ButtonsVonPanelStartAusblenden switch the controls
' between the logged-in and logged-out states. Closing can demand a privileged code, closes the
' serial port and saves the window geometry, and Option Compare Text makes "=" comparisons such as
' the code match case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Partial Public Class frm_hauptform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB array bounds are upper bounds, so both arrays hold indices 0 through
    ''' MaxErlaubteTischButtons inclusive.
    ''' </summary>
    Dim btnArrayTischButtons(mdl_Hauptmodul.MaxErlaubteTischButtons) As Button
    Dim btnArrayTischTextBox(mdl_Hauptmodul.MaxErlaubteTischButtons) As TextBox
    Dim PictureAnzeigeDauer As Integer = 0

    Dim WarteAufTischSplitt As Integer = 0 'Zählt hoch bis zum Wert "Sek bis Tischabfrage für Splittzhalung"
    Dim DonglePruefTicker As Integer = 21 'Im Sekundentakt prüfen wir das vorhandensein des Dongles

    Public Report As New IDEALSoftware.VpeProfessional.VpeControl

    Dim KundenanzeigeZeit As Integer = 0
    Dim BatterieStandAusleseZeit As Integer = 0



    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub SetListViewItemPadding(ByVal hwnd As IntPtr, ByVal wSpace As Integer, ByVal hSpace As Integer)
        ' Packs the height into the high word and the width, masked to 16 bits, into the low word.
        ' For example, wSpace 100 and hSpace 80 give 80*65536 Or 100 = 5242980.
        Dim space As Long = CLng((hSpace * 65536) Or (wSpace And 65535))
        ' PostMessage only queues the message, so the new spacing takes effect when the list view
        ' next processes its message queue.
        PostMessage(hwnd, LVM_SETICONSPACING, IntPtr.Zero, space)
    End Sub

    ''' <summary>
    ''' Clicks on the background close the report and function menus. When ImmerAngemeldet names an
    ''' operator, that operator's first code is placed in the buffer and evaluated, which logs them
    ''' in without typing.
    ''' </summary>
    Private Sub frm_hauptform_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, Panel_Oben.Click, Panel_Uhrzeit.Click, lbl_status.Click, lbl_datum.Click, Panel_Tastenfeld.Click
        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False
        If My.Settings.ImmerAngemeldet > 0 Then
            BedienerIndex = My.Settings.ImmerAngemeldet
            TastaturPuffer.Clear()
            TastaturPuffer.Append(Bediener(My.Settings.ImmerAngemeldet).AnmeldeCode1)
            Tastaturpufferauswerten()
        End If
        ' Table plan 1 uses the manual table list panel, so it is shown again after a background
        ' click.
        If WelcherTischPlanIstAktiv = 1 Then
            Panel_TischlisteManuell.Visible = True
        End If
    End Sub

    Private Sub frm_hauptform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Sends the same "#", "#" pair to KundenAnzeigeAusgabe that Load and the Escape key send.
        KundenAnzeigeAusgabe("#", "#")

        ' A close that neither the user nor the owner form started (for example a Windows
        ' shutdown) sets SettingsNichtMehrSpeichern and logs the reason. The settings save at the
        ' end of this handler still runs in that case.
        If e.CloseReason <> CloseReason.UserClosing And e.CloseReason <> CloseReason.FormOwnerClosing Then
            SettingsNichtMehrSpeichern = True
            ErrorLog("Schließen erzwungen durch: " & e.CloseReason.ToString, False)
        End If
        KundenNummerDerzeitAngemeldet = ""

        Panel_Kundenkarte.Visible = False

        Dim BenutzerBerechtigt As Boolean
        ' With Beendenberechtigung set, closing needs a code. Empty input cancels the close at
        ' once and skips the geometry save below.
        If My.Settings.Beendenberechtigung Then

            Dim Eingabe As String = InputboxSelf("Nur Benutzer mit Managerberechtigung oder Sonderberechtigung 3 dürfen TorleVia FlexX beenden! Bitte melden Sie sich an um TorleVia FlexX PRO zu beenden!", "Berechtigung zum Beenden erforderlich", "", False)

            If Eingabe = "" Then
                e.Cancel = True
                Exit Sub
            End If

            ' Checks operators 1 to 200 against all three of their codes. A match on an operator
            ' without manager or Sonderberechtigung3 rights does not stop the loop, so a later
            ' operator with the same code can still authorise the close.
            For n = 1 To 200
                If Bediener(n).AnmeldeCode1 = Eingabe Or Bediener(n).AnmeldeCode2 = Eingabe Or Bediener(n).AnmeldeCode3 = Eingabe Then
                    If Bediener(n).IstNurManager Or Bediener(n).Sonderberechtigung3 Then
                        BenutzerBerechtigt = True
                        Exit For
                    End If
                End If
            Next

            ' The serial port is closed only when the close goes ahead, so the waiter lock keeps
            ' working after a refused attempt.
            If BenutzerBerechtigt Then
                If SerialPort1.IsOpen Then
                    SerialPort1.Close()
                End If
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If
            e.Cancel = False
        End If

        ' Runs whether or not the close was cancelled. WindowState is stored as its enum number
        ' (Normal 0, Minimized 1, Maximized 2), which is what the Select Case in Load reads back.
        My.Settings.Fensterbreite = Me.Width
        My.Settings.Fensterhoehe = Me.Height
        My.Settings.FensterPosLeft = Me.Left
        My.Settings.FensterPosTop = Me.Top
        My.Settings.FensterMaximiert = Me.WindowState
        My.Settings.Save()

    End Sub

    Private Sub frm_hauptform_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Warns on every key press while Caps Lock is on, so one login attempt can raise several
        ' messages.
        If My.Computer.Keyboard.CapsLock Then
            MessageboxSelf("Die Umschalttaste (Großbuchstaben) ist gedrückt - bitte deaktivieren!", "Umschalttaste gedrückt", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Marking Alt+F4 as handled keeps the key combination from being passed on from this
        ' event.
        If (e.KeyCode = Keys.F4 And e.Alt = True) Then
            e.Handled = True 'ALT + F4 blockieren
        End If
    End Sub

    Private Sub frm_hauptform_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim Anzeige As String
        ' Control characters such as Enter, Escape and Backspace are not stored; KeyUp acts on
        ' Enter and Escape instead.
        If Not Char.IsControl(e.KeyChar) Then
            TastaturPuffer.Append(e.KeyChar)
        End If
        ' Discards everything once the buffer passes 99 characters, so runaway input starts over
        ' rather than growing.
        If TastaturPuffer.Length > 99 Then
            TastaturPuffer.Clear()
        End If

        ' Shows one "x" per buffered character, e.g. four digits display "xxxx", so codes are
        ' never shown in clear.
        Anzeige = New String("x"c, TastaturPuffer.Length)
        lbl_status.Text = If(Anzeige, "")
    End Sub

    Private Sub frm_hauptform_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        ' KeyUp runs after KeyPress has appended the character, so input reaching exactly 16
        ' characters is evaluated without an Enter key.
        If e.KeyCode = Keys.Enter Or TastaturPuffer.Length = 16 Then
            Tastaturpufferauswerten()
        ElseIf e.KeyCode = Keys.Escape Then
            TastaturPuffer.Clear()
            KundenNummerDerzeitAngemeldet = ""
            Panel_Kundenkarte.Visible = False
            LoescheLabelArray()
            BedienerIndex = 0
            Picture_Fingerprint.Visible = False
            BenutzerAbmeldenTischUebersicht()
            btn_focus.Focus()
            KundenAnzeigeAusgabe("#", "#")
        Else
        End If
    End Sub

    Public Sub ZeichneWindows11Buttons()
        Dim ButtonStyle As FlatStyle
        ' Contains is an ordinal, case-sensitive check that Option Compare Text does not affect.
        ' Only an OS name containing "indows 11", with the opt-out setting off, gets the System
        ' style; every other case gets Popup.
        If My.Computer.Info.OSFullName.Contains("indows 11") And Not My.Settings.Windows11ButtonsNichtZeigen Then
            ButtonStyle = FlatStyle.System
        Else
            ButtonStyle = FlatStyle.Popup
        End If

        btn_1.FlatStyle = ButtonStyle
        btn_2.FlatStyle = ButtonStyle
        btn_3.FlatStyle = ButtonStyle
        btn_4.FlatStyle = ButtonStyle
        btn_5.FlatStyle = ButtonStyle
        btn_6.FlatStyle = ButtonStyle
        btn_7.FlatStyle = ButtonStyle
        btn_8.FlatStyle = ButtonStyle
        btn_9.FlatStyle = ButtonStyle
        btn_0.FlatStyle = ButtonStyle
        btn_Ok.FlatStyle = ButtonStyle
        btn_benutzer1.FlatStyle = ButtonStyle
        btn_benutzer2.FlatStyle = ButtonStyle
        btn_benutzer3.FlatStyle = ButtonStyle
        btn_benutzer4.FlatStyle = ButtonStyle
        btn_benutzer5.FlatStyle = ButtonStyle
        btn_benutzer6.FlatStyle = ButtonStyle
        btn_benutzer7.FlatStyle = ButtonStyle
        btn_benutzer8.FlatStyle = ButtonStyle
        Button_offenetische.FlatStyle = ButtonStyle

        Button_Plan1.FlatStyle = ButtonStyle
        Button_Plan2.FlatStyle = ButtonStyle
        Button_Plan3.FlatStyle = ButtonStyle
        Button_Plan4.FlatStyle = ButtonStyle
        Button_Plan5.FlatStyle = ButtonStyle
        Button_Abmelden.FlatStyle = ButtonStyle
        Button_Berichte.FlatStyle = ButtonStyle
        Button_Funktionen.FlatStyle = ButtonStyle

    End Sub
    Public Sub LadeHinterGrundBilderInSpeicher()
        ' The setting is upper-cased first, so "none", "Weiss" and "WHITE" all dispose the cached
        ' image and load nothing new. An empty value or "1" uses built-in background 1.
        Select Case My.Settings.Hintergrundbild.ToUpper
            Case "NONE", "WEISS", "WHITE"
                If HintergrundBildImSpeicher IsNot Nothing Then
                    HintergrundBildImSpeicher.Dispose()
                End If

            Case "1", ""
                HintergrundBildImSpeicher = My.Resources.BFP_Background1

            Case "2"
                HintergrundBildImSpeicher = My.Resources.BFP_Background2

            Case "3"
                HintergrundBildImSpeicher = My.Resources.BFP_Background3

            ' Any other value is treated as a file path. If loading fails, the error is logged and
            ' the user warned, and HintergrundBildImSpeicher keeps whatever it held before.
            Case Else
                Try
                    If My.Settings.Hintergrundbild <> "" Then
                        HintergrundBildImSpeicher = System.Drawing.Image.FromFile(My.Settings.Hintergrundbild)
                    Else
                        HintergrundBildImSpeicher = My.Resources.BFP_Background1
                    End If
                Catch
                    ErrorLog(My.Settings.Hintergrundbild & " kann nicht geladen werden", False)
                    MessageboxSelf("Das Hintergrundbild '" & My.Settings.Hintergrundbild & "' konnte nicht geladen werden. Überprüfen Sie den Dateipfad und das Dateiformat.", "Dateifehler oder Zugriffsfehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
        End Select
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each merge port button is shown only when its printer setting is not empty.
        If My.Settings.MergePortBestellZetteldrucker1 <> "" Then
            Button_MergePortBestellzettel1.Visible = True
        Else
            Button_MergePortBestellzettel1.Visible = False
        End If

        If My.Settings.MergePortBestellZetteldrucker2 <> "" Then
            Button_MergePortBestellzettel2.Visible = True
        Else
            Button_MergePortBestellzettel2.Visible = False
        End If

        ZeichneWindows11Buttons()

        ' Clamps the saved position into the working area and enforces a minimum size. For
        ' example, a saved left of -8 becomes 0, and a saved width of 800 becomes 1024 because it
        ' is under 900.
        If My.Settings.FensterPosLeft < 0 Then My.Settings.FensterPosLeft = 0
        If My.Settings.FensterPosTop < 0 Then My.Settings.FensterPosTop = 0
        If My.Settings.FensterPosLeft > My.Computer.Screen.WorkingArea.Width Then My.Settings.FensterPosLeft = 0
        If My.Settings.FensterPosTop > My.Computer.Screen.WorkingArea.Height Then My.Settings.FensterPosTop = 0
        If My.Settings.Fensterbreite < 900 Then My.Settings.Fensterbreite = 1024
        If My.Settings.Fensterhoehe < 700 Then My.Settings.Fensterhoehe = 768

        ' A saved value of 1 (minimized) restores as a normal window. Only 2 maximizes, and any
        ' other number leaves the window state untouched.
        Select Case My.Settings.FensterMaximiert
            Case 0, 1
                Me.WindowState = FormWindowState.Normal
                Me.Left = My.Settings.FensterPosLeft
                Me.Top = My.Settings.FensterPosTop
                Me.Width = My.Settings.Fensterbreite
                Me.Height = My.Settings.Fensterhoehe
            Case 2
                Me.WindowState = FormWindowState.Maximized
        End Select

        LadeHinterGrundBilderInSpeicher()

        Panel_TischlisteManuell.BackColor = Color.White

        Button_Plan1.Text = Tischplan(1).Beschriftung
        Button_Plan2.Text = Tischplan(2).Beschriftung
        Button_Plan3.Text = Tischplan(3).Beschriftung
        Button_Plan4.Text = Tischplan(4).Beschriftung
        Button_Plan5.Text = Tischplan(5).Beschriftung

        ' A plan button whose Tischplan label is empty is hidden.
        If Tischplan(1).Beschriftung = "" Then
            Button_Plan1.Visible = False
        Else
            Button_Plan1.Visible = True
        End If
        If Tischplan(2).Beschriftung = "" Then
            Button_Plan2.Visible = False
        Else
            Button_Plan2.Visible = True
        End If
        If Tischplan(3).Beschriftung = "" Then
            Button_Plan3.Visible = False
        Else
            Button_Plan3.Visible = True
        End If
        If Tischplan(4).Beschriftung = "" Then
            Button_Plan4.Visible = False
        Else
            Button_Plan4.Visible = True
        End If
        If Tischplan(5).Beschriftung = "" Then
            Button_Plan5.Visible = False
        Else
            Button_Plan5.Visible = True
        End If

        LadeTischplanBilder()

        If My.Settings.DualDisplayAktiv = True And frm_Dualdisplay.Visible = False Then
            frm_Dualdisplay.Show()
            frm_Dualdisplay.LoescheBuchungen()
        End If

        ' Read after the window state and size are applied. The border size is the outer size
        ' minus the client size, e.g. width 1024 with client width 1008 gives 16.
        BildschirmaufloesungX = Me.ClientSize.Width
        BildschirmaufloesungY = Me.ClientSize.Height

        BildschirmXBorderSize = Me.Width - BildschirmaufloesungX
        BildschirmYBorderSize = Me.Height - BildschirmaufloesungY

        BildflaecheX = Me.Width
        BildflaecheY = Me.Height

        ' For EFSTA_Land 0 the module icon is shown, swapped to the error image when
        ' EFSTA_NichtGefunden is set. Land 2 only swaps in the DE image and leaves Visible as the
        ' designer set it.
        If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 0 Then
            If EFSTA_NichtGefunden Then
                PictureBox_Fiskalmodul.Image = My.Resources.SmartCard25ERR
                PictureBox_Fiskalmodul.Visible = True
            Else
                PictureBox_Fiskalmodul.Visible = True
            End If
        ElseIf My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then
            PictureBox_Fiskalmodul.Image = My.Resources.SmartCard25DE
        Else
            PictureBox_Fiskalmodul.Visible = False
        End If

        ' "/" gives a Double, which VB rounds to the nearest Integer when assigning Left and Top.
        Panel_Kundenkarte.Left = Me.Width / 2 - Panel_Kundenkarte.Width / 2
        Panel_Kundenkarte.Top = Me.Height / 2 - Panel_Kundenkarte.Height / 2

        ' The keypad width depends on the quick-login buttons, so
        ' ZeigeBedienerSchnellAnmeldeTasten must run before the checks below. The width is 334
        ' with none, 610 if btn_benutzer1 is visible and 852 if btn_benutzer5 is visible.
        Panel_Tastenfeld.Height = 345
        If My.Settings.SchnelleBenutzerumschaltung Then
            ZeigeBedienerSchnellAnmeldeTasten()
        End If

        Panel_Tastenfeld.Width = 334
        If btn_benutzer1.Visible Then
            Panel_Tastenfeld.Width = 610
        End If
        If btn_benutzer5.Visible Then
            Panel_Tastenfeld.Width = 852
        End If
        Panel_Tastenfeld.Left = Me.Width / 2 - Panel_Tastenfeld.Width / 2
        Panel_Tastenfeld.Top = Me.Height / 2 - Panel_Tastenfeld.Height / 2

        ' Day and month names follow the current thread culture.
        lbl_datum.Text = Date.Now.ToString("dddd, dd. MMMM yyyy") & " | " & Date.Now.ToString("HH:mm:ss")

        ' The lower panel stays disabled until a login runs ButtonsVonPanelStartAnzeigen.
        Panel_Unten_Mitte.Enabled = False
        ShowBackGroundImage()

        ErstelleTischButtons()

        OeffneComPortKellnerschloss()

        Dim TestNummer As String = Bediener(1).AnmeldeCode2
        If TestNummer = "" Then
            TestNummer = Bediener(1).AnmeldeCode1
        End If
        If TestNummer = "" Then
            TestNummer = Bediener(1).AnmeldeCode3
        End If

        ' DemoModus takes the result of PruefeDongle before the title and the licence expiry are
        ' evaluated.
        DemoModus = PruefeDongle()
        ZeigeFensterTitelMain()
        PruefeAblaufDerLizenz()

        ' Called directly so the panels are laid out once before the first real resize event.
        Me.frm_hauptform_Resize(sender, e)

        KundenAnzeigeAusgabe("#", "#")

        ' With the merge port active, the top panel is widened and the layout redone. The tick
        ' handler is called once by hand so its first run does not wait a full timer interval.
        If My.Settings.MergePortAktiv Then
            Panel_ObenMitte.Width = 442
            Me.frm_hauptform_Resize(sender, e)
            Timer_Mergeport.Enabled = True
            Timer_Mergeport_Tick(sender, e)
            Timer_Mergeport.Start()
        Else
            Panel_ObenMitte.Width = 383
        End If
    End Sub
    Sub OeffneComPortKellnerschloss()
        If RS232_Kellnerschloss = True Then
            ' SerialPort does not allow PortName to change while the port is open, so an open port
            ' is closed before it is reconfigured as 8 data bits, no parity and one stop bit.
            If SerialPort1.IsOpen Then
                SerialPort1.Close()
            End If

            With SerialPort1
                .BaudRate = RS232_Baudrate
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .Parity = IO.Ports.Parity.None
                .PortName = RS232_Comport
            End With

            Try
                SerialPort1.Open()
                ' The port settings are saved only after the port has opened. On failure the
                ' waiter lock is switched off in both the global and the saved settings, and its
                ' test button in the setup form is disabled.
                My.Settings.RS232_Kellnerschloss = RS232_Kellnerschloss
                My.Settings.RS232_Baudrate = RS232_Baudrate
                My.Settings.RS232_ComPort = RS232_Comport
                My.Settings.Save()

            Catch
                MsgBox("Fehler beim Öffnen des COM-Ports " & RS232_Comport & " bei der Baudrate " & RS232_Baudrate & " " & vbCrLf & Err.Description & vbCrLf & "Das Kellnerschloss wird deaktiviert!")
                frm_BenutzerSetup.btn_aktivierenUndTest.Enabled = False
                My.Settings.RS232_Kellnerschloss = False
                RS232_Kellnerschloss = False
                My.Settings.Save()
            End Try

        End If
    End Sub
    Public Sub ButtonsVonPanelStartAnzeigen()
        Panel_Tastenfeld.Visible = False
        ' The logout button shows the operator's name and gets the clock image when
        ' IstZeiterfassungAngemeldet is true for BedienerIndex, so BedienerIndex must already be
        ' set.
        Button_Abmelden.Text = Bediener(BedienerIndex).Name & vbNewLine & "abmelden"
        If IstZeiterfassungAngemeldet(BedienerIndex) Then
            Button_Abmelden.Image = My.Resources.uhrschwarz12
        Else
            Button_Abmelden.Image = Nothing
        End If


        Button_Abmelden.Enabled = True
        btn_focus.Focus()
        lbl_status.Text = ""
        Panel_Unten_Mitte.Enabled = True
        Panel_Berichte.Enabled = True
        Panel_Funktionen.Enabled = True

        ' Plan buttons take their configured colours while someone is logged in and turn back to
        ' white in ButtonsVonPanelStartAusblenden.
        Button_Plan1.BackColor = Tischplan(1).buttonColor
        Button_Plan2.BackColor = Tischplan(2).buttonColor
        Button_Plan3.BackColor = Tischplan(3).buttonColor
        Button_Plan4.BackColor = Tischplan(4).buttonColor
        Button_Plan5.BackColor = Tischplan(5).buttonColor

        Button_Abmelden.BackColor = Color.FromArgb(64, 64, 64)
    End Sub
    Public Sub ButtonsVonPanelStartAusblenden()
        ' Reverses ButtonsVonPanelStartAnzeigen: it shows the keypad again and disables the menus
        ' and the lower panel until the next login.
        AlleTischPlanButtonsFettEntfernen()
        Panel_Tastenfeld.Visible = True
        Button_Abmelden.Text = "bitte anmelden"
        Button_Abmelden.Image = Nothing
        Button_Abmelden.Enabled = False
        btn_focus.Focus()
        lbl_status.Text = ""
        Panel_Berichte.Enabled = False
        Panel_Funktionen.Enabled = False

        Button_Plan1.BackColor = Color.White
        Button_Plan2.BackColor = Color.White
        Button_Plan3.BackColor = Color.White
        Button_Plan4.BackColor = Color.White
        Button_Plan5.BackColor = Color.White

        Button_Abmelden.BackColor = Color.LightGray

        Panel_Unten_Mitte.Enabled = False
    End Sub
    ''' <summary>
    ''' Returns the table number of the first active element with a number above 0 whose rectangle
    ''' strictly contains the point, or 0 if there is none. With links 100 and breite 50, x of 100
    ''' or 150 misses and 101 to 149 hits; where elements overlap, the lowest index wins.
    ''' </summary>
    Function ErmittleTischAusKoordinaten(ByVal x As Integer, ByVal y As Integer) As Integer
        Dim n As Integer

        For n = 1 To 200
            If TischplanElemente(n).Aktiv And TischplanElemente(n).Tischnummer > 0 Then
                If x > TischplanElemente(n).links And x < TischplanElemente(n).links + TischplanElemente(n).breite And y > TischplanElemente(n).oben And y < TischplanElemente(n).oben + TischplanElemente(n).hoehe Then
                    Return TischplanElemente(n).Tischnummer
                End If
            End If
        Next

        Return 0

    End Function
    Private Sub btn_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1.Click
        Dim Anzeige As String

        ' Appends the digit and moves focus to btn_focus, then shows the masked length the same
        ' way as KeyPress.
        TastaturPuffer.Append("1"c)
        btn_focus.Focus()

        Anzeige = New String("x"c, TastaturPuffer.Length)
        lbl_status.Text = If(Anzeige, "")
    End Sub

    Private Sub btn_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Ok.Click
        Panel_Berichte.Visible = False
        Panel_Funktionen.Visible = False

        ' Unlike the background click, the always-logged-in operator is used only when nothing has
        ' been typed, so an entered code still takes priority.
        If My.Settings.ImmerAngemeldet > 0 And TastaturPuffer.Length = 0 Then
            BedienerIndex = My.Settings.ImmerAngemeldet
            TastaturPuffer.Clear()
            TastaturPuffer.Append(Bediener(My.Settings.ImmerAngemeldet).AnmeldeCode1)
        End If

        Tastaturpufferauswerten()
        btn_focus.Focus()
        ' On table plan 1 the table number label is cleared and focused, ready for a table number
        ' to be typed.
        If WelcherTischPlanIstAktiv = 1 Then
            Label_Tischnummer.Text = ""
            Label_Tischnummer.Focus()
        Else
            btn_focus.Focus()
        End If

    End Sub
End Class
