' Handles the manager window's buttons for closing, unlocking all tables, setting the time and
' running a repeated connection test. The connection test button toggles: the first click sets
' TestAktiv and loops, sending a ping command through TCPSenden, timing the reply and showing
' current, minimum and maximum times on coloured panels. A click while the loop runs clears
' TestAktiv so the loop stops. The unlock and close buttons stay disabled during a test and are
' re-enabled on each exit path.
Partial Public Class frm_manager

    ''' <summary>
    ''' Shared by the running loop and later clicks; the loop in btn_Verbindungstest_Click continues
    ''' only while this is True.
    ''' </summary>
    Dim TestAktiv As Boolean = False

    Private Sub btn_beenden_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_beenden.Click
        Me.Close()
    End Sub

    Private Sub btn_Entsperren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Entsperren.Click
        Dim TmpError As String
        ' The form is disabled and the wait cursor shown during the blocking call; the error
        ' branch restores both before leaving.
        Me.Enabled = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        TmpError = EntsperreAlleTische()
        ' An empty return from EntsperreAlleTische counts as success, and only then is the count
        ' read from Empfangsdaten.VALUE.
        If TmpError <> "" Then
            MsgBox(GlobalCommError)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Enabled = True
            Exit Sub
        End If
        lbl_Ausgabe.Text = "Es wurden " & Empfangsdaten.VALUE & " Tische entsperrt"

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Enabled = True
    End Sub

    Private Sub frm_manager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TestAktiv = False

        ' wenn das FormLayout nicht in Ordnung ist => Controls neu anordnen 
        ResizeControls(Me, FensterBreite, FensterHoehe)
    End Sub

    Private Sub btn_Verbindungstest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Verbindungstest.Click
        Dim StartZeit As Integer = 0
        Dim EndZeit As Integer = 0
        Dim TMP_Aktuelle_RTs As Integer = 0  'aktuell erreichte Höchstgeschwindigkeit
        Dim Max_RT As Integer = 0            'maximal eereichte Höchstgeschwindigkeit
        Dim Min_rt As Integer = 0

        ' Testlauf aktiv?
        If TestAktiv = True Then
            ' Testlauf durch User beenden
            TestAktiv = False
            ' Reached when the button is clicked while an earlier call of this handler is still
            ' looping; the looping call then sees TestAktiv False and leaves its loop.
            btn_Verbindungstest.Text = "Verbindungstest starten"
            lbl_status.Text = ""
            ProgressBar1.Value = 1
            ProgressBar1.Visible = False
            btn_Entsperren.Enabled = True
            btn_beenden.Enabled = True
            ' The test button stays disabled during the two-second wait, so a new test cannot
            ' start straight after stopping.
            btn_Verbindungstest.Enabled = False
            warte(2)
            btn_Verbindungstest.Enabled = True
        Else
            ' Testlauf starten
            TestAktiv = True ' Schleife starten

            btn_Verbindungstest.Text = "Verbindungstest abbrechen"
            btn_Entsperren.Enabled = False
            btn_beenden.Enabled = False

            ' Value is set to 1 before Minimum becomes 1, so it already lies inside the new 1 to
            ' 20 range.
            ProgressBar1.Value = 1
            ProgressBar1.Maximum = 20
            ProgressBar1.Minimum = 1
            ProgressBar1.Visible = True
            While TestAktiv = True
                lbl_status.Text = "Verbindungstest (4kb) läuft ..."
                lbl_status.ForeColor = Color.Black
                lbl_status.Visible = True
                warte(0.1)
                'ok jetzt geht es los

                Dim MeinText As String = "#" & ProgrammSettings.GeraeteID & "|CMD_CONNTESTPING|#"
                ' Masking with Int32.MaxValue clears the sign bit, so both tick values are
                ' non-negative; their difference is the ping's round trip in milliseconds.
                StartZeit = System.Environment.TickCount And Int32.MaxValue
                Dim RUECKGABEWERT As String = TCPSenden(MeinText)
                EndZeit = System.Environment.TickCount And Int32.MaxValue
                ' The literal COMFEHLER from TCPSenden marks a failed transfer. The buttons are
                ' restored here because Exit Sub skips the code after the loop.
                If RUECKGABEWERT = "COMFEHLER" Then
                    lbl_status.Text = GlobalCommError
                    lbl_status.ForeColor = Color.OrangeRed
                    '**********************************************
                    ' Schleife beenden
                    '**********************************************
                    TestAktiv = False
                    btn_Verbindungstest.Text = "Verbindungstest starten"
                    btn_Entsperren.Enabled = True
                    btn_beenden.Enabled = True
                    Exit Sub
                End If
                ' The bar advances twice per pass and wraps back to 1 on reaching 20, so it keeps
                ' moving for as long as the test runs.
                ProgressBar1.Value += 1
                If ProgressBar1.Value = ProgressBar1.Maximum Then ProgressBar1.Value = 1
                warte(0.1)
                ' The elapsed time is scaled by 0.7 and converted back to Integer, so 200 ms
                ' elapsed shows as 140.
                TMP_Aktuelle_RTs = (EndZeit - StartZeit) * 0.7

                ' neuen Maximalwert festlegen
                If TMP_Aktuelle_RTs > Max_RT Then
                    Max_RT = TMP_Aktuelle_RTs
                End If

                ' neuen Minimalwert festlegen
                If TMP_Aktuelle_RTs < Min_rt Or Min_rt = 0 Then
                    ' A Min_rt of 0 counts as unset, so the first result becomes the minimum, and
                    ' a result of 0 is replaced on the next pass.
                    Min_rt = TMP_Aktuelle_RTs
                End If

                lbl_status.ForeColor = Color.Black
                Label_aktuell.Text = TMP_Aktuelle_RTs.ToString & " ms"
                Label_minimal.Text = Min_rt.ToString & " ms"
                Label_maximal.Text = Max_RT.ToString & " ms"

                ' Labels in Abhängigkeit des Wertes einfärben
                Dim tmp_color As Color = Color.Transparent
                ' Values up to 500 colour green-yellow and 501 upward orange-red, so the two cases
                ' cover every integer. The minimum and maximum panels use the same rule.
                Select Case TMP_Aktuelle_RTs
                    Case Is < 501
                        tmp_color = Color.GreenYellow
                    Case Is > 500
                        tmp_color = Color.OrangeRed
                End Select
                Panel_aktuell.BackColor = tmp_color

                Select Case Min_rt
                    Case Is < 501
                        tmp_color = Color.GreenYellow
                    Case Is > 500
                        tmp_color = Color.OrangeRed
                End Select
                Panel_minimal.BackColor = tmp_color

                Select Case Max_RT
                    Case Is < 501
                        tmp_color = Color.GreenYellow
                    Case Is > 500
                        tmp_color = Color.OrangeRed
                End Select
                Panel_Maximal.BackColor = tmp_color

                ProgressBar1.Value += 1
                If ProgressBar1.Value = ProgressBar1.Maximum Then ProgressBar1.Value = 1
                warte(0.1)
            End While

            ' Reached only after the user stops the test, because the error path leaves through
            ' Exit Sub.
            btn_Verbindungstest.Text = "Verbindungstest starten"
            btn_Entsperren.Enabled = True
            btn_beenden.Enabled = True
        End If

    End Sub

    Private Sub btn_Zeiteinstellen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Zeiteinstellen.Click
        Call StelleAtomZeit()
    End Sub
End Class
