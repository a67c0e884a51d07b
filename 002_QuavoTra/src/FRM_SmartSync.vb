' Monitors and configures up to three networked devices, each with a stored IP address, printer
' and model, while a web server started on load serves them. Load places the window, restores the
' three slots from My.Settings, loads article data, starts the polling timer and then the web
' server. Closing the form, or the back-office exit path, stops the server again. Each timer tick
' reads the shared GlobaleSmartSyncIP and GlobalSmartSyncStatusMeldung and writes the status into
' the slot whose IP matches. The visibility of the TextBox_Debug boxes doubles as the mode flag:
' visible means a read-only view, and hidden means a manager has unlocked editing. Option Compare
' Text makes every string "=" and "<>" comparison here case-insensitive, including the operator
' code checks.
Option Compare Text

Imports System.IO
Imports System.IO.Compression
Imports System.Net

Public Class FRM_SmartSync

    Private Sub FRM_SmartSync_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' gerade is True, so it serves as the Case value that catches an enabled firewall in both
        ' Select blocks below.
        Dim gerade As Boolean = True

        ' "-" marks that no device has called in yet; the tick handler shows it in white and never
        ' flags it red.
        GlobaleSmartSyncIP = "-"

        ' The selector is the constant 3, so only the last case runs: Top becomes 350 and the form
        ' height becomes 350 + 88 = 438.
        Select Case 3
            Case 0
                Panel_ToolsUnten.Top = 150
            Case 1
                Panel_ToolsUnten.Top = 150
            Case 2
                Panel_ToolsUnten.Top = 250
            Case 3
                Panel_ToolsUnten.Top = 350
        End Select
        Me.Height = Panel_ToolsUnten.Top + 88

        ' The right and bottom edges are aligned with the primary screen's working area, which
        ' excludes the taskbar, so the window sits in the bottom-right corner.
        Me.Left = Screen.PrimaryScreen.WorkingArea.Right - Me.Width
        Me.Top = Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height


        Select Case FireWallIsEnabled()
            Case False
                lbl_firewall.Text = "Firewall deaktiviert"
            Case gerade
                lbl_firewall.Text = "Firewall aktiviert"
        End Select

        BefuelleComboMitDruckern(ComboBox_Drucker1)
        BefuelleComboMitDruckern(ComboBox_Drucker2)
        BefuelleComboMitDruckern(ComboBox_Drucker3)

        ' Printer names are restored only after the combos are filled, so a stored name can match
        ' one of the listed entries.
        ComboBox_Drucker1.Text = My.Settings.SMARTDrucker1
        ComboBox_Drucker2.Text = My.Settings.SMARTDrucker2
        ComboBox_Drucker3.Text = My.Settings.SMARTDrucker3

        ' Assigning SelectedIndex raises SelectedIndexChanged when the value differs from the
        ' current one, which shows the device picture and writes the same value back to the
        ' setting. A stored index outside the item range makes the assignment throw.
        ComboBox_Modell1.SelectedIndex = My.Settings.SMARTDevice1
        ComboBox_Modell2.SelectedIndex = My.Settings.SMARTDevice2
        ComboBox_Modell3.SelectedIndex = My.Settings.SMARTDevice3
        TextBox_IP1.Text = My.Settings.SMARTIP1
        TextBox_IP2.Text = My.Settings.SMARTIP2
        TextBox_IP3.Text = My.Settings.SMARTIP3

        Label_Drucker1.Text = "Aktivität:"
        Label_Drucker2.Text = "Aktivität:"
        Label_Drucker3.Text = "Aktivität:"

        ' ExtractWebsite clears and refills this folder.
        If Directory.Exists("c:/QuavoTra/SmartWSRV") = False Then Directory.CreateDirectory("c:/QuavoTra/SmartWSRV")


        LadeArtikelgruppen()
        LadeArtikelDatenbank(0, "")
        ' Calling the tick handler directly fills the status labels at once. Because the handler
        ' ends with Start, this call also starts the timer, while GlobaleSmartSyncIP is still "-".
        Timer_SmartSync_Tick(sender, e)
        ' The web server is started last, after the article groups and the article database are
        ' loaded.
        StarteWebserver()

        If DemoModus Then
            lbl_Verbindungsdaten.Text = "Server IP: DEMO " & Serveradresse & " | Port:" & SmartServerPort
        Else
            lbl_Verbindungsdaten.Text = "Server IP: " & Serveradresse & " | Port:" & SmartServerPort
        End If

        Select Case FireWallIsEnabled()
            Case False
                lbl_firewall.Text = "Firewall deaktiviert"
            Case gerade
                lbl_firewall.Text = "Firewall aktiviert"
        End Select


    End Sub

    Private Sub Timer_SmartSync_Tick(sender As Object, e As EventArgs) Handles Timer_SmartSync.Tick
        ' The timer is stopped for the duration of the handler, so the DoEvents call below cannot
        ' dispatch another Tick into this handler while it is still running.
        Timer_SmartSync.Stop()


        Label_AktuelleIP.Text = GlobaleSmartSyncIP
        Label_AktuelleIP.ForeColor = Color.White

        ' Slots are tried in order 1 to 3, so if two slots store the same IP, only the first one
        ' is updated. For example, when the IP is stored only in slot 2, only TextBox_Debug2 and
        ' Label_ZuletztOnline2 change.
        If GlobaleSmartSyncIP = My.Settings.SMARTIP1 Then
            TextBox_Debug1.Text = GlobalSmartSyncStatusMeldung
            Label_ZuletztOnline1.Text = Now.ToString("dd.MM.yyyy HH:mm:ss")

        ElseIf GlobaleSmartSyncIP = My.Settings.SMARTIP2 Then
            TextBox_Debug2.Text = GlobalSmartSyncStatusMeldung
            Label_ZuletztOnline2.Text = Now.ToString("dd.MM.yyyy HH:mm:ss")


        ElseIf GlobaleSmartSyncIP = My.Settings.SMARTIP3 Then
            TextBox_Debug3.Text = GlobalSmartSyncStatusMeldung
            Label_ZuletztOnline3.Text = Now.ToString("dd.MM.yyyy HH:mm:ss")

        Else
            ' A request from an address that matches no slot turns the label red, while the "-"
            ' start value stays white.
            If GlobaleSmartSyncIP <> "-" Then Label_AktuelleIP.ForeColor = Color.Red
        End If

        Windows.Forms.Application.DoEvents()

        Timer_SmartSync.Start()

    End Sub

    ''' <summary>
    ''' Rebuilds the folder from the embedded wsrv resource: it clears the folder, writes the zip
    ''' there, extracts it in place, then rewrites each HTML file.
    ''' </summary>
    Private Sub ExtractWebsite()

        Dim filePath As String = "c:/QuavoTra/SmartWSRV/wsrv.zip"


        ' Files and subdirectories from an earlier extraction are deleted, because
        ' ExtractToDirectory throws if an entry's target file already exists.
        For Each f In System.IO.Directory.GetFiles("c:/QuavoTra/SmartWSRV")
            System.IO.File.Delete(f)
        Next
        For Each d In System.IO.Directory.GetDirectories("c:/QuavoTra/SmartWSRV")
            System.IO.Directory.Delete(d, True)
        Next

        ' The archive itself is written into the destination folder, so it stays there beside the
        ' extracted files.
        System.IO.File.WriteAllBytes(filePath, My.Resources.wsrv)

        Dim destinationPath As String = "c:/QuavoTra/SmartWSRV"
        Dim encoding As System.Text.Encoding = System.Text.Encoding.UTF8

        ' UTF-8 is used to decode entry names that carry no Unicode flag in the archive.
        ZipFile.ExtractToDirectory(filePath, destinationPath, encoding)

        Dim fileList() As String

        fileList = Directory.GetFiles("c:/QuavoTra/SmartWSRV", "*.html", System.IO.SearchOption.AllDirectories)
        Dim strContents As String = ""

        ' Each .html file in the folder or any subfolder is read whole and written back whole with
        ' append off. Its text therefore passes through ReadAllText's encoding detection and
        ' WriteAllText's default encoding.
        For Each chfrom In fileList
            strContents = My.Computer.FileSystem.ReadAllText(chfrom.ToString)
            My.Computer.FileSystem.WriteAllText(chfrom.ToString, strContents, False)
        Next


    End Sub

    Private Sub btn_SmartSyncBackoffice_Click(sender As Object, e As EventArgs) Handles btn_SmartSyncBackoffice.Click

        ' This check runs before the code prompt. When the folder is missing, the settings are
        ' saved with nichtbeendet set to False and the whole process ends.
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Der TorleViaFlexX Datenordner '" & FlexX_Datenverzeichnis & "' ist nicht mehr vorhanden oder nicht erreichbar. Kontrollieren Sie Ihre Netzwerkverbindung und den Datenordner!", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' End stops the process at once. FormClosing does not run on this path, so the web
            ' server is stopped here before it.
            My.Settings.nichtbeendet = False
            My.Settings.Save()
            StoppeWebserver()
            End
        End If

        ' An empty entry ends the handler without any message.
        Dim ibBCode As String = InputboxSelf("Bitte geben Sie Ihre Berechtigung ein!", "Berechtigung eingeben", "", True)
        If ibBCode = "" Then Exit Sub

        ' Operators 1 to MaxBedienerAnzahlEver are scanned, and a code matching any of the three
        ' login codes counts only together with ManagerRecht. A match without that right does not
        ' stop the loop, so a later manager with the same code can still open the dialog. When
        ' nothing matches, nothing is shown.
        For i = 1 To MaxBedienerAnzahlEver
            If Bediener(i).AnmeldeCode1 = ibBCode Or Bediener(i).AnmeldeCode2 = ibBCode Or Bediener(i).AnmeldeCode3 = ibBCode Then
                If Bediener(i).ManagerRecht = True Then
                    BedienerIndex = i
                    frm_backoffice.ShowDialog()
                    ' The article database is reloaded after the modal dialog closes, so changes
                    ' made in the back office take effect here.
                    LadeArtikelDatenbank(0, "")
                    Exit For
                End If
            End If
        Next
    End Sub

    Private Sub FRM_SmartSync_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Stops the web server that Load started.
        StoppeWebserver()

    End Sub

    Private Sub Button_Notaus_Click(sender As Object, e As EventArgs) Handles Button_Notaus.Click

        Me.Cursor = Cursors.WaitCursor
        Button_Notaus.Enabled = False
        ' Clears the shared istinSyncResponse flag; the wait cursor and the disabled button cover
        ' only this one assignment.
        istinSyncResponse = False
        Button_Notaus.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ComboBox_Drucker1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Drucker1.SelectedIndexChanged

        With ComboBox_Drucker1
            ' "add printer ..." is treated as a command entry: it opens the printer dialog,
            ' refills the list and clears the text, so the entry is not stored as SMARTDrucker1.
            ' Any other text is saved, even text that is not in the list.
            If .Text = "add printer ..." Then
                frm_drucker.ShowDialog()
                BefuelleComboMitDruckern(ComboBox_Drucker1)
                .Text = ""
            Else
                My.Settings.SMARTDrucker1 = .Text
            End If
        End With

    End Sub

    Private Sub ComboBox_Drucker2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Drucker2.SelectedIndexChanged
        With ComboBox_Drucker2
            ' Same rule as ComboBox_Drucker1, for slot 2 and SMARTDrucker2.
            If .Text = "add printer ..." Then
                frm_drucker.ShowDialog()
                BefuelleComboMitDruckern(ComboBox_Drucker2)
                .Text = ""
            Else
                My.Settings.SMARTDrucker2 = .Text
            End If
        End With
    End Sub

    Private Sub ComboBox_Drucker3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Drucker3.SelectedIndexChanged
        With ComboBox_Drucker3
            ' Same rule as ComboBox_Drucker1, for slot 3 and SMARTDrucker3.
            If .Text = "add printer ..." Then
                frm_drucker.ShowDialog()
                BefuelleComboMitDruckern(ComboBox_Drucker3)
                .Text = ""
            Else
                My.Settings.SMARTDrucker3 = .Text
            End If
        End With
    End Sub

    Private Sub ComboBox_Modell1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Modell1.SelectedIndexChanged

        ' The index is saved first, then mapped to a picture: 0 smartphone, 1 tablet, 2 m2, 3 v2.
        ' Any other value, such as -1 for no selection, leaves the current picture in place.
        My.Settings.SMARTDevice1 = ComboBox_Modell1.SelectedIndex
        Select Case My.Settings.SMARTDevice1
            Case 0
                PictureBox_Device1.Image = My.Resources.smartphone
            Case 1
                PictureBox_Device1.Image = My.Resources.tablet
            Case 2
                PictureBox_Device1.Image = My.Resources.m2
            Case 3
                PictureBox_Device1.Image = My.Resources.v2
        End Select

    End Sub

    Private Sub ComboBox_Modell2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Modell2.SelectedIndexChanged

        ' Same mapping as slot 1, stored in SMARTDevice2.
        My.Settings.SMARTDevice2 = ComboBox_Modell2.SelectedIndex
        Select Case My.Settings.SMARTDevice2
            Case 0
                PictureBox_Device2.Image = My.Resources.smartphone
            Case 1
                PictureBox_Device2.Image = My.Resources.tablet
            Case 2
                PictureBox_Device2.Image = My.Resources.m2
            Case 3
                PictureBox_Device2.Image = My.Resources.v2
        End Select

    End Sub

    Private Sub ComboBox_Modell3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Modell3.SelectedIndexChanged

        ' Same mapping as slot 1, stored in SMARTDevice3.
        My.Settings.SMARTDevice3 = ComboBox_Modell3.SelectedIndex
        Select Case My.Settings.SMARTDevice3
            Case 0
                PictureBox_Device3.Image = My.Resources.smartphone
            Case 1
                PictureBox_Device3.Image = My.Resources.tablet
            Case 2
                PictureBox_Device3.Image = My.Resources.m2
            Case 3
                PictureBox_Device3.Image = My.Resources.v2
        End Select

    End Sub

    Private Sub TextBox_IP1_TextChanged(sender As Object, e As EventArgs) Handles TextBox_IP1.TextChanged

    End Sub

    ''' <summary>
    ''' IPAddress.TryParse accepts both IPv4 and IPv6 text, and an empty string fails. It also
    ''' accepts shortened IPv4 forms, so "10" passes as valid.
    ''' </summary>
    Private Function IsValidIPAddress(ipString As String) As Boolean
        Dim parsedAddress As IPAddress = Nothing
        Return IPAddress.TryParse(ipString, parsedAddress)
    End Function

    Private Sub TextBox_IP2_TextChanged(sender As Object, e As EventArgs) Handles TextBox_IP2.TextChanged

    End Sub

    Private Sub TextBox_IP3_TextChanged(sender As Object, e As EventArgs) Handles TextBox_IP3.TextChanged

    End Sub

    ''' <summary>
    ''' On leaving the box, a valid address is stored at once. An invalid one only shows the error,
    ''' so the setting keeps its old value while the box keeps the rejected text.
    ''' </summary>
    Private Sub TextBox_IP1_LostFocus(sender As Object, e As EventArgs) Handles TextBox_IP1.LostFocus
        If IsValidIPAddress(TextBox_IP1.Text) Then
            My.Settings.SMARTIP1 = TextBox_IP1.Text
        Else
            MessageBox.Show("Ungültige IP-Adresse", "Ungültige IP-Adresse", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Same rule as TextBox_IP1, stored in SMARTIP2.
    ''' </summary>
    Private Sub TextBox_IP2_LostFocus(sender As Object, e As EventArgs) Handles TextBox_IP2.LostFocus
        If IsValidIPAddress(TextBox_IP2.Text) Then
            My.Settings.SMARTIP2 = TextBox_IP2.Text
        Else
            MessageBox.Show("Ungültige IP-Adresse", "Ungültige IP-Adresse", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Same rule as TextBox_IP1, stored in SMARTIP3.
    ''' </summary>
    Private Sub TextBox_IP3_LostFocus(sender As Object, e As EventArgs) Handles TextBox_IP3.LostFocus
        If IsValidIPAddress(TextBox_IP3.Text) Then
            My.Settings.SMARTIP3 = TextBox_IP3.Text
        Else
            MessageBox.Show("Ungültige IP-Adresse", "Ungültige IP-Adresse", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub Button_Konfig_Click(sender As Object, e As EventArgs) Handles Button_Konfig.Click

        ' A hidden TextBox_Debug1 means editing is unlocked, so this branch locks all three slots
        ' and returns to the status view. The values were already saved by the individual change
        ' and LostFocus handlers.
        If TextBox_Debug1.Visible = False Then
            TextBox_IP1.BorderStyle = BorderStyle.None
            ComboBox_Drucker1.Enabled = False
            ComboBox_Modell1.Enabled = False
            TextBox_IP2.BorderStyle = BorderStyle.None
            ComboBox_Drucker2.Enabled = False
            ComboBox_Modell2.Enabled = False
            TextBox_IP3.BorderStyle = BorderStyle.None
            ComboBox_Drucker3.Enabled = False
            ComboBox_Modell3.Enabled = False

            TextBox_Debug1.Visible = True
            TextBox_Debug2.Visible = True
            TextBox_Debug3.Visible = True

            Label_Drucker1.Text = "Aktivität:"
            Label_Drucker2.Text = "Aktivität:"
            Label_Drucker3.Text = "Aktivität:"

            Label_Modell1.Visible = False
            Label_Modell2.Visible = False
            Label_Modell3.Visible = False

            Button_Konfig.Text = "Geräte konfigurieren"

            Exit Sub

        Else
            ' Unlocking needs the same manager check as the back office. The first operator whose
            ' login code matches and who has ManagerRecht unlocks the slots and becomes
            ' BedienerIndex; otherwise nothing changes.
            Dim ibBCode As String = InputboxSelf("Bitte geben Sie Ihre Berechtigung ein!", "Berechtigung eingeben", "", True)
            If ibBCode = "" Then Exit Sub

            For i = 1 To MaxBedienerAnzahlEver
                If Bediener(i).AnmeldeCode1 = ibBCode Or Bediener(i).AnmeldeCode2 = ibBCode Or Bediener(i).AnmeldeCode3 = ibBCode Then
                    If Bediener(i).ManagerRecht = True Then
                        BedienerIndex = i
                        TextBox_IP1.BorderStyle = BorderStyle.FixedSingle
                        ComboBox_Drucker1.Enabled = True
                        ComboBox_Modell1.Enabled = True
                        TextBox_IP2.BorderStyle = BorderStyle.FixedSingle
                        ComboBox_Drucker2.Enabled = True
                        ComboBox_Modell2.Enabled = True
                        TextBox_IP3.BorderStyle = BorderStyle.FixedSingle
                        ComboBox_Drucker3.Enabled = True
                        ComboBox_Modell3.Enabled = True

                        TextBox_Debug1.Visible = False
                        TextBox_Debug2.Visible = False
                        TextBox_Debug3.Visible = False

                        Label_Drucker1.Text = "Drucker:"
                        Label_Drucker2.Text = "Drucker:"
                        Label_Drucker3.Text = "Drucker:"

                        Label_Modell1.Visible = True
                        Label_Modell2.Visible = True
                        Label_Modell3.Visible = True

                        Button_Konfig.Text = "Konfiguration speichern"

                        Exit For
                    End If
                End If
            Next
        End If

    End Sub


    Private Sub TextBox_IP1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_IP1.KeyUp
        ' In view mode, every key release restores the stored IP, so typing cannot change the box;
        ' only unlocked editing lets the text stay. For example, typing a digit in view mode puts
        ' SMARTIP1 back immediately.
        If TextBox_Debug1.Visible = True Then
            TextBox_IP1.Text = My.Settings.SMARTIP1
        End If
    End Sub

    Private Sub TextBox_IP2_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_IP2.KeyUp
        ' Same rule as TextBox_IP1, restoring SMARTIP2.
        If TextBox_Debug2.Visible = True Then
            TextBox_IP2.Text = My.Settings.SMARTIP2
        End If
    End Sub

    Private Sub TextBox_IP3_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_IP3.KeyUp
        ' Same rule as TextBox_IP1, restoring SMARTIP3.
        If TextBox_Debug3.Visible = True Then
            TextBox_IP3.Text = My.Settings.SMARTIP3
        End If
    End Sub

    Private Sub FRM_SmartSync_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Each time the form becomes active, focus moves to TextBox_focus rather than to one of
        ' the device controls.
        TextBox_focus.Focus()
    End Sub
End Class
