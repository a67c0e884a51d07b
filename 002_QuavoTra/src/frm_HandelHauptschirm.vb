' Runs the retail-mode main screen: ten booking tiles, function buttons and an article-info
' overlay, gated by the logged-in operator. Keystrokes collect in the shared TastaturPuffer, and
' Tastaturpufferauswerten evaluates them on Enter. The login and logout buttons reuse that path by
' filling the buffer and sending Enter. Tile clicks go through OeffneBuchung, which shifts the
' tile number by TischnNummernOffsetHandelsModus, locks that table and opens the booking dialog.
' ZeigeInhaltVonTisch1Bis6 reloads table state and recolors the tiles after every dialog and on
' each Timer1 tick, and Timer1 is stopped while modal dialogs are open.
Option Compare Text
Option Strict On
Option Explicit On
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Drawing2D

Public Class frm_HandelHauptschirm
    ''' <summary>
    ''' Set to True when the register lock dialog is opened from btn_KasseSperren.
    ''' </summary>
    Dim KommtVonGesperrt As Boolean = False
    ''' <summary>
    ''' Built once when the form object is created. Timer_Uhrzeit_Tick rebuilds it from the current
    ''' time and compares it with the clock label, so the label is only rewritten when the text
    ''' actually changes.
    ''' </summary>
    Dim UhrzeitString As String = Now.ToLongDateString & " " & Now.ToShortTimeString

    ''' <summary>
    ''' Win32 call that moves the mouse pointer to absolute screen coordinates; the Activated
    ''' handler uses it.
    ''' </summary>
    Private Declare Function SetCursorPos Lib "user32.dll" (ByVal x As Integer, ByVal y As Integer) As Boolean

    ''' <summary>
    ''' Each tile handler first draws a red frame directly on the button as immediate feedback, then
    ''' opens the booking for its fixed tile number. The frame is drawn outside the Paint cycle, so
    ''' the next repaint of the tile removes it.
    ''' </summary>
    Private Sub btn_Kunde1_Mouseup(sender As Object, e As EventArgs) Handles btn_Kunde1.MouseUp
        Dim myButton As Button = CType(sender, Button)
        ZeichneRotenRahmen(myButton)
        OeffneBuchung(1)
    End Sub
    ''' <summary>
    ''' Opens the booking dialog for tile Tnum. The table actually used is Tnum plus
    ''' TischnNummernOffsetHandelsModus, so with an offset of 100, tile 3 books table 103. It
    ''' returns at once when EFSTA_NichtGefunden is set or no operator is logged in (BedienerIndex
    ''' 0). Every path that passes those two checks ends by re-enabling Timer1.
    ''' </summary>
    Public Sub OeffneBuchung(ByVal Tnum As Integer)
        'Tisch auswählen für handelskasse
        ComboBox_weiterekunden.Visible = False
        If EFSTA_NichtGefunden Then
            MessageboxSelf("Ohne EFSTA Fiskalverbindung ist keine Buchung möglich. Bitte prüfen Sie die Einstellungen und den EFR Windows Dienst!", "Buchen nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If BedienerIndex = 0 Then Exit Sub
        ' Stops the periodic tile refresh and the end-of-day check in Timer1_Tick while the modal
        ' booking dialog is open.
        Timer1.Enabled = False
        Tischnummer = Tnum + My.Settings.TischnNummernOffsetHandelsModus
        ' Re-entry loop: each pass locks a table and shows the booking dialog once. The loop
        ' repeats as long as AutomatischerWiedereinstiegTischnummer is non-zero after the dialog
        ' returns and the tiles are refreshed.
        Do
            ' Cleared before each pass. If it is True when the dialog returns, the automatic
            ' re-entry setting is ignored for that pass.
            KeinAutomatischerWiedereinstieg = False
            SperreTischNummer(Tischnummer, True, "")
            ' The current window size, position and state are written to My.Settings before every
            ' booking dialog; these are the same values FormClosing saves.
            My.Settings.Fensterbreite = Me.Width
            My.Settings.Fensterhoehe = Me.Height
            My.Settings.FensterPosLeft = Me.Left
            My.Settings.FensterPosTop = Me.Top
            My.Settings.FensterMaximiert = CInt(Me.WindowState)
            frm_buchen.ShowDialog()
            ' With automatic re-entry enabled and not suppressed during the dialog, the table just
            ' booked becomes the re-entry target, which keeps the loop running.
            If My.Settings.AutomatischerWiedereinstieg And Not KeinAutomatischerWiedereinstieg Then AutomatischerWiedereinstiegTischnummer = Tischnummer
            ' While another pass is pending, the main screen stays hidden between the two booking
            ' dialogs; otherwise it is shown again.
            If AutomatischerWiedereinstiegTischnummer <> 0 Then
                'Falls Wiedereinstieg ausgelöst, buchen erneut aufrufen.. 
                Me.Visible = False
            Else
                Me.Visible = True
            End If
            ' Reloads tile captions and colors from the table database after every dialog, whether
            ' or not the loop continues.
            ZeigeInhaltVonTisch1Bis6()

            ' Same test as after the dialog, repeated after the refresh. It can only change
            ' anything if the target is still 0 at this point.
            If AutomatischerWiedereinstiegTischnummer = 0 And My.Settings.AutomatischerWiedereinstieg And Not KeinAutomatischerWiedereinstieg Then AutomatischerWiedereinstiegTischnummer = Tischnummer

            If AutomatischerWiedereinstiegTischnummer = 0 Then Exit Do 'Wiedereinstieg nicht ausgelöst
            ' Locks the re-entry table before the next pass. The top of the loop then locks
            ' Tischnummer again.
            SperreTischNummer(AutomatischerWiedereinstiegTischnummer, True, "")
        Loop
        ' Automatic logout applies only when no permanently logged-in operator is configured
        ' (ImmerAngemeldet 0) and the auto-logout setting is on.
        If My.Settings.ImmerAngemeldet = 0 And My.Settings.BenutzerAutomatischAbmelden Then
            BedienerIndex = 0
        End If
        ' Logged out: the code 000000 goes into the buffer and Enter is sent, the same sequence
        ' btn_abmelden_MouseUp uses. Enter is the key on which frm_HandelHauptschirm_KeyUp
        ' evaluates the buffer. The tile panel is then disabled and the code box emptied and
        ' focused.
        If BedienerIndex = 0 Then
            TastaturPuffer.Clear()
            TastaturPuffer.Append("000000")
            SendKeys.SendWait("{ENTER}")
            ZeigeInhaltVonTisch1Bis6()
            Panel_Mitte.Enabled = False
            TextBox_Code.Focus()
            TextBox_Code.Text = ""
        End If
        Timer1.Enabled = True
    End Sub

    Private Sub btn_Kunde2_MouseUp(sender As Object, e As EventArgs) Handles btn_Kunde2.MouseUp
        Dim myButton As Button = CType(sender, Button)
        ZeichneRotenRahmen(myButton)
        OeffneBuchung(2)
    End Sub

    Private Sub btn_Kunde3_MouseUp(sender As Object, e As EventArgs) Handles btn_Kunde3.MouseUp
        Dim myButton As Button = CType(sender, Button)
        ZeichneRotenRahmen(myButton)
        OeffneBuchung(3)
    End Sub

    Private Sub btn_Kunde4_MouseUp(sender As Object, e As EventArgs) Handles btn_Kunde4.MouseUp
        Dim myButton As Button = CType(sender, Button)
        ZeichneRotenRahmen(myButton)
        OeffneBuchung(4)
    End Sub

    Private Sub btn_Kunde5_MouseUp(sender As Object, e As EventArgs) Handles btn_Kunde5.MouseUp
        Dim myButton As Button = CType(sender, Button)
        ZeichneRotenRahmen(myButton)
        OeffneBuchung(5)
    End Sub

    Private Sub btn_Kunde6_MouseUp(sender As Object, e As EventArgs) Handles btn_Kunde6.MouseUp
        Dim myButton As Button = CType(sender, Button)
        ZeichneRotenRahmen(myButton)
        OeffneBuchung(6)
    End Sub

    Private Sub btn_Kunde7_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_Kunde7.MouseUp
        Dim myButton As Button = CType(sender, Button)
        ZeichneRotenRahmen(myButton)
        OeffneBuchung(7)
    End Sub

    Private Sub btn_Kunde8_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_Kunde8.MouseUp
        Dim myButton As Button = CType(sender, Button)
        ZeichneRotenRahmen(myButton)
        OeffneBuchung(8)
    End Sub

    Private Sub btn_Kunde9_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_Kunde9.MouseUp
        Dim myButton As Button = CType(sender, Button)
        ZeichneRotenRahmen(myButton)
        OeffneBuchung(9)
    End Sub

    ''' <summary>
    ''' Each time the form becomes active, the pointer moves to 10 pixels right of and below the
    ''' form's top-left corner. Left and Top of a top-level form are screen coordinates, which is
    ''' what SetCursorPos expects.
    ''' </summary>
    Private Sub frm_HandelHauptschirm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        SetCursorPos(Me.Left + 10, Me.Top + 10)
    End Sub

    ''' <summary>
    ''' Saves window geometry on every close. A close not started by the user or the owner form, for
    ''' example a Windows shutdown or the task manager, first sets SettingsNichtMehrSpeichern and
    ''' logs the close reason.
    ''' </summary>
    Private Sub frm_HandelHauptschirm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears the article number left behind by the last article lookup.
        GlobalSuchArtikel = ""
        If e.CloseReason <> CloseReason.UserClosing And e.CloseReason <> CloseReason.FormOwnerClosing Then
            SettingsNichtMehrSpeichern = True
            ErrorLog("Schließen erzwungen durch: " & e.CloseReason.ToString, False)
        End If

        My.Settings.Fensterbreite = Me.Width
        My.Settings.Fensterhoehe = Me.Height
        My.Settings.FensterPosLeft = Me.Left
        My.Settings.FensterPosTop = Me.Top
        ' Stored as the integer value of FormWindowState: 0 Normal, 1 Minimized, 2 Maximized. Load
        ' restores both 0 and 1 as a normal window.
        My.Settings.FensterMaximiert = CInt(Me.WindowState)
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Collects every printable character typed on the form into the shared buffer. Control
    ''' characters such as Enter and Escape are left to KeyUp. All input is ignored while the exit
    ''' prompt is open (IstInBeenden).
    ''' </summary>
    Private Sub frm_HandelHauptschirm_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If IstInBeenden Then Exit Sub
        If Not Char.IsControl(e.KeyChar) Then TastaturPuffer.Append(e.KeyChar)
        ' Overflow guard: the character that brings the buffer to 100 characters triggers a Clear,
        ' so all 100 are dropped and collection starts over.
        If (TastaturPuffer.Length > 99) Then TastaturPuffer.Clear()
    End Sub

    ''' <summary>
    ''' Any key release hides the fingerprint image. Enter evaluates the buffer collected by
    ''' KeyPress, and Escape discards it.
    ''' </summary>
    Private Sub frm_HandelHauptschirm_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If IstInBeenden Then Exit Sub
        Picture_Fingerprint.Visible = False
        If e.KeyCode = Keys.Enter Then
            TextBox_Code.Text = ""
            Tastaturpufferauswerten()
        ElseIf e.KeyCode = Keys.Escape Then
            TastaturPuffer.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Evaluates the collected keyboard input, classified by PruefeTastaturEingabe: 1 is an
    ''' operator code, 2 a logout, 3 a customer card read into KundenListe(1), and anything else is
    ''' treated as an article number or EAN. The buffer is cleared after every evaluation, and an
    ''' empty buffer does nothing.
    ''' </summary>
    Public Sub Tastaturpufferauswerten()
        If TastaturPuffer.Length > 0 Then
            Select Case PruefeTastaturEingabe(TastaturPuffer.ToString)
                ' Login: unlocks the tile panel, shows the logout button labelled with the
                ' operator's name and hides the code entry.
                Case 1 'Bedienercode erkannt
                    Panel_Mitte.Enabled = True
                    ZeigeInhaltVonTisch1Bis6()
                    btn_anmelden.Visible = False
                    btn_abmelden.Visible = True
                    btn_abmelden.Text = Bediener(BedienerIndex).Name & " abmelden"
                    TextBox_Code.Focus()
                    TextBox_Code.Text = ""
                    ' The back-office button's caption and availability follow the operator's
                    ' rights. The checks run in this order, so ManagerRecht wins. An operator with
                    ' both Sonderberechtigung3 and ManagerRecht sees Administration. With only
                    ' Sonderberechtigung3 the caption is Assistent, and with neither right the
                    ' button is disabled.
                    If Bediener(BedienerIndex).Sonderberechtigung3 = False And Bediener(BedienerIndex).ManagerRecht = False Then
                        btn_Backoffice.Text = " Administration"
                        btn_Backoffice.Enabled = False
                    End If
                    If Bediener(BedienerIndex).Sonderberechtigung3 Then
                        btn_Backoffice.Text = " Assistent"  'Assistent
                        btn_Backoffice.Enabled = True
                    End If
                    If Bediener(BedienerIndex).ManagerRecht Then
                        btn_Backoffice.Text = " Administration"  'Admin
                        btn_Backoffice.Enabled = True
                    End If
                    lbl_berechtigung.Visible = False
                    TextBox_Code.Visible = False
                    PictureBox_Maxerl.Visible = False
                    Button_Focus.Focus()
                Case 2 'abmelden
                    ' Logout: the tile panel is locked before the refresh, so
                    ' ZeigeInhaltVonTisch1Bis6 greys all tiles. The back-office button is enabled
                    ' again for the next login.
                    Panel_Mitte.Enabled = False
                    ZeigeInhaltVonTisch1Bis6()
                    btn_abmelden.Text = "kein Benutzer angemeldet"
                    TextBox_Code.Focus()
                    TextBox_Code.Text = ""
                    Picture_Fingerprint.Visible = False
                    btn_Backoffice.Text = " Administration"  'Admin
                    btn_Backoffice.Enabled = True
                    btn_anmelden.Visible = True
                    btn_abmelden.Visible = False
                    lbl_berechtigung.Visible = True
                    TextBox_Code.Visible = True
                    PictureBox_Maxerl.Visible = True
                    Button_Focus.Focus()
                Case 3 'kundenkarte gelesen
                    TextBox_Code.Focus()
                    TextBox_Code.Text = ""
                    ' Shows the customer found for the card, taken from the first KundenListe
                    ' entry. Points are shown without decimals; balance and credit limit with two.
                    Dim meldung As String = ""
                    meldung = meldung & "Kundenkartennummer: " & KundenListe(1).Kartennummer & vbCrLf
                    meldung = meldung & "Kundennummer: " & KundenListe(1).Kundennummer & vbCrLf
                    meldung = meldung & "Name: " & KundenListe(1).Anrede & " " & KundenListe(1).Titel & " " & KundenListe(1).Vorname & " " & KundenListe(1).Nachname & " " & vbCrLf
                    meldung = meldung & "Firma: " & KundenListe(1).Firma & vbCrLf & vbCrLf
                    meldung = meldung & "Punktestand: " & FormatNumber(KundenListe(1).Punktestand, 0) & vbCrLf
                    meldung = meldung & "Kontostand: " & FormatNumber(KundenListe(1).Kontostand, 2) & vbCrLf
                    meldung = meldung & "Kontorahmen: " & FormatNumber(KundenListe(1).Kredithoehe, 2) & vbCrLf
                    MessageboxSelf(meldung, "Kundenkarte erkannt", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Button_Focus.Focus()
                ' Any other input becomes an article lookup, but only while the article-info panel
                ' is hidden. When the panel is open, the input is simply discarded by the Clear
                ' below.
                Case Else
                    'Artikelsuche bringen!
                    If Panel_Artikelinfo.Visible = False Then
                        textbox_Artikelsuche.Text = TastaturPuffer.ToString
                        Artikelsuche()
                    End If
            End Select
            TastaturPuffer.Clear()
        Else
            'nichts im Puffer
        End If
    End Sub

    ''' <summary>
    ''' Exit button. With Beendenberechtigung set, exiting needs the code of an operator with
    ''' IstNurManager or Sonderberechtigung3; without that setting the form closes directly.
    ''' </summary>
    Private Sub btn_schließen_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_schließen.MouseUp
        If My.Settings.Beendenberechtigung Then
            ' Nur Benutzer mit Managerberechtigung oder Sonderberechtigung 3 dürfen Beenden
            IstInBeenden = True
            Dim NeueEingabe As String = InputboxSelf("Nur Benutzer mit Managerberechtigung oder Sonderberechtigung 3 dürfen TorleVia FlexX beenden! Bitte identifizieren Sie sich an um TorleVia FlexX zu beenden!", "Berechtigung zum Beenden erforderlich", "", False)
            If NeueEingabe = "" Then
                TastaturPuffer.Clear()
                IstInBeenden = False
                Exit Sub
            End If
            ' Scans operator slots 1 to 200 and compares the input with all three login codes of
            ' each. The first matching slot with enough rights closes the form and ends the scan.
            ' A matching slot without rights is skipped and the scan continues. Without any
            ' qualifying match the prompt simply returns to the main screen.
            Dim i As Integer = 1
            Do
                If Bediener(i).AnmeldeCode1 = NeueEingabe Or Bediener(i).AnmeldeCode2 = NeueEingabe Or Bediener(i).AnmeldeCode3 = NeueEingabe Then
                    'Bediener erkannt, jetzt prüfen ob Managerberechtigung!
                    If Bediener(i).IstNurManager Or Bediener(i).Sonderberechtigung3 Then
                        'Ja, Berechtigung vorhanden
                        Me.Close()
                        Exit Do
                    End If
                End If
                i = i + 1
            Loop While i < 201
            TastaturPuffer.Clear()
            IstInBeenden = False
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Back-office button with three cases. An operator with Sonderberechtigung3 but without
    ''' ManagerRecht gets the assistant menu. One with neither right gets an error message, and a
    ''' manager gets the full back office. NichtAufSchluesselReagieren is True and Timer1 is stopped
    ''' only while a dialog is shown.
    ''' </summary>
    Private Sub btn_Backoffice_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_Backoffice.MouseUp
        ComboBox_weiterekunden.Visible = False
        If Bediener(BedienerIndex).ManagerRecht = False And Bediener(BedienerIndex).Sonderberechtigung3 Then
            Timer1.Enabled = False
            NichtAufSchluesselReagieren = True
            FRM_AssistentenMenue.ShowDialog()
            Timer1.Enabled = True
            NichtAufSchluesselReagieren = False
        ElseIf Bediener(BedienerIndex).ManagerRecht = False And Bediener(BedienerIndex).Sonderberechtigung3 = False Then
            MessageboxSelf("Sie besitzen nicht die notwendigen Rechte um das Backoffice zu öffnen!", "Fehlende Rechte", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Timer1.Enabled = False
            NichtAufSchluesselReagieren = True
            frm_backoffice.ShowDialog()
            NichtAufSchluesselReagieren = False
            Timer1.Enabled = True
            ' After the back office closes, the code box gets focus and the tiles are reloaded
            ' from the table database.
            TextBox_Code.Focus()
            ZeigeInhaltVonTisch1Bis6()
        End If
    End Sub
    Private Sub btn_Backoffice_Click(sender As Object, e As EventArgs) Handles btn_Backoffice.Click

    End Sub

    ''' <summary>
    ''' Opens the article-info overlay centred in the client area and 15 pixels above centre. With a
    ''' 1024 x 768 client and a 600 x 400 panel it lands at 212, 169. A logged-in operator is
    ''' required.
    ''' </summary>
    Private Sub btn_Artikelinfo_MouseUp(sender As Object, e As EventArgs) Handles btn_Artikelinfo.MouseUp
        ComboBox_weiterekunden.Visible = False
        If BedienerIndex = 0 Then Exit Sub
        Timer1.Enabled = False

        Panel_Artikelinfo.Left = CInt((Me.ClientSize.Width - Panel_Artikelinfo.Width) / 2)
        Panel_Artikelinfo.Top = CInt((Me.ClientSize.Height - Panel_Artikelinfo.Height) / 2) - 15
        Panel_Artikelinfo.Visible = True
        textbox_Artikelsuche.Focus()
        Timer1.Enabled = True
        ZeigeInhaltVonTisch1Bis6()
    End Sub

    Private Sub btn_Tagesende_MarginChanged(sender As Object, e As EventArgs) Handles btn_Tagesende.MarginChanged

    End Sub

    ''' <summary>
    ''' Day-end button, requiring ManagerRecht or TagesAbschlussRecht. After the closing dialog, and
    ''' only if DatensicherungNachAbschluss is set, the operator is asked whether to back up the
    ''' data.
    ''' </summary>
    Private Sub Button5_MouseUp(sender As Object, e As EventArgs) Handles btn_Tagesende.MouseUp
        ComboBox_weiterekunden.Visible = False
        If BedienerIndex = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        If Bediener(BedienerIndex).ManagerRecht Or Bediener(BedienerIndex).TagesAbschlussRecht Then
            Timer1.Enabled = False
            frm_tagesabschluss.ShowDialog()
            If My.Settings.DatensicherungNachAbschluss Then
                Dim ai As DialogResult = MessageboxSelf("Soll nun die Datensicherung durchgeführt werden?", "Datensicherung starten?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If ai = DialogResult.Yes Then
                    'Backoffice öffnen und Datensicherung starten!
                    frm_backoffice.Show()
                    frm_backoffice.DatensicherungDurchführenToolStripMenuItem_Click(sender, e)
                    frm_backoffice.Hide()
                End If
            End If
            TextBox_Code.Focus()
            ZeigeInhaltVonTisch1Bis6()
            Timer1.Enabled = True
        Else
            MessageboxSelf("Sie besitzen nicht die notwendigen Rechte um Tagesberichte durchzuführen!", "Fehlende Rechte", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Login button: a code typed into TextBox_Code takes priority. If the box is empty, it falls
    ''' back to the permanently logged-in operator from ImmerAngemeldet, using the first non-empty
    ''' of that operator's three codes. In both cases a simulated Enter hands the buffer to the
    ''' KeyUp evaluation.
    ''' </summary>
    Private Sub btn_anmelden_MouseUp(sender As Object, e As EventArgs) Handles btn_anmelden.MouseUp
        ComboBox_weiterekunden.Visible = False
        If TextBox_Code.Text <> "" Then
            TastaturPuffer.Clear()
            TastaturPuffer.Append(TextBox_Code.Text)
        Else
            If My.Settings.ImmerAngemeldet > 0 Then
                TastaturPuffer.Clear()
                Dim codetoadd As String = Bediener(My.Settings.ImmerAngemeldet).AnmeldeCode1
                If codetoadd = "" Then codetoadd = Bediener(My.Settings.ImmerAngemeldet).AnmeldeCode2
                If codetoadd = "" Then codetoadd = Bediener(My.Settings.ImmerAngemeldet).AnmeldeCode3
                TastaturPuffer.Append(codetoadd)
                Panel_Mitte.Enabled = True
                ZeigeInhaltVonTisch1Bis6()
            End If
        End If
        SendKeys.SendWait("{ENTER}")
    End Sub

    ''' <summary>
    ''' Logout button: hides the article overlay, feeds the logout code 000000 through the buffer
    ''' with a simulated Enter, then resets the controls to their logged-out state.
    ''' </summary>
    Private Sub btn_abmelden_MouseUp(sender As Object, e As EventArgs) Handles btn_abmelden.MouseUp
        ComboBox_weiterekunden.Visible = False
        Panel_Artikelinfo.Visible = False
        TastaturPuffer.Clear()
        TastaturPuffer.Append("000000")
        SendKeys.SendWait("{ENTER}")
        Panel_Mitte.Enabled = False
        ZeigeInhaltVonTisch1Bis6()
        TextBox_Code.Focus()
        TextBox_Code.Text = ""
        lbl_berechtigung.Visible = True
        TextBox_Code.Visible = True
        PictureBox_Maxerl.Visible = True
        btn_abmelden.Visible = False
        btn_anmelden.Visible = True
    End Sub

    ''' <summary>
    ''' Restores window geometry from My.Settings and builds the title. Then it sets up the fiscal
    ''' icon, the second display and the key-lock port, lays out the tiles and starts Timer1.
    ''' Finally it logs in the permanently logged-in operator if one is configured.
    ''' </summary>
    Private Sub frm_HandelHauptschirm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Saved geometry is checked first. A negative or off-screen position becomes 0, and a
        ' width below 900 or a height below 700 is replaced by 1024 or 768. For example, a stored
        ' left of 1500 on a 1280-wide working area becomes 0.
        If My.Settings.FensterPosLeft < 0 Then My.Settings.FensterPosLeft = 0
        If My.Settings.FensterPosTop < 0 Then My.Settings.FensterPosTop = 0
        If My.Settings.FensterPosLeft > My.Computer.Screen.WorkingArea.Width Then My.Settings.FensterPosLeft = 0
        If My.Settings.FensterPosTop > My.Computer.Screen.WorkingArea.Height Then My.Settings.FensterPosTop = 0
        If My.Settings.Fensterbreite < 900 Then My.Settings.Fensterbreite = 1024
        If My.Settings.Fensterhoehe < 700 Then My.Settings.Fensterhoehe = 768

        ' 0 (Normal) and 1 (Minimized) both restore a normal window at the saved place; 2
        ' maximises. The Resize handler is then called directly, so the layout matches the final
        ' size.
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
        frm_HandelHauptschirm_Resize(sender, e)

        Dim NewTitle As String = "TorleVia FlexX PRO Kassensoftware " & VariableProduktVersion & " | " & FlexX_Datenverzeichnis
        ' The title only gets a licence warning when the remaining days are negative. Values from
        ' 0 to 13 enter this block but add nothing.
        If Programmseriennummer.AnzahlVerbleibenderTage < 14 And DemoModus = False Then
            Select Case Programmseriennummer.AnzahlVerbleibenderTage
                Case Is < 0
                    NewTitle = NewTitle & " | Lizenz ausgelaufen! Bitte Verlängerung erwerben!"
            End Select
        End If
        If DemoModus Then NewTitle = NewTitle & " | DEMOVERSION (kein Lizenzmodul)"
        If Afterlife Then NewTitle = NewTitle & " | BACKOFFICE LIZENZ"
        Me.Text = NewTitle

        lbl_Uhrzeit.Text = UhrzeitString
        ' With EFSTA_Land 0, a missing fiscal connection is marked with the SmartCard25ERR image.
        ' With EFSTA_Land 2, the SmartCard25DE image is set. Without EFSTA_active the icon is
        ' hidden.
        If My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 0 Then
            If EFSTA_NichtGefunden Then
                PictureBox_Fiskalmodul.Image = My.Resources.SmartCard25ERR
                PictureBox_Fiskalmodul.Visible = True
            Else
                PictureBox_Fiskalmodul.Visible = True

            End If

        ElseIf My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 2 Then
            PictureBox_Fiskalmodul.Image = My.Resources.SmartCard25DE
        Else
            PictureBox_Fiskalmodul.Visible = False
        End If
        ' Opens the second display once, if it is enabled and not already visible, and clears its
        ' booking list.
        If My.Settings.DualDisplayAktiv And frm_Dualdisplay.Visible = False Then
            frm_Dualdisplay.Show()
            frm_Dualdisplay.LoescheBuchungen()
        End If
        frm_hauptform.OeffneComPortKellnerschloss()

        PruefeAblaufDerLizenz()
        ZeichneHandelsKacheln()
        Panel_Mitte.Visible = True
        If MaxTischAnzahlEver > 11 Then
            btn_Kundebebuchen.Text = "Weitere Kunden (11-" & (MaxTischAnzahlEver - 1).ToString & ")"
        Else
            btn_Kundebebuchen.Text = "© TorleVia FlexX PRO"
        End If
        KundenAnzeigeAusgabe("#", "#")
        Timer1.Enabled = True

        ' Auto-login: the first non-empty code of operator ImmerAngemeldet is put into the buffer
        ' and evaluated directly, without a simulated key press.
        If My.Settings.ImmerAngemeldet > 0 Then
            TastaturPuffer.Clear()
            Dim codetoadd As String = Bediener(My.Settings.ImmerAngemeldet).AnmeldeCode1
            If codetoadd = "" Then codetoadd = Bediener(My.Settings.ImmerAngemeldet).AnmeldeCode2
            If codetoadd = "" Then codetoadd = Bediener(My.Settings.ImmerAngemeldet).AnmeldeCode3
            TastaturPuffer.Append(codetoadd)
            Tastaturpufferauswerten()
        Else
            Panel_Mitte.Enabled = False
            ZeigeInhaltVonTisch1Bis6()
        End If

    End Sub

    ''' <summary>
    ''' Lays out a 4 x 4 grid in Panel_Mitte between the 57-pixel title area and the footer. Tiles 1
    ''' to 9 fill three columns and three rows. Tile 10 and the double-width further-customers
    ''' button form the fourth row. Seven function buttons stack in the fourth column, one seventh
    ''' of the height each. Example: a 1024 x 700 client with a 60-pixel footer gives a 1024 x 584
    ''' panel, 256 x 146 tiles and 83-pixel right-hand buttons.
    ''' </summary>
    Public Sub ZeichneHandelsKacheln()
        Panel_Mitte.BackColor = Color.White
        Panel_Mitte.Left = 0
        Panel_Mitte.Top = 57
        Panel_Mitte.Width = Me.ClientSize.Width
        Panel_Mitte.Height = Me.ClientSize.Height - Panel_Fuss.Height + 1 - 57
        ' CInt rounds to the nearest integer (halves to even), so the grid can differ from the
        ' panel size by a few pixels.
        Dim kwidth As Integer = CInt(Me.Panel_Mitte.Width / 4)
        Dim kheight As Integer = CInt(Me.Panel_Mitte.Height / 4)
        Dim kheight_rechts As Integer = CInt(Me.Panel_Mitte.Height / 7)
        btn_Kunde1.Left = 0
        btn_Kunde1.Top = 0
        btn_Kunde1.Width = kwidth
        btn_Kunde1.Height = kheight

        btn_Kunde2.Left = kwidth
        btn_Kunde2.Top = 0
        btn_Kunde2.Width = kwidth
        btn_Kunde2.Height = kheight

        btn_Kunde3.Left = kwidth * 2
        btn_Kunde3.Top = 0
        btn_Kunde3.Width = kwidth
        btn_Kunde3.Height = kheight

        btn_Kunde4.Left = 0
        btn_Kunde4.Top = kheight
        btn_Kunde4.Width = kwidth
        btn_Kunde4.Height = kheight

        btn_Kunde5.Left = kwidth
        btn_Kunde5.Top = kheight
        btn_Kunde5.Width = kwidth
        btn_Kunde5.Height = kheight

        btn_Kunde6.Left = kwidth * 2
        btn_Kunde6.Top = kheight
        btn_Kunde6.Width = kwidth
        btn_Kunde6.Height = kheight

        btn_Kunde7.Left = 0
        btn_Kunde7.Top = kheight * 2
        btn_Kunde7.Width = kwidth
        btn_Kunde7.Height = kheight

        btn_Kunde8.Left = kwidth
        btn_Kunde8.Top = kheight * 2
        btn_Kunde8.Width = kwidth
        btn_Kunde8.Height = kheight

        btn_Kunde9.Left = kwidth * 2
        btn_Kunde9.Top = kheight * 2
        btn_Kunde9.Width = kwidth
        btn_Kunde9.Height = kheight

        btn_Kunde10.Left = 0
        btn_Kunde10.Top = kheight * 3
        btn_Kunde10.Width = kwidth
        btn_Kunde10.Height = kheight

        btn_Rechnungsnachdruck.Top = 0
        btn_Rechnungsnachdruck.Left = kwidth * 3
        btn_Rechnungsnachdruck.Width = kwidth
        btn_Rechnungsnachdruck.Height = kheight_rechts

        btn_Artikelinfo.Top = kheight_rechts
        btn_Artikelinfo.Left = kwidth * 3
        btn_Artikelinfo.Width = kwidth
        btn_Artikelinfo.Height = kheight_rechts

        btn_Terminplaner.Top = kheight_rechts * 2
        btn_Terminplaner.Left = kwidth * 3
        btn_Terminplaner.Width = kwidth
        btn_Terminplaner.Height = kheight_rechts

        btn_Backoffice.Top = kheight_rechts * 3
        btn_Backoffice.Left = kwidth * 3
        btn_Backoffice.Width = kwidth
        btn_Backoffice.Height = kheight_rechts

        btn_Tagesende.Top = kheight_rechts * 4
        btn_Tagesende.Left = kwidth * 3
        btn_Tagesende.Width = kwidth
        btn_Tagesende.Height = kheight_rechts

        btn_Bedienerbericht.Top = kheight_rechts * 5
        btn_Bedienerbericht.Left = kwidth * 3
        btn_Bedienerbericht.Width = kwidth
        btn_Bedienerbericht.Height = kheight_rechts

        btn_KasseSperren.Top = kheight_rechts * 6
        btn_KasseSperren.Left = kwidth * 3
        btn_KasseSperren.Width = kwidth
        btn_KasseSperren.Height = kheight_rechts
        ' The last right-hand button is stretched to end where tile 10 ends, which absorbs the
        ' rounding. With the example sizes it starts at 6 x 83 = 498 and ends at 3 x 146 + 146 =
        ' 584, so it is 86 pixels high instead of 83.
        btn_KasseSperren.Height = btn_Kunde10.Top + btn_Kunde10.Height - btn_KasseSperren.Top

        btn_Kundebebuchen.Top = kheight * 3
        btn_Kundebebuchen.Left = kwidth
        btn_Kundebebuchen.Width = kwidth * 2
        btn_Kundebebuchen.Height = kheight
        ' The further-customers combo box sits exactly over its button, so the drop-down opens in
        ' place.
        ComboBox_weiterekunden.Left = btn_Kundebebuchen.Left
        ComboBox_weiterekunden.Top = btn_Kundebebuchen.Top
        ComboBox_weiterekunden.Width = btn_Kundebebuchen.Width

        ' These left values overwrite the footer positions the Resize handler set just before,
        ' because Resize calls this method last.
        btn_schließen.Left = kwidth * 3
        btn_schließen.Width = kwidth
        btn_schließen.Top = 0
        btn_schließen.Height = Panel_Fuss.Height - 2

        btn_abmelden.Left = kwidth * 3
        btn_abmelden.Width = kwidth
        btn_abmelden.Top = 0
        btn_abmelden.Height = Panel_Fuss.Height - 2
    End Sub

    ''' <summary>
    ''' Closes the article overlay both here and on the second display, and returns focus to the
    ''' code box.
    ''' </summary>
    Private Sub btn_ArtikelansichtSchliessen_Click(sender As Object, e As EventArgs) Handles btn_ArtikelansichtSchliessen.Click
        If frm_Dualdisplay.Visible Then
            frm_Dualdisplay.Panel_Artikelinfo.Visible = False
        End If
        Panel_Artikelinfo.Visible = False
        TextBox_Code.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the lookup. Escape closes the local overlay without touching
    ''' the second display.
    ''' </summary>
    Private Sub textbox_Artikelsuche_KeyUp(sender As Object, e As KeyEventArgs) Handles textbox_Artikelsuche.KeyUp
        If e.KeyCode = Keys.Enter Then
            Artikelsuche()
        ElseIf e.KeyCode = Keys.Escape Then
            Panel_Artikelinfo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Looks up the text of textbox_Artikelsuche in the article database. Input longer than 6
    ''' characters also matches any EAN containing it; shorter input only matches an exact article
    ''' number. At most nine rows are listed, and the first row's number is kept in
    ''' GlobalSuchArtikel. The overlay appears only for a logged-in operator. If the second display
    ''' is visible, its article fields are refilled but its panel stays hidden until btn_Infodisplay
    ''' is pressed. The buffer and search box are emptied at the end.
    ''' </summary>
    Public Sub Artikelsuche()
        Dim ArtikelCount As Integer = 1

        Dim mycon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")
        Dim mycmd As New OleDbCommand
        Dim myRD As OleDbDataReader
        Dim myTableString As String

        ' Example: a 13-digit scan matches that exact article number or any EAN containing those
        ' digits, while 1234 only matches article number 1234. The parameters are positional (?),
        ' so they must be added in placeholder order.
        If textbox_Artikelsuche.Text.Length > 6 Then
            myTableString = "SELECT * FROM artikel WHERE Artikelnummer=? OR EAN LIKE ?"
            mycmd.Parameters.AddWithValue("@Artikelnummer", textbox_Artikelsuche.Text)
            mycmd.Parameters.AddWithValue("@EAN", "%" & textbox_Artikelsuche.Text & "%")
        Else
            myTableString = "SELECT * FROM artikel WHERE Artikelnummer=?"
            mycmd.Parameters.AddWithValue("@Artikelnummer", textbox_Artikelsuche.Text)
        End If
        mycmd.Connection = mycon
        mycmd.CommandText = myTableString
        mycon.Open()
        myRD = mycmd.ExecuteReader

        RichTextBox_Artikelinfos.Text = ""
        GlobalSuchArtikel = ""

        ' ArtikelCount starts at 1 and the loop stops before it reaches 10, so at most rows 1 to 9
        ' are listed.
        Do While myRD.Read And ArtikelCount < 10
            ArtikelCount = ArtikelCount + 1
            If GlobalSuchArtikel = "" Then
                GlobalSuchArtikel = myRD("Artikelnummer").ToString
            End If
            RichTextBox_Artikelinfos.Text = RichTextBox_Artikelinfos.Text & "Artikelnummer:" & vbTab & vbTab & myRD("Artikelnummer").ToString & vbCrLf
            RichTextBox_Artikelinfos.Text = RichTextBox_Artikelinfos.Text & "Artikelbezeichnung: " & vbTab & myRD("Artikelbezeichnung").ToString & vbCrLf
            RichTextBox_Artikelinfos.Text = RichTextBox_Artikelinfos.Text & "Zusatztext: " & vbTab & vbTab & vbTab & myRD("Zusatztext").ToString & vbCrLf
            RichTextBox_Artikelinfos.Text = RichTextBox_Artikelinfos.Text & "Webtext: " & vbTab & vbTab & myRD("Webtext").ToString & vbCrLf
            RichTextBox_Artikelinfos.Text = RichTextBox_Artikelinfos.Text & "EAN: " & vbTab & vbTab & vbTab & myRD("EAN").ToString & vbCrLf
            RichTextBox_Artikelinfos.Text = RichTextBox_Artikelinfos.Text & "Lager 1/2/3: " & vbTab & vbTab & myRD("Lager1").ToString & " / " & myRD("Lager2").ToString & " / " & myRD("Lager3").ToString & vbCrLf
            RichTextBox_Artikelinfos.Text = RichTextBox_Artikelinfos.Text & "Lagerstandinfo: " & vbTab & vbTab & myRD("LagerstandAufTaste").ToString & vbCrLf
            RichTextBox_Artikelinfos.Text = RichTextBox_Artikelinfos.Text & "Preis (Steuer): " & vbTab & vbTab & My.Settings.Waehrungskuerzel & " " & FormatNumber(myRD("Preis1"), 2) & " (" & FormatNumber(myRD("Steuer1"), 2) & ")" & vbCrLf
            RichTextBox_Artikelinfos.Text = RichTextBox_Artikelinfos.Text & "Allergene: " & vbTab & vbTab & vbTab & myRD("Allergeneinfo").ToString & vbCrLf
            ' With no operator logged in, the loop ends after the first row's text is added and
            ' the overlay stays hidden.
            If myRD("Artikelnummer").ToString <> "" Then
                If BedienerIndex = 0 Then Exit Do
                Panel_Artikelinfo.Left = CInt((Me.ClientSize.Width - Panel_Artikelinfo.Width) / 2)
                Panel_Artikelinfo.Top = CInt((Me.ClientSize.Height - Panel_Artikelinfo.Height) / 2) - 15
                Panel_Artikelinfo.Visible = True
                textbox_Artikelsuche.Focus()
                ' Every listed row overwrites the second display's fields, hides its panel and
                ' re-enables btn_Infodisplay. After the loop the fields therefore hold the last
                ' row shown.
                If frm_Dualdisplay.Visible Then
                    frm_Dualdisplay.Panel_Artikelinfo.Visible = False
                    btn_Infodisplay.Enabled = True

                    Dim myLocalText As String = "Zusatztext: " & vbTab & vbTab & vbTab & myRD("Zusatztext").ToString & vbCrLf & "Webtext: " & vbTab & vbTab & myRD("Webtext").ToString & vbCrLf & "Allergene: " & vbTab & vbTab & vbTab & myRD("Allergeneinfo").ToString & vbCrLf
                    frm_Dualdisplay.lbl_Artikelbezeichnung.Text = myRD("Artikelbezeichnung").ToString
                    frm_Dualdisplay.lbl_artikelinformationen.Text = myLocalText
                    ' The product photo is looked up in the Produktfotos folder of the data
                    ' directory, named as the article number plus .jpg. If there is no such file,
                    ' the picture is cleared.
                    If File.Exists(Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", myRD("Artikelnummer").ToString & ".jpg")) Then
                        Dim tmpfoto As Image = Image.FromFile(Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", myRD("Artikelnummer").ToString & ".jpg"))
                        ResizePicture(frm_Dualdisplay.pic_Artikelbild, tmpfoto)
                    Else
                        frm_Dualdisplay.pic_Artikelbild.Image = Nothing
                    End If


                End If


            End If
            textbox_Artikelsuche.Focus()
        Loop
        myRD.Close()
        mycon.Close()
        TastaturPuffer.Clear()
        textbox_Artikelsuche.Text = ""
    End Sub
    ''' <summary>
    ''' Reloads table data with LadeTischDatenbank(0) and refreshes tiles 1 to 10 from table entries
    ''' offset+1 to offset+10. A table in use (belegt) shows its screen name, or Buchung n, on
    ''' yellow-green. A free table shows its number and screen name on white smoke. A locked table
    ''' (Gesperrt) overrides both with Buchung gesperrt on orange-red and a disabled tile.
    ''' </summary>
    Public Sub ZeigeInhaltVonTisch1Bis6()
        If My.Settings.EFSTA_active Then
            PictureBox_Fiskalmodul.Visible = True
        Else
            PictureBox_Fiskalmodul.Visible = False
        End If
        LadeTischDatenbank(0)
        btn_Kunde1.Enabled = True : btn_Kunde2.Enabled = True : btn_Kunde3.Enabled = True
        btn_Kunde4.Enabled = True : btn_Kunde5.Enabled = True : btn_Kunde6.Enabled = True
        btn_Kunde7.Enabled = True : btn_Kunde8.Enabled = True : btn_Kunde9.Enabled = True
        btn_Kunde10.Enabled = True
        ' Example: with offset 100 the loop walks entries 101 to 110. If entry 104 is in use with
        ' an empty screen name, tile 4 is labelled Buchung 4.
        For TischVonForm As Integer = (1 + My.Settings.TischnNummernOffsetHandelsModus) To (10 + My.Settings.TischnNummernOffsetHandelsModus)
            If Tischliste(TischVonForm).belegt Then
                Select Case TischVonForm
                    Case 1 + My.Settings.TischnNummernOffsetHandelsModus
                        ' The case match uses the offset number, and names are read from
                        ' the same offset entry.
                        If Tischliste(TischVonForm).NameBildschirm <> "" Then
                            btn_Kunde1.Text = Tischliste(TischVonForm).NameBildschirm
                        Else
                            btn_Kunde1.Text = "Buchung 1"
                        End If
                        btn_Kunde1.BackColor = Color.YellowGreen
                    Case 2 + My.Settings.TischnNummernOffsetHandelsModus
                        If Tischliste(TischVonForm).NameBildschirm <> "" Then
                            btn_Kunde2.Text = Tischliste(TischVonForm).NameBildschirm
                        Else
                            btn_Kunde2.Text = "Buchung 2"
                        End If
                        btn_Kunde2.BackColor = Color.YellowGreen
                    Case 3 + My.Settings.TischnNummernOffsetHandelsModus
                        If Tischliste(TischVonForm).NameBildschirm <> "" Then
                            btn_Kunde3.Text = Tischliste(TischVonForm).NameBildschirm
                        Else
                            btn_Kunde3.Text = "Buchung 3"
                        End If
                        btn_Kunde3.BackColor = Color.YellowGreen
                    Case 4 + My.Settings.TischnNummernOffsetHandelsModus
                        If Tischliste(TischVonForm).NameBildschirm <> "" Then
                            btn_Kunde4.Text = Tischliste(TischVonForm).NameBildschirm
                        Else
                            btn_Kunde4.Text = "Buchung 4"
                        End If
                        btn_Kunde4.BackColor = Color.YellowGreen
                    Case 5 + My.Settings.TischnNummernOffsetHandelsModus
                        If Tischliste(TischVonForm).NameBildschirm <> "" Then
                            btn_Kunde5.Text = Tischliste(TischVonForm).NameBildschirm
                        Else
                            btn_Kunde5.Text = "Buchung 5"
                        End If
                        btn_Kunde5.BackColor = Color.YellowGreen
                    Case 6 + My.Settings.TischnNummernOffsetHandelsModus
                        If Tischliste(TischVonForm).NameBildschirm <> "" Then
                            btn_Kunde6.Text = Tischliste(TischVonForm).NameBildschirm
                        Else
                            btn_Kunde6.Text = "Buchung 6"
                        End If
                        btn_Kunde6.BackColor = Color.YellowGreen
                    Case 7 + My.Settings.TischnNummernOffsetHandelsModus
                        If Tischliste(TischVonForm).NameBildschirm <> "" Then
                            btn_Kunde7.Text = Tischliste(TischVonForm).NameBildschirm
                        Else
                            btn_Kunde7.Text = "Buchung 7"
                        End If
                        btn_Kunde7.BackColor = Color.YellowGreen
                    Case 8 + My.Settings.TischnNummernOffsetHandelsModus
                        If Tischliste(TischVonForm).NameBildschirm <> "" Then
                            btn_Kunde8.Text = Tischliste(TischVonForm).NameBildschirm
                        Else
                            btn_Kunde8.Text = "Buchung 8"
                        End If
                        btn_Kunde8.BackColor = Color.YellowGreen
                    Case 9 + My.Settings.TischnNummernOffsetHandelsModus
                        If Tischliste(TischVonForm).NameBildschirm <> "" Then
                            btn_Kunde9.Text = Tischliste(TischVonForm).NameBildschirm
                        Else
                            btn_Kunde9.Text = "Buchung 9"
                        End If
                        btn_Kunde9.BackColor = Color.YellowGreen
                    Case 10 + My.Settings.TischnNummernOffsetHandelsModus
                        If Tischliste(TischVonForm).NameBildschirm <> "" Then
                            btn_Kunde10.Text = Tischliste(TischVonForm).NameBildschirm
                        Else
                            btn_Kunde10.Text = "Buchung 10"
                        End If
                        btn_Kunde10.BackColor = Color.YellowGreen
                End Select
            Else
                ' Free tables: Trim removes leading and trailing spaces from the caption made of
                ' number plus screen name.
                Dim zzfarbe As System.Drawing.Color = Color.WhiteSmoke
                Select Case TischVonForm
                    Case 1 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde1.Text = Trim("1" & vbCrLf & Tischliste(TischVonForm).NameBildschirm)
                        btn_Kunde1.BackColor = zzfarbe
                    Case 2 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde2.Text = Trim("2" & vbCrLf & Tischliste(TischVonForm).NameBildschirm)
                        btn_Kunde2.BackColor = zzfarbe
                    Case 3 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde3.Text = Trim("3" & vbCrLf & Tischliste(TischVonForm).NameBildschirm)
                        btn_Kunde3.BackColor = zzfarbe
                    Case 4 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde4.Text = Trim("4" & vbCrLf & Tischliste(TischVonForm).NameBildschirm)
                        btn_Kunde4.BackColor = zzfarbe
                    Case 5 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde5.Text = Trim("5" & vbCrLf & Tischliste(TischVonForm).NameBildschirm)
                        btn_Kunde5.BackColor = zzfarbe
                    Case 6 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde6.Text = Trim("6" & vbCrLf & Tischliste(TischVonForm).NameBildschirm)
                        btn_Kunde6.BackColor = zzfarbe
                    Case 7 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde7.Text = Trim("7" & vbCrLf & Tischliste(TischVonForm).NameBildschirm)
                        btn_Kunde7.BackColor = zzfarbe
                    Case 8 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde8.Text = Trim("8" & vbCrLf & Tischliste(TischVonForm).NameBildschirm)
                        btn_Kunde8.BackColor = zzfarbe
                    Case 9 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde9.Text = Trim("9" & vbCrLf & Tischliste(TischVonForm).NameBildschirm)
                        btn_Kunde9.BackColor = zzfarbe
                    Case 10 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde10.Text = Trim("10" & vbCrLf & Tischliste(TischVonForm).NameBildschirm)
                        btn_Kunde10.BackColor = zzfarbe
                End Select
            End If
            ' Checked after the in-use test, so a lock decides the tile's caption and Enabled
            ' state. Only the greying below can still change its color.
            If Tischliste(TischVonForm).Gesperrt Then
                Select Case TischVonForm
                    Case 1 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde1.Text = "Buchung gesperrt"
                        btn_Kunde1.Enabled = False
                        btn_Kunde1.BackColor = Color.OrangeRed
                    Case 2 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde2.Text = "Buchung gesperrt"
                        btn_Kunde2.Enabled = False
                        btn_Kunde2.BackColor = Color.OrangeRed
                    Case 3 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde3.Text = "Buchung gesperrt"
                        btn_Kunde3.Enabled = False
                        btn_Kunde3.BackColor = Color.OrangeRed
                    Case 4 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde4.Text = "Buchung gesperrt"
                        btn_Kunde4.Enabled = False
                        btn_Kunde4.BackColor = Color.OrangeRed
                    Case 5 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde5.Text = "Buchung gesperrt"
                        btn_Kunde5.Enabled = False
                        btn_Kunde5.BackColor = Color.OrangeRed
                    Case 6 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde6.Text = "Buchung gesperrt"
                        btn_Kunde6.Enabled = False
                        btn_Kunde6.BackColor = Color.OrangeRed
                    Case 7 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde7.Text = "Buchung gesperrt"
                        btn_Kunde7.Enabled = False
                        btn_Kunde7.BackColor = Color.OrangeRed
                    Case 8 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde8.Text = "Buchung gesperrt"
                        btn_Kunde8.Enabled = False
                        btn_Kunde8.BackColor = Color.OrangeRed
                    Case 9 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde9.Text = "Buchung gesperrt"
                        btn_Kunde9.Enabled = False
                        btn_Kunde9.BackColor = Color.OrangeRed
                    Case 10 + My.Settings.TischnNummernOffsetHandelsModus
                        btn_Kunde10.Text = "Buchung gesperrt"
                        btn_Kunde10.Enabled = False
                        btn_Kunde10.BackColor = Color.OrangeRed
                End Select
            End If
        Next
        If Panel_Mitte.Enabled = False Then
            Label_copyright.Visible = False
            btn_Kunde1.BackColor = Color.WhiteSmoke
            btn_Kunde2.BackColor = Color.WhiteSmoke
            btn_Kunde3.BackColor = Color.WhiteSmoke
            btn_Kunde4.BackColor = Color.WhiteSmoke
            btn_Kunde5.BackColor = Color.WhiteSmoke
            btn_Kunde6.BackColor = Color.WhiteSmoke
            btn_Kunde7.BackColor = Color.WhiteSmoke
            btn_Kunde8.BackColor = Color.WhiteSmoke
            btn_Kunde9.BackColor = Color.WhiteSmoke
            btn_Kunde10.BackColor = Color.WhiteSmoke
            btn_Kundebebuchen.BackColor = Color.WhiteSmoke
        Else
            btn_Kundebebuchen.BackColor = Color.White
            Label_copyright.Visible = True
        End If
        ' The customer list is not rebuilt while the combo box has focus, so a selection in
        ' progress is not wiped out by the timer refresh.
        If ComboBox_weiterekunden.Focused = False Then BefuelleComboMitTischnummern()
    End Sub
    Private Sub btn_Kunde1_Click(sender As Object, e As EventArgs) Handles btn_Kunde1.Click

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btn_Tagesende.Click

    End Sub

    Private Sub btn_anmelden_Click(sender As Object, e As EventArgs) Handles btn_anmelden.Click

    End Sub

    Private Sub btn_abmelden_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Periodic tile refresh. When the clock in HH:mm format equals TagesEnde (e.g. 23:30) and
    ''' neither the booking form nor the back office is visible, the event is logged and the main
    ''' screen closes. The check runs on every tick during that minute.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ZeigeInhaltVonTisch1Bis6()
        If My.Settings.TagesEnde = Now.ToString("HH:mm") Then
            If frm_buchen.Visible = False And frm_backoffice.Visible = False Then
                ErrorLog("zum definierten Tagesende autom. beendet", False)
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btn_Etikettendrucken_Click(sender As Object, e As EventArgs) Handles btn_Etikettendrucken.Click

    End Sub

    Private Sub textbox_Artikelsuche_TextChanged(sender As Object, e As EventArgs) Handles textbox_Artikelsuche.TextChanged

    End Sub

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click


    End Sub

    Private Sub btn_Bedienerbericht_Click(sender As Object, e As EventArgs) Handles btn_Bedienerbericht.Click
        'WIRD MOUSEUP Event verwendet

    End Sub
    Private Sub btn_Bedienerbericht_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_Bedienerbericht.MouseUp
        ComboBox_weiterekunden.Visible = False
        If BedienerIndex = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        If Bediener(BedienerIndex).ManagerRecht Or Bediener(BedienerIndex).UmsatzanzeigeRecht Then
            Timer1.Enabled = False
            frm_bedienerabrechnung.ShowDialog()
            TextBox_Code.Focus()
            ZeigeInhaltVonTisch1Bis6()

            Timer1.Enabled = True
        Else
            MessageboxSelf("Sie besitzen nicht die notwendigen Rechte um Bedienerumsätze einzusehen!", "Fehlende Rechte", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Marks that the lock came from this button and shows the lock dialog modally. Timer1 keeps
    ''' running meanwhile.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btn_KasseSperren.Click
        KommtVonGesperrt = True

        frm_KasseGesperrt.ShowDialog()
    End Sub

    Private Sub btn_Bildschirmtastatur_Click(sender As Object, e As EventArgs) Handles btn_Bildschirmtastatur.Click
        ZeigeOnScreenTastatur()
    End Sub

    ''' <summary>
    ''' Rebuilds the further-customers list for tables 11 to MaxTischAnzahlEver - 1. Each entry
    ''' starts with the table number padded to four digits, followed by Kundenname or, if that is
    ''' empty, the screen name; table 23 gives 0023 plus a name. With fewer than 11 tables the list
    ''' is left untouched.
    ''' </summary>
    Public Sub BefuelleComboMitTischnummern()
        Dim i As Integer
        If MaxTischAnzahlEver < 11 Then Exit Sub
        ComboBox_weiterekunden.Items.Clear()
        For i = 11 To (MaxTischAnzahlEver - 1)
            If Tischliste(i).Kundenname <> "" Then
                ComboBox_weiterekunden.Items.Add((i.ToString("0000") & " " & Tischliste(i).Kundenname))
            Else
                ComboBox_weiterekunden.Items.Add((i.ToString("0000") & " " & Tischliste(i).NameBildschirm))
            End If

        Next i
    End Sub

    ''' <summary>
    ''' Opens the drop-down only when more than 11 tables exist. The prompt text set here is matched
    ''' exactly in SelectedIndexChanged.
    ''' </summary>
    Private Sub btn_Kundebebuchen_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_Kundebebuchen.MouseUp
        If MaxTischAnzahlEver > 11 Then
            ComboBox_weiterekunden.Text = "Bitte Kunde wählen:"
            ComboBox_weiterekunden.Visible = True
            ComboBox_weiterekunden.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the fiscal icon opens the fiscal configuration, but only for operators with
    ''' ManagerRecht.
    ''' </summary>
    Private Sub PictureBox_Fiskalmodul_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox_Fiskalmodul.DoubleClick
        If Bediener(BedienerIndex).ManagerRecht Then frm_EFSTAKonfig.ShowDialog()
    End Sub

    Private Sub btn_Etikettendrucken_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Etikettendrucken.MouseUp
        frm_Artikeletiketten.ShowDialog()
        textbox_Artikelsuche.Focus()

    End Sub

    ''' <summary>
    ''' Shows the search dialog, then runs the lookup on whatever GlobalSuchArtikel holds once the
    ''' dialog closes.
    ''' </summary>
    Private Sub btn_Artikelsuche_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Artikelsuche.MouseUp
        ComboBox_weiterekunden.Visible = False

        frm_Dualdisplay.Panel_Artikelinfo.Visible = False
        frm_ArtikelSuche.ShowDialog()
        Me.Cursor = Cursors.WaitCursor
        textbox_Artikelsuche.Text = GlobalSuchArtikel
        Artikelsuche()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reveals the article panel on the second display and disables this button until the next
    ''' lookup enables it again.
    ''' </summary>
    Private Sub btn_Infodisplay_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Infodisplay.MouseUp
        If frm_Dualdisplay.Visible Then
            frm_Dualdisplay.Panel_Artikelinfo.Visible = True
        End If
        btn_Infodisplay.Enabled = False
        textbox_Artikelsuche.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds the date-and-time text on each tick but writes the label only when the text
    ''' differs, so the label is not reassigned every tick.
    ''' </summary>
    Private Sub Timer_Uhrzeit_Tick(sender As Object, e As EventArgs) Handles Timer_Uhrzeit.Tick
        UhrzeitString = Now.ToLongDateString & " " & Now.ToShortTimeString
        If UhrzeitString <> lbl_Uhrzeit.Text Then lbl_Uhrzeit.Text = UhrzeitString
    End Sub

    Private Sub btn_Rechnungsnachdruck_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Rechnungsnachdruck.MouseUp
        ComboBox_weiterekunden.Visible = False
        frm_rechnungsnachdruck.ShowDialog()
    End Sub

    Private Sub RichTextBox_Artikelinfos_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox_Artikelinfos.TextChanged

    End Sub

    Private Sub TextBox_Code_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Code.TextChanged

    End Sub

    Private Sub btn_anmeldung_Click(sender As Object, e As EventArgs)
        Tastaturpufferauswerten()
    End Sub

    ''' <summary>
    ''' Footer buttons are placed right to left with 16-pixel gaps: logout at the right edge, exit
    ''' on the same spot, then the on-screen keyboard and login. The clock moves 30 pixels further
    ''' left when the fiscal icon is visible. ZeichneHandelsKacheln runs last and moves exit and
    ''' logout to the fourth tile column.
    ''' </summary>
    Private Sub frm_HandelHauptschirm_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Panel_Titel.Width = Me.ClientSize.Width + 2
        Panel_Fuss.Width = Me.ClientSize.Width + 2
        Panel_Fuss.Top = Me.ClientSize.Height - Panel_Fuss.Height + 1
        btn_abmelden.Left = Me.ClientSize.Width - btn_abmelden.Width - 16
        btn_schließen.Left = btn_abmelden.Left
        btn_Bildschirmtastatur.Left = btn_abmelden.Left - btn_Bildschirmtastatur.Width - 16
        btn_anmelden.Left = btn_Bildschirmtastatur.Left - btn_anmelden.Width - 16
        PictureBox_Fiskalmodul.Left = Me.ClientSize.Width - PictureBox_Fiskalmodul.Width - 20
        If PictureBox_Fiskalmodul.Visible = True Then
            lbl_Uhrzeit.Left = Me.ClientSize.Width - lbl_Uhrzeit.Width - 50
        Else
            lbl_Uhrzeit.Left = Me.ClientSize.Width - lbl_Uhrzeit.Width - 20
        End If
        Panel_Artikelinfo.Left = CInt((Me.ClientSize.Width - Panel_Artikelinfo.Width) / 2)
        Panel_Artikelinfo.Top = CInt((Me.ClientSize.Height - Panel_Artikelinfo.Height) / 2) - 15
        ZeichneHandelsKacheln()
    End Sub

    ''' <summary>
    ''' Starts an external program from the application's base directory with a fixed command-line
    ''' switch.
    ''' </summary>
    Private Sub btn_Terminplaner_Click(sender As Object, e As EventArgs) Handles btn_Terminplaner.Click
        System.Diagnostics.Process.Start(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BFPSimpleCalendar.exe"), "/vonflexxpro")
    End Sub

    Private Sub btn_Kundebebuchen_Click(sender As Object, e As EventArgs) Handles btn_Kundebebuchen.Click

    End Sub

    Private Sub Panel_Fuss_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Fuss.Paint

    End Sub

    ''' <summary>
    ''' Clicking the footer or the title area closes the further-customers list.
    ''' </summary>
    Private Sub Panel_Fuss_Click(sender As Object, e As EventArgs) Handles Panel_Fuss.Click
        ComboBox_weiterekunden.Visible = False
    End Sub

    Private Sub Panel_Titel_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Titel.Paint

    End Sub

    Private Sub Panel_Titel_Click(sender As Object, e As EventArgs) Handles Panel_Titel.Click
        ComboBox_weiterekunden.Visible = False
    End Sub

    Private Sub btn_Rechnungsnachdruck_Click(sender As Object, e As EventArgs) Handles btn_Rechnungsnachdruck.Click

    End Sub

    Private Sub btn_Artikelinfo_Click(sender As Object, e As EventArgs) Handles btn_Artikelinfo.Click

    End Sub

    Private Sub btn_Kundebebuchen_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_Kundebebuchen.MouseMove

    End Sub

    ''' <summary>
    ''' Opens the booking for the chosen entry. The first four characters are the table number
    ''' written by BefuelleComboMitTischnummern. The prompt text, non-numeric text and numbers
    ''' outside 1 to MaxTischAnzahlEver - 1 are ignored. Entry 0023 calls OeffneBuchung(23), which
    ''' then adds TischnNummernOffsetHandelsModus.
    ''' </summary>
    Private Sub ComboBox_weiterekunden_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_weiterekunden.SelectedIndexChanged
        If ComboBox_weiterekunden.Text = "Bitte Kunde wählen:" Then Exit Sub
        If Not IsNumeric(Strings.Left(ComboBox_weiterekunden.Text, 4)) Then Exit Sub
        Dim AuswahlNummer As Integer = CInt(Strings.Left(ComboBox_weiterekunden.Text, 4))
        If AuswahlNummer < 1 Or AuswahlNummer > (MaxTischAnzahlEver - 1) Then Exit Sub
        OeffneBuchung(AuswahlNummer)
        ' Clears the text after the booking so no earlier choice stays displayed.
        ComboBox_weiterekunden.Text = ""
    End Sub
    ''' <summary>
    ''' Losing focus hides the list and clears its text, so it only reappears through
    ''' btn_Kundebebuchen.
    ''' </summary>
    Private Sub ComboBox_weiterekunden_LostFocus(sender As Object, e As System.EventArgs) Handles ComboBox_weiterekunden.LostFocus
        ComboBox_weiterekunden.Text = ""
        ComboBox_weiterekunden.Visible = False
    End Sub

    Private Sub btn_Kunde10_Click(sender As Object, e As EventArgs) Handles btn_Kunde10.Click

    End Sub

    Private Sub btn_Kunde10_MouseUp(sender As Object, e As MouseEventArgs) Handles btn_Kunde10.MouseUp
        Dim myButton As Button = CType(sender, Button)
        ZeichneRotenRahmen(myButton)
        OeffneBuchung(10)

    End Sub

    Private Sub lbl_Kunde1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub lbl_Kunde1_TextChanged(sender As Object, e As EventArgs)
        btn_Kunde1.Refresh()
    End Sub

    ''' <summary>
    ''' Custom paint for a tile. FarbVerlauf draws the gradient, the frame and the centred caption.
    ''' Then the customer name goes in a 20-pixel band at the top, the sum with two decimals
    ''' bottom-left, and the operator name bottom-right. DieserTisch is the tile number; the table
    ''' entry read is DieserTisch plus TischnNummernOffsetHandelsModus, the same mapping
    ''' OeffneBuchung uses.
    ''' </summary>
    Public Sub ZeichneButtonPaint(ByVal e As PaintEventArgs, ByVal DieserTisch As Integer, ByVal KundenButton As Button)
        Dim VonKundenname As String = Tischliste(DieserTisch + My.Settings.TischnNummernOffsetHandelsModus).Kundenname
        Dim VonSumme As String = FormatNumber(Tischliste(DieserTisch + My.Settings.TischnNummernOffsetHandelsModus).Summe, 2)
        Dim VonPersonal As String = Tischliste(DieserTisch + My.Settings.TischnNummernOffsetHandelsModus).BedienerName
        FarbVerlauf(KundenButton, e)

        Dim textRect As New Rectangle(1, 6, KundenButton.Width - 2, 20)
        Dim sFormat As New StringFormat()
        sFormat.Alignment = StringAlignment.Center
        sFormat.LineAlignment = StringAlignment.Center
        ' One 10-point font in the button's font family serves all three texts. It is disposed at
        ' the end, as is each StringFormat after its text is drawn.
        Dim textFont As New Font(KundenButton.Font.Name, 10, FontStyle.Regular)
        e.Graphics.DrawString(VonKundenname, textFont, Brushes.Black, textRect, sFormat)
        sFormat.Dispose()

        ' The bottom strip is 30 pixels high. The sum starts 10 pixels in from the left, and the
        ' operator rectangle ends 12 pixels short of the right edge, so both texts stay inside the
        ' frame.
        textRect = New Rectangle(10, KundenButton.Height - 30, KundenButton.Width - 2, 30)
        sFormat = New StringFormat()
        sFormat.Alignment = StringAlignment.Near
        sFormat.LineAlignment = StringAlignment.Center
        e.Graphics.DrawString(VonSumme, textFont, Brushes.Black, textRect, sFormat)
        sFormat.Dispose()

        textRect = New Rectangle(1, KundenButton.Height - 30, KundenButton.Width - 12, 30)
        sFormat = New StringFormat()
        sFormat.Alignment = StringAlignment.Far
        sFormat.LineAlignment = StringAlignment.Center
        e.Graphics.DrawString(VonPersonal, textFont, Brushes.Black, textRect, sFormat)
        sFormat.Dispose()
        textFont.Dispose()
    End Sub
    ''' <summary>
    ''' Each tile's Paint handler passes its own tile number, 1 to 10, together with the button to
    ''' ZeichneButtonPaint.
    ''' </summary>
    Private Sub btn_Kunde1_Paint(sender As Object, e As PaintEventArgs) Handles btn_Kunde1.Paint
        ZeichneButtonPaint(e, 1, btn_Kunde1)
    End Sub
    ''' <summary>
    ''' Shared centred StringFormat that FarbVerlauf reuses for every tile caption instead of
    ''' creating one per paint.
    ''' </summary>
    Public _SF As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
    ''' <summary>
    ''' Fills the button with a horizontal gradient from its BackColor on the left to a lighter
    ''' shade on the right, then draws its Text centred and a 1-pixel black frame. Each color
    ''' channel is raised by 40 and capped at 255. For example, YellowGreen (154, 205, 50) fades to
    ''' (194, 245, 90), and OrangeRed (255, 69, 0) to (255, 109, 40).
    ''' </summary>
    Public Sub FarbVerlauf(But As Button, e As PaintEventArgs)
        Dim r1Ahoch As Integer = But.BackColor.R + 40
        Dim g1Ahoch As Integer = But.BackColor.G + 40
        Dim b1Ahoch As Integer = But.BackColor.B + 40
        If r1Ahoch > 255 Then r1Ahoch = 255
        If g1Ahoch > 255 Then g1Ahoch = 255
        If b1Ahoch > 255 Then b1Ahoch = 255

        Dim gr As Graphics = e.Graphics
        With But
            Using lgb = New System.Drawing.Drawing2D.LinearGradientBrush(.ClientRectangle, But.BackColor, Color.FromArgb(255, r1Ahoch, g1Ahoch, b1Ahoch), LinearGradientMode.Horizontal)
                ' Width and height minus 1 keep the right and bottom frame lines inside the client
                ' area.
                Dim rect As Rectangle = New Rectangle(0, 0, .ClientRectangle.Width - 1, .ClientRectangle.Height - 1)
                gr.FillRectangle(lgb, rect)
                gr.SmoothingMode = SmoothingMode.HighQuality
                gr.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                gr.DrawString(.Text, .Font, Brushes.Black, rect, _SF)
                gr.DrawRectangle(Pens.Black, rect)
            End Using
        End With
    End Sub
    Private Sub btn_Kunde2_Paint(sender As Object, e As PaintEventArgs) Handles btn_Kunde2.Paint
        ZeichneButtonPaint(e, 2, btn_Kunde2)
    End Sub
    Private Sub btn_Kunde3_Paint(sender As Object, e As PaintEventArgs) Handles btn_Kunde3.Paint
        ZeichneButtonPaint(e, 3, btn_Kunde3)
    End Sub

    Private Sub btn_Kunde4_Paint(sender As Object, e As PaintEventArgs) Handles btn_Kunde4.Paint
        ZeichneButtonPaint(e, 4, btn_Kunde4)
    End Sub

    Private Sub btn_Kunde5_Paint(sender As Object, e As PaintEventArgs) Handles btn_Kunde5.Paint
        ZeichneButtonPaint(e, 5, btn_Kunde5)
    End Sub
    Private Sub btn_Kunde6_Paint(sender As Object, e As PaintEventArgs) Handles btn_Kunde6.Paint
        ZeichneButtonPaint(e, 6, btn_Kunde6)
    End Sub
    Private Sub btn_Kunde7_Paint(sender As Object, e As PaintEventArgs) Handles btn_Kunde7.Paint
        ZeichneButtonPaint(e, 7, btn_Kunde7)
    End Sub

    Private Sub btn_Kunde8_Paint(sender As Object, e As PaintEventArgs) Handles btn_Kunde8.Paint
        ZeichneButtonPaint(e, 8, btn_Kunde8)
    End Sub

    Private Sub btn_Kunde9_Paint(sender As Object, e As PaintEventArgs) Handles btn_Kunde9.Paint
        ZeichneButtonPaint(e, 9, btn_Kunde9)
    End Sub

    Private Sub btn_Kunde10_Paint(sender As Object, e As PaintEventArgs) Handles btn_Kunde10.Paint
        ZeichneButtonPaint(e, 10, btn_Kunde10)
    End Sub

    Private Sub btn_Kunde1_MouseDown(sender As Object, e As MouseEventArgs) Handles btn_Kunde1.MouseDown

    End Sub

    ''' <summary>
    ''' Hovering over any tile shows the same red frame as pressing it.
    ''' </summary>
    Private Sub btn_Kunde_MouseHover(sender As Object, e As EventArgs) Handles btn_Kunde10.MouseHover, btn_Kunde9.MouseHover, btn_Kunde8.MouseHover, btn_Kunde7.MouseHover, btn_Kunde6.MouseHover, btn_Kunde5.MouseHover, btn_Kunde4.MouseHover, btn_Kunde3.MouseHover, btn_Kunde2.MouseHover, btn_Kunde1.MouseHover
        Dim myButton As Button = CType(sender, Button)
        ZeichneRotenRahmen(myButton)
    End Sub

    ''' <summary>
    ''' Draws a 3-pixel red border straight onto the button through CreateGraphics. Because this is
    ''' not part of Paint, the next repaint of the tile, for instance after its text or color
    ''' changes, paints over it.
    ''' </summary>
    Private Sub ZeichneRotenRahmen(ByVal myButton As Button)
        Using g As Graphics = myButton.CreateGraphics
            ControlPaint.DrawBorder(g, myButton.ClientRectangle, Color.Red, 3, ButtonBorderStyle.Solid, Color.Red, 3, ButtonBorderStyle.Solid, Color.Red, 3, ButtonBorderStyle.Solid, Color.Red, 3, ButtonBorderStyle.Solid)
        End Using
    End Sub

    Private Sub ComboBox_weiterekunden_MouseUp(sender As Object, e As MouseEventArgs) Handles ComboBox_weiterekunden.MouseUp


    End Sub

    Private Sub btn_abmelden_Click_1(sender As Object, e As EventArgs) Handles btn_abmelden.Click

    End Sub
End Class
