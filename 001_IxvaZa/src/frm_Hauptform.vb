''' <summary>
''' Main start screen of a handheld client: it loads settings, optionally tests the server
''' connection, lets a user log in by code, and then preloads all reference data before opening the
''' table overview. Every server exchange goes through TCPSenden with a '#'-framed command that
''' carries the device ID. A reply of "COMFEHLER" marks a communication failure; other replies are
''' split by EmpfangeneDatenAufteilen into the shared Empfangsdaten. Login state lives in the shared
''' PDABediener and in the caption of btn_anmelden, which toggles between log-in and log-out.
''' lbl_Fehlermeldung serves as a single status line, green for OK and orange-red for errors.
''' </summary>
Public Class frm_Hauptform
    ''' <summary>
    ''' Opens setup modally, then rebuilds the device info label from the current settings once the
    ''' dialog closes.
    ''' </summary>
    Private Sub btn_setup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_setup.Click
        frm_Setup.ShowDialog()

        lbl_GeraeteID.Text = "GeräteID: " & ProgrammSettings.GeraeteID & _
            vbCrLf & "HardwareID: " & DeviceHardwareID & _
            vbCrLf & "Server: " & ProgrammSettings.Serveradresse & _
            vbCrLf & "Local IP: " & LokaleIP & _
            vbCrLf & "Port: " & ProgrammSettings.Portnummer.ToString

        ZeigeGlobaleInfos()

    End Sub

    Private Sub btn_beenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_beenden.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Startup order matters: settings are loaded before anything reads ProgrammSettings, then the
    ''' info label is filled, then an optional connection test runs, and the clock check comes last.
    ''' </summary>
    Private Sub frm_Hauptform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LadeSettings()

        If Now.Year < 2017 Then
            lbl_Copyright.Text = Chr(169) & "2017 torlevia.at Software"
        Else
            lbl_Copyright.Text = Chr(169) & Now.Year.ToString & " torlevia.at Software"
        End If

        lbl_Version.Text = "Release 24.05.2022 (Rev.006)"
        btn_Tischuebersicht.Text = "Start / Tischübersicht"

        ZeigeGlobaleInfos()

        If ProgrammSettings.VerbindeAutomatisch Then

            ' Connection test command, framed by '#' with fields separated by '|', carrying the
            ' device ID.
            Dim intArray As String = "#" & ProgrammSettings.GeraeteID & "|CMD_CONNECTIONTEST|" & "#"

            ' The form is disabled and repainted before the blocking TCP call, so the wait cursor
            ' shows and no clicks are taken while waiting.
            Cursor.Current = Cursors.WaitCursor
            Me.Refresh()
            Me.Enabled = False
            Dim TCPAntwort As String = TCPSenden(intArray)
            Cursor.Current = Cursors.Default
            Me.Enabled = True

            ' A failed exchange leaves Load through Exit Sub, so the clock check below is skipped
            ' in that case.
            If TCPAntwort = "COMFEHLER" Then
                lbl_Fehlermeldung.Text = GlobalCommError
                lbl_Fehlermeldung.BackColor = Color.OrangeRed
                lbl_Fehlermeldung.ForeColor = Color.White
                lbl_Fehlermeldung.Visible = True
                Exit Sub
            Else
                ' Parses the reply into Empfangsdaten; only IstOk decides the status text and
                ' colour here.
                EmpfangeneDatenAufteilen(TCPAntwort)

                If Empfangsdaten.IstOk Then
                    lbl_Fehlermeldung.Text = "Verbindungsstatus: OK"
                    lbl_Fehlermeldung.BackColor = Color.GreenYellow
                    lbl_Fehlermeldung.ForeColor = Color.Black
                    lbl_Fehlermeldung.Visible = True
                Else
                    lbl_Fehlermeldung.Text = GlobalCommError
                    lbl_Fehlermeldung.BackColor = Color.OrangeRed
                    lbl_Fehlermeldung.ForeColor = Color.White
                    lbl_Fehlermeldung.Visible = True
                End If

            End If

        End If

        If Now.Year < 2017 Then
            Dim answer As MsgBoxResult = MessageBox.Show("Bitte Datum und Uhrzeit einstellen!" & vbCrLf & vbCrLf & "Soll die Uhrzeit von der Kasse geladen werden?" _
                                      , "Falsche Systemzeit" _
                                      , MessageBoxButtons.YesNo _
                                      , MessageBoxIcon.Exclamation _
                                      , MessageBoxDefaultButton.Button1 _
                                      )

            If answer = MsgBoxResult.Yes Then
                ' Only Yes calls StelleAtomZeit; with No the clock stays as it is, and the prompt
                ' appears again on the next start.
                StelleAtomZeit()
            End If

        End If

    End Sub

    Private Sub frm_Hauptform_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Rescales the controls on every repaint to the stored window size.
        ResizeControls(Me, FensterBreite, FensterHoehe)

    End Sub

    ''' <summary>
    ''' Focusing the code field clears any masked earlier entry and enables the on-screen keyboard;
    ''' LostFocus disables it again.
    ''' </summary>
    Private Sub TextBox_Benutzerkennung_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Benutzerkennung.GotFocus
        TextBox_Benutzerkennung.PasswordChar = ""
        TextBox_Benutzerkennung.Text = ""

        Dim r As New Rectangle
        r = InputPanel1.Bounds
        InputPanel1.Enabled = True

    End Sub
    Private Sub TextBox_Benutzerkennung_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Benutzerkennung.KeyUp

        ' Enter submits the code directly, without the wait cursor and form lock that the button
        ' path adds.
        If e.KeyCode = Keys.Enter Then

            Benutzeranmelden()

        End If

    End Sub
    Private Sub TextBox_Benutzerkennung_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Benutzerkennung.LostFocus

        InputPanel1.Enabled = False

    End Sub

    ''' <summary>
    ''' The button caption doubles as login state: 'abmelden' means someone is logged in, so a click
    ''' logs out; any other caption starts a login attempt.
    ''' </summary>
    Private Sub btn_anmelden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_anmelden.Click
        'btn_anmelden
        If btn_anmelden.Text = "abmelden" Then
            btn_anmelden.Text = "anmelden"
            btn_anmelden.BackColor = Color.GreenYellow

            lbl_Benutzerkennungeingeben.Text = "Bitte Benutzerkennung eingeben:"
            lbl_Benutzerkennungeingeben.Font = New Font("Verdana", 10, FontStyle.Regular)

            TextBox_Benutzerkennung.Enabled = True
            TextBox_Benutzerkennung.Text = ""
            TextBox_Benutzerkennung.PasswordChar = ""

            ' Empty name and ID are what the rest of the form treats as logged out;
            ' btn_Tischuebersicht_Click checks Benutzer_ID = 0.
            PDABediener.Name = ""
            PDABediener.Benutzer_ID = 0

            btn_Manager.Enabled = False
            btn_Tischuebersicht.Enabled = False
        Else
            Cursor.Current = Cursors.WaitCursor
            Me.Refresh()
            Me.Enabled = False
            Call Benutzeranmelden()

            ' Masks the entered code after the attempt; on success the field is disabled, and
            ' GotFocus removes the mask when the user edits again.
            TextBox_Benutzerkennung.PasswordChar = "*"

            Cursor.Current = Cursors.Default
            Me.Enabled = True


            ' Non-manager users go straight to the table overview; managers stay on this screen to
            ' choose between it and the manager dialog.
            If PDABediener.Name <> "" And PDABediener.ManagerRecht = False Then
                btn_Tischuebersicht_Click(sender, e)
            End If

        End If

        ZeigeGlobaleInfos()

    End Sub
    ''' <summary>
    ''' Sends the entered code as CMD_USERLOGIN and updates PDABediener and the screen from the
    ''' reply. A reply with USER = 0 rejects the code, and a locked user is cleared after loading.
    ''' Only a non-empty PDABediener.Name switches the button to log-out and enables the follow-up
    ''' buttons.
    ''' </summary>
    Sub Benutzeranmelden()
        ' Empty input sends nothing; resetting the caption keeps the button in login mode.
        If TextBox_Benutzerkennung.Text = "" Then
            TextBox_Benutzerkennung.Focus()
            btn_anmelden.Text = "anmelden"
            Exit Sub
        End If

        lbl_Fehlermeldung.Visible = False

        Dim intArray As String = "#" & ProgrammSettings.GeraeteID & "|CMD_USERLOGIN|" & "VALUE=" & TextBox_Benutzerkennung.Text & "|#"
        Dim TCPAntwort As String = TCPSenden(intArray)

        ' On communication failure PDABediener and the buttons are left exactly as they were.
        If TCPAntwort = "COMFEHLER" Then
            lbl_Fehlermeldung.Text = GlobalCommError
            lbl_Fehlermeldung.Visible = True
            lbl_Fehlermeldung.BackColor = Color.OrangeRed
            lbl_Fehlermeldung.ForeColor = Color.White
            Exit Sub
        End If

        EmpfangeneDatenAufteilen(TCPAntwort)
        ' A non-empty server message is shown in a dialog titled Demomodus but does not stop the
        ' login.
        If Empfangsdaten.Fehlermeldung <> "" Then
            MessageBox.Show(Empfangsdaten.Fehlermeldung, "Demomodus", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

        If Empfangsdaten.USER = 0 Then
            lbl_Fehlermeldung.Text = "Anmeldecode zurückgewiesen"
            lbl_Fehlermeldung.Visible = True
            lbl_Fehlermeldung.BackColor = Color.OrangeRed
            lbl_Fehlermeldung.ForeColor = Color.White
            PDABediener.Name = ""
            PDABediener.Benutzer_ID = 0
        Else
            ' Fills PDABediener, including gesperrt and ManagerRecht, from the XML payload in
            ' DATA.
            HoleBedienerInfosAusXMLDaten(Empfangsdaten.DATA)

            lbl_Fehlermeldung.Visible = False
            If PDABediener.gesperrt Then
                lbl_Fehlermeldung.Text = "Benutzer gesperrt"
                lbl_Fehlermeldung.Visible = True
                lbl_Fehlermeldung.BackColor = Color.OrangeRed
                lbl_Fehlermeldung.ForeColor = Color.White
                PDABediener.Name = ""
                PDABediener.Benutzer_ID = 0
            End If
        End If

        ' After either rejection above the name is empty, so the prompt label is blanked in that
        ' case.
        lbl_Benutzerkennungeingeben.Text = PDABediener.Name

        If PDABediener.Name <> "" Then
            lbl_Benutzerkennungeingeben.Font = New Font("Verdana", 12, FontStyle.Bold)

            btn_anmelden.Text = "abmelden"
            TextBox_Benutzerkennung.Enabled = False
            btn_anmelden.BackColor = Color.MintCream

            btn_Tischuebersicht.Enabled = True

            If PDABediener.ManagerRecht Then
                btn_Manager.Enabled = True
            Else
                btn_Manager.Enabled = False
            End If

            lbl_Fehlermeldung.Text = "Verbindungsstatus: OK"
            lbl_Fehlermeldung.BackColor = Color.GreenYellow
            lbl_Fehlermeldung.ForeColor = Color.Black
            lbl_Fehlermeldung.Visible = True

        Else
            btn_Tischuebersicht.Enabled = False

        End If


    End Sub

    ''' <summary>
    ''' Loads settings, tables, layers, touch keys, articles, price levels and payment types in that
    ''' fixed order. Each step uses its own TCP loader that returns an empty string on success; the
    ''' first non-empty result stops the chain and falls through to the error display.
    ''' </summary>
    Private Sub btn_Tischuebersicht_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Tischuebersicht.Click

        PruefeBatteriestand()

        Demomodus = False

        ' Progress starts at 1 of 10 and gains 1, 1, 1, 1, 3, 1, 1 across the loaders, which gives
        ' 2, 3, 4, 5, 8, 9 and finally 10.
        ProgressBar1.Value = 1
        ProgressBar1.Maximum = 10
        ProgressBar1.Visible = True

        ' The form size is passed to the dialogs through these globals.
        Global_Width = Me.Width
        Global_Height = Me.Height

        ' Or evaluates both sides here; either a missing user ID or a locked user blocks loading.
        If PDABediener.Benutzer_ID = 0 Or PDABediener.gesperrt Then
            MessageBox.Show("Sie müssen sich zuerst anmelden!" _
                                      , "Anmeldung erforderlich" _
                                      , MessageBoxButtons.OK _
                                      , MessageBoxIcon.Exclamation _
                                      , MessageBoxDefaultButton.Button1 _
                                      )

        Else
            Me.Enabled = False
            Cursor.Current = Cursors.WaitCursor
            Me.btn_Tischuebersicht.Text = "lade Settings ..."
            Me.Refresh()

            Dim intErrorNumber = LadeSettingsTCP()
            If intErrorNumber = "" Then
                ProgressBar1.Value += 1

                ' NichtZugelassen is checked only after settings have loaded; a rejected terminal
                ' skips all remaining loads and shows its own message.
                If NichtZugelassen Then
                    GlobalCommError = "Terminal abgewiesen!"
                    GoTo Tischfehler
                End If

                Me.btn_Tischuebersicht.Text = "lade Tische ..."
                Me.Refresh()

                intErrorNumber = LadeAlleTischeTCP()
                If intErrorNumber = "" Then
                    ProgressBar1.Value += 1

                    ' More than 500 tables only raises a warning, and loading continues; the label
                    ' shows the count minus one, so 501 loaded gives 'Tische reduzieren (500)'.
                    If MaxTischAnzahlLoaded > 500 Then
                        lbl_Fehlermeldung.Text = "Tische reduzieren (" & (MaxTischAnzahlLoaded - 1).ToString & ")"
                        lbl_Fehlermeldung.Visible = True
                        lbl_Fehlermeldung.BackColor = Color.OrangeRed
                        lbl_Fehlermeldung.ForeColor = Color.White
                    End If

                    Me.btn_Tischuebersicht.Text = "lade Ebenen ..."
                    Me.Refresh()

                    intErrorNumber = LoadTouchEbenenTCP()

                    If intErrorNumber = "" Then
                        ProgressBar1.Value += 1

                        Me.btn_Tischuebersicht.Text = "lade Touch ..."
                        Me.Refresh()

                        intErrorNumber = LoadTouchTastenTCP()

                        If intErrorNumber = "" Then
                            ProgressBar1.Value += 1

                            Me.btn_Tischuebersicht.Text = "lade Artikel ..."
                            Me.Refresh()

                            intErrorNumber = LoadArtikelTCP()
                            If intErrorNumber = "" Then
                                ProgressBar1.Value += 3

                                Me.btn_Tischuebersicht.Text = "lade Preisebenen ..."
                                Me.Refresh()

                                intErrorNumber = LoadPreisebenenTCP()
                                If intErrorNumber = "" Then
                                    ProgressBar1.Value += 1

                                    Me.btn_Tischuebersicht.Text = "lade Zahlarten ..."
                                    Me.Refresh()

                                    intErrorNumber = LoadZahlartenTCP()
                                    If intErrorNumber = "" Then
                                        ProgressBar1.Value += 1

                                        ' The form is re-enabled before the modal overview opens;
                                        ' after it closes, the status label is hidden and the
                                        ' method exits before the error block.
                                        Me.Enabled = True
                                        Cursor.Current = Cursors.Default
                                        Me.btn_Tischuebersicht.Text = "Start / Tischübersicht"
                                        frm_Tischuebersicht.ShowDialog()

                                        ProgressBar1.Visible = False
                                        lbl_Fehlermeldung.BackColor = Color.GreenYellow
                                        lbl_Fehlermeldung.ForeColor = Color.Black
                                        lbl_Fehlermeldung.Visible = False

                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

' Reached by the GoTo for a rejected terminal or by falling out of the nested Ifs when any loader
' returns non-empty; it restores the button and shows GlobalCommError.
Tischfehler:
            Me.Enabled = True
            Cursor.Current = Cursors.Default
            Me.btn_Tischuebersicht.Text = "Start / Tischübersicht"

            lbl_Fehlermeldung.Text = GlobalCommError
            lbl_Fehlermeldung.Visible = True
            lbl_Fehlermeldung.BackColor = Color.OrangeRed
            lbl_Fehlermeldung.ForeColor = Color.White

            ProgressBar1.Visible = False
        End If
    End Sub

    Private Sub TextBox_Benutzerkennung_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Benutzerkennung.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the manager dialog at the current form size, then refreshes the info label, battery
    ''' level included.
    ''' </summary>
    Private Sub btn_Manager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Manager.Click

        Global_Width = Me.Width
        Global_Height = Me.Height

        frm_manager.ShowDialog()

        ZeigeGlobaleInfos()

    End Sub


    ''' <summary>
    ''' Reads the battery level into the shared BatterieStand and rebuilds the device info label.
    ''' Only a return value of 1 from GetSystemPowerStatusEx counts as success; otherwise the label
    ''' shows 100%.
    ''' </summary>
    Sub ZeigeGlobaleInfos()
        Dim pwrstatus As New SYSTEM_POWER_STATUS_EX
        BatterieStand = 100
        If Convert.ToInt32(GetSystemPowerStatusEx(pwrstatus, False)) = 1 Then
            BatterieStand = pwrstatus.BatteryLifePercent
        End If

        lbl_GeraeteID.Text = "GeräteID: " & ProgrammSettings.GeraeteID & _
            vbCrLf & "HardwareID: " & DeviceHardwareID & _
            vbCrLf & "Server IP: " & ProgrammSettings.Serveradresse & ":" & ProgrammSettings.Portnummer.ToString & _
            vbCrLf & "Lokale IP: " & LokaleIP & _
            vbCrLf & String.Format("Akkustand: {0}%", BatterieStand)

    End Sub

    Private Sub frm_Hauptform_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ParentChanged

    End Sub

    Private Sub lbl_Version_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_Version.ParentChanged

    End Sub

    Private Sub lbl_GeraeteID_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_GeraeteID.ParentChanged

    End Sub

    Private Sub btn_beenden_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_beenden.Click
        Me.Close()
    End Sub

    Private Sub lbl_Copyright_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_Copyright.ParentChanged

    End Sub
End Class
