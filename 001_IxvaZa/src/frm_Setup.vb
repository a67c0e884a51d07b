''' <summary>
''' A setup form that edits the connection settings and tests the connection. On load it copies
''' ProgrammSettings into the controls. The test button checks WLAN and the port, writes the
''' controls back to ProgrammSettings, and calls SpeichereSettings and then LadeSettings. It then
''' sends a connection-test command through TCPSenden and rates the measured time. The two
''' navigation check boxes exclude each other through their click handlers, and the text boxes turn
''' the input panel on only while they have focus.
''' </summary>
Public Class frm_Setup

    Private Sub btn_beenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_beenden.Click
        Me.Close()
    End Sub

    Private Sub btn_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Test.Click

        lbl_status.Visible = True
        lbl_status.Text = vbNewLine & "Prüfe WLAN Verbindung ..."
        lbl_status.BackColor = Color.GreenYellow
        lbl_status.ForeColor = Color.Black

        ' Without a network the handler returns before any setting is written, and
        ' Label_WLANVorhanden shows the result of this check.
        If BestehtNetzwerkVerbindung() = False Then
            lbl_status.Text = vbNewLine & "WLAN-Verbindung nicht verfügbar!"
            lbl_status.BackColor = Color.OrangeRed
            lbl_status.ForeColor = Color.White
            Label_WLANVorhanden.Visible = False
            Exit Sub
        Else
            Label_WLANVorhanden.Visible = True
        End If

        warte(1) 'wegen Label-Betrachter 

        lbl_status.TextAlign = ContentAlignment.TopCenter

        ' The port must be a number the connection accepts (0 to 65535); otherwise nothing is changed.
        Dim Portnummer As Integer
        If Not Integer.TryParse(Me.TextBox_Portnummer.Text, Portnummer) OrElse Portnummer < 0 OrElse Portnummer > 65535 Then
            lbl_status.Text = vbNewLine & "Portnummer ungültig!"
            lbl_status.BackColor = Color.OrangeRed
            lbl_status.ForeColor = Color.White
            Exit Sub
        End If

        ' Settings are written only after the port has passed, so an invalid port also leaves the
        ' server name unchanged.
        ProgrammSettings.Serveradresse = Me.TextBox_Servername.Text
        ProgrammSettings.Portnummer = Portnummer

        ' Any device ID whose length is not exactly 8, including an empty one, is replaced, and
        ' the replacement appears in the combo box. For example, "DEV1" becomes DEVICE01.
        If Me.ComboBox_DeviceID.Text.Length <> 8 Then
            Me.ComboBox_DeviceID.Text = "DEVICE01"
        End If

        ProgrammSettings.GeraeteID = Me.ComboBox_DeviceID.Text

        ProgrammSettings.VerbindeAutomatisch = Me.CheckBox_verbindeautomatisch.Checked

        'Navigation in Formularlogik
        ProgrammSettings.ZweimalVersuchen = True
        ProgrammSettings.AlternativeNavigation = Me.CheckBox_Navigation.Checked
        ProgrammSettings.TCPAlt = Me.CheckBox_SeitenBlaettern.Checked
        ProgrammSettings.TCPTimeout = 15
        ' ZweimalVersuchen is True while the settings are saved and reloaded, and False for the
        ' test send below. Both the error exit and the normal end set it back to True.
        SpeichereSettings()
        LadeSettings()
        ProgrammSettings.ZweimalVersuchen = False

        lbl_status.Text = vbNewLine & "verbinde zu " & TextBox_Servername.Text & "..."
        lbl_status.BackColor = Color.GreenYellow
        lbl_status.ForeColor = Color.Black
        lbl_status.Visible = True
        Me.Refresh()

        ' The command is framed by # with | between fields, e.g. "#DEVICE01|CMD_CONNECTIONTEST|#".
        Dim TCPString As String = "#" & ProgrammSettings.GeraeteID & "|CMD_CONNECTIONTEST|#"
        Dim RückgabeString As String

        Dim TimeString As Integer

        Cursor.Current = Cursors.WaitCursor
        Me.Refresh()
        ' The form stays disabled during the send so that no second test can start. It is enabled
        ' again straight after TCPSenden returns, whatever the result.
        Me.Enabled = False

        'Performancemessung
        TimeString = Environment.TickCount And Int32.MaxValue

        RückgabeString = TCPSenden(TCPString)
        Cursor.Current = Cursors.Default
        Me.Enabled = True

        ' "COMFEHLER" is the reply that marks a failed send. This path exits early and skips the
        ' battery check at the end.
        If RückgabeString = "COMFEHLER" Then

            lbl_status.Text = vbNewLine & GlobalCommError
            lbl_status.BackColor = Color.OrangeRed
            lbl_status.ForeColor = Color.White

            ProgrammSettings.ZweimalVersuchen = True
            Exit Sub

        End If

        ' EmpfangeneDatenAufteilen fills Empfangsdaten, whose IstOk flag decides between success
        ' and the error display.
        EmpfangeneDatenAufteilen(RückgabeString)

        If Empfangsdaten.IstOk = True Then

            '0.7 --> Laborwert

            Dim Dauer
            ' The end time is masked like the start time, so both are non-negative millisecond
            ' counts.
            Dim EndZeit As Integer = Environment.TickCount And Int32.MaxValue

            ' The elapsed time is scaled by 0.7 and rounded by CInt. For example, 1000 ms elapsed
            ' gives 700 ms.
            Dauer = CInt((EndZeit - TimeString) * 0.7)

            ' Above 2000 ms the label turns orange, from 501 to 2000 white, and at 500 or less
            ' green. So a 3000 ms run (2100) counts as too slow, and a 700 ms run (490) as
            ' optimal.
            If Dauer > 2000 Then
                lbl_status.BackColor = Color.Orange
                lbl_status.ForeColor = Color.White
                lbl_status.Text = "Verbindungsstatus: OK" & vbNewLine & "Dauer: " & Dauer.ToString & " ms" & vbNewLine & "Netzwerkproblem, zu langsam!"
            ElseIf Dauer > 500 And Dauer <= 2000 Then
                lbl_status.BackColor = Color.White
                lbl_status.ForeColor = Color.Black
                lbl_status.Text = "Verbindungsstatus: OK" & vbNewLine & "Dauer: " & Dauer.ToString & " ms" & vbNewLine & "etwas zu langsam!"
            Else
                lbl_status.BackColor = Color.GreenYellow
                lbl_status.ForeColor = Color.Black
                lbl_status.Text = "Verbindungsstatus: OK" & vbNewLine & "Dauer: " & Dauer.ToString & " ms" & vbNewLine & "Verbindung optimal!"
            End If


        Else 'Keine Daten empfangen

            ' A reply that is parsed but not OK shows the same error text as a failed send. Unlike
            ' that case, it still reaches the reset of ZweimalVersuchen and the battery check.
            lbl_status.Text = vbNewLine & GlobalCommError
            lbl_status.BackColor = Color.OrangeRed
            lbl_status.ForeColor = Color.White

        End If

        ProgrammSettings.ZweimalVersuchen = True

        'Prüfung der Setup-Funktion auch wegen Batteriestand
        PruefeBatteriestand()

    End Sub

    ''' <summary>
    ''' Besides filling the controls, load sets ZweimalVersuchen to True and TCPTimeout to 15, the
    ''' same values the test handler writes.
    ''' </summary>
    Private Sub frm_Setup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.ComboBox_DeviceID.Text = ProgrammSettings.GeraeteID
        Me.TextBox_Portnummer.Text = ProgrammSettings.Portnummer.ToString
        Me.TextBox_Servername.Text = ProgrammSettings.Serveradresse

        Me.CheckBox_verbindeautomatisch.Checked = ProgrammSettings.VerbindeAutomatisch

        'Navigation in Formularlogik
        ProgrammSettings.ZweimalVersuchen = True
        Me.CheckBox_Navigation.Checked = ProgrammSettings.AlternativeNavigation
        Me.CheckBox_SeitenBlaettern.Checked = ProgrammSettings.TCPAlt
        ProgrammSettings.TCPTimeout = 15
    End Sub

    Private Sub frm_Setup_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Every repaint rescales the controls to FensterBreite and FensterHoehe.
        ResizeControls(Me, FensterBreite, FensterHoehe)

    End Sub

    Private Sub TextBox_Servername_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Servername.GotFocus
        ' The input panel is on only while the server or port box has focus, and each LostFocus
        ' handler turns it off again.
        InputPanel1.Enabled = True
    End Sub

    Private Sub TextBox_Servername_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Servername.LostFocus
        InputPanel1.Enabled = False
    End Sub

    Private Sub TextBox_Portnummer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Portnummer.GotFocus
        InputPanel1.Enabled = True
    End Sub

    Private Sub TextBox_Portnummer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Portnummer.LostFocus
        InputPanel1.Enabled = False
    End Sub

    Private Sub CheckBox_SeitenBlaettern_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_SeitenBlaettern.CheckStateChanged
    End Sub

    Private Sub CheckBox_SeitenBlaettern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_SeitenBlaettern.Click
        ' Checking either option unchecks the other. Unchecking one leaves the other as it was, so
        ' both can be off but never both on through clicks.
        If CheckBox_SeitenBlaettern.Checked = True Then CheckBox_Navigation.Checked = False
    End Sub

    Private Sub CheckBox_Navigation_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Navigation.CheckStateChanged
    End Sub

    Private Sub CheckBox_Navigation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Navigation.Click
        If CheckBox_Navigation.Checked = True Then CheckBox_SeitenBlaettern.Checked = False
    End Sub
End Class
