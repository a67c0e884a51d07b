' Shows the tables for selection: by keypad entry, in one of several lists fetched over TCP, or on
' a tapped graphical plan. A chosen table is opened modally in frm_buchen, or an info receipt is
' printed for it. Each view first calls TischAnsichtenAusblenden to reset the shared controls,
' then stores its code in ProgrammSettings.ArtDerTischAnsicht: 1 keypad, 2 names, 3 Stammgast, 4
' occupied, 5 own, and 6 to 9 for plans 1 to 4. RefreshTischAnsicht uses that code to rebuild the
' same view. The chosen table travels in the shared Tischnummer, and BefindetSichInTischOeffnen
' blocks input handlers while a table is open.
Imports System.ComponentModel

Public Class frm_Tischuebersicht

    ''' <summary>
    ''' Digits typed on the keypad so far, converted to Tischnummer by NummernEingabeZeigen. An
    ''' empty string means nothing has been typed yet.
    ''' </summary>
    Dim TischnummerString As String = ""
    Dim AktuellerTischplan As Integer = 1

    Private Sub frm_Tischuebersicht_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Stops the keep-alive pings so no tick fires against a form that is closing.
        KeepAliveTimer.Enabled = False
    End Sub

    Private Sub frm_Tischuebersicht_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Scales the designer layout to the window size before any view is positioned, because
        ' later placements read the resized control sizes.
        ResizeControls(Me, FensterBreite, FensterHoehe)

        ' A menu panel with height 0 is the closed state; btn_menue_Click toggles it by checking
        ' for that height.
        Panel_menue.Height = 0
        Panel_menue.Left = 0
        Panel_menue.Top = Panel_titel.Height + 1

        ' Restores the view last stored in ProgrammSettings.ArtDerTischAnsicht, so the overview
        ' reopens where the operator left it.
        Call RefreshTischAnsicht(sender, e)

        Me.Enabled = True

        ' The timer ticks every 20 seconds. Its tick only sends a ping when the last recorded
        ' communication is at least 10 seconds old.
        KeepAliveTimer.Interval = 20000
        KeepAliveTimer.Enabled = True

        btn_plan1.Text = Tischplanname(1)
        btn_plan2.Text = Tischplanname(2)
        btn_plan3.Text = Tischplanname(3)
        btn_plan4.Text = Tischplanname(4)

        If Demomodus Then
            lbl_Titel.Text = "DEMO " & PDABediener.Name & vbCrLf & Now.ToString("dd.MM.yyyy HH:mm")
        Else
            lbl_Titel.Text = PDABediener.Name & vbCrLf & Now.ToString("dd.MM.yyyy HH:mm")
        End If

    End Sub



    Private Sub frm_Tischuebersicht_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub btn_verlassen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_abmelden.Click

        ' Settings are saved after the views are hidden so the currently stored ArtDerTischAnsicht
        ' is what gets persisted.
        Panel_menue.Height = 0

        Call TischAnsichtenAusblenden()

        Call SpeichereSettings()

        Me.Close()

    End Sub

    Private Sub btn_setup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_menue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_menue.Click

        AktuellerTischplan = 1

        ' Toggles the menu. Opening sizes it to end 5 pixels below its last button, btn_abmelden.
        ' Closing redraws the current view with TischAnsichtLight set, so a graphical plan is
        ' redrawn without reloading its layout, while occupancy is still fetched.
        If Panel_menue.Height = 0 Then
            Panel_menue.Top = Panel_titel.Height + 1
            Panel_menue.Height = btn_abmelden.Top + btn_abmelden.Height + 5
        Else
            Panel_menue.Height = 0
            TischAnsichtLight = True
            Call RefreshTischAnsicht(sender, e)
            TischAnsichtLight = False
            ' Closing the menu also clears any red error colouring left on both title bars by the
            ' keep-alive timer.
            frm_buchen.Panel_titel.BackColor = Color.White
            frm_buchen.lbl_Titel.BackColor = Color.White
            Panel_titel.BackColor = Color.White
            lbl_Titel.BackColor = Color.White
        End If

        If Demomodus Then
            lbl_Titel.Text = "DEMO " & PDABediener.Name & vbCrLf & Now.ToString("dd.MM.yyyy HH:mm")
        Else
            lbl_Titel.Text = PDABediener.Name & vbCrLf & Now.ToString("dd.MM.yyyy HH:mm")
        End If

    End Sub

    Private Sub btn_plan1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_plan1.Click
        ' Both flags are cleared so the plan layout and the table occupancy are fully reloaded,
        ' not redrawn from cached data.
        TischAnsichtLight = False : TischAnsichtUltraLight = False
        Call GrafischenTischplanAnzeigen(1)
    End Sub

    Private Sub btn_Tischnummern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Tischnummern.Click

        ' The keypad view needs no network call; the open and receipt buttons stay disabled (from
        ' TischAnsichtenAusblenden) until a valid number is typed.
        Call TischAnsichtenAusblenden()

        TischnummerString = ""

        Panel_TischNummer.Left = 0
        Panel_TischNummer.Top = Panel_titel.Height + 1
        Panel_TischNummer.Width = Me.Width + 2
        ' The keypad panel fills everything from just below the title bar down to the bottom of
        ' the global screen height.
        Panel_TischNummer.Height = Global_Height - Panel_TischNummer.Top

        Panel_TischNummer.Visible = True

        ProgrammSettings.ArtDerTischAnsicht = 1

    End Sub

    Private Sub btn_Tischnamen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Tischnamen.Click

        Dim Tischinfo As String = ""

        Call TischAnsichtenAusblenden()

        Me.Enabled = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The list is built from whatever Tischliste holds after the load, even when an error was
        ' reported, so stale entries may remain visible.
        Dim Fehler As String = LadeAlleTischNamenTCP()
        If Fehler <> "" Then MsgBox(Fehler)

        ListBox_Tische.Left = 0
        ListBox_Tische.Top = Panel_titel.Height
        ListBox_Tische.Width = Me.Width + 2
        ' This reduces to btn_oeffnen.Top - ListBox_Tische.Top + 20: the list ends 20 pixels below
        ' the top of the open button. Example: with a title height of 40 and the button top at
        ' 260, the height is 240.
        ListBox_Tische.Height = Me.Height - ListBox_Tische.Top - (Me.Height - btn_oeffnen.Top) + 20
        ListBox_Tische.Visible = True

        ListBox_Tische.Items.Clear()

        ' Table numbers run 1 to 2000, the same range NummernEingabeZeigen accepts. Only tables
        ' with a non-blank name are listed here.
        For Tischnummer As Integer = 1 To 2000

            If Trim(Tischliste(Tischnummer).Name) <> "" Then 'BEL
                ' Builds a fixed-width sum column by left-padding with zeros and keeping the last
                ' 8 characters. Example: table 12 with Summe 5.5 gives "0012 | 00005.50 | name",
                ' with the decimal separator following the current culture.
                Tischinfo = Strings.Right("00000" & FormatNumber(Tischliste(Tischnummer).Summe, 2), 8)
                ListBox_Tische.Items.Add(Tischnummer.ToString("0000") & " | " & Tischinfo & " | " & Tischliste(Tischnummer).Name)
            End If

        Next Tischnummer

        Me.Enabled = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ProgrammSettings.ArtDerTischAnsicht = 2

    End Sub

    Private Sub btn_belegteTische_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_belegteTische.Click

        Dim Tischinfo As String = ""

        Call TischAnsichtenAusblenden()

        Me.Enabled = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Unlike the names view, this list includes a table only if its belegt flag is set,
        ' whatever its name.
        Dim Fehler As String = LadeBelegteTischeTCP()
        If Fehler <> "" Then MsgBox(Fehler)

        ' Left is -1 here but 0 in the other list views.
        ListBox_Tische.Left = -1
        ListBox_Tische.Top = Panel_titel.Height
        ListBox_Tische.Width = Me.Width + 2
        ListBox_Tische.Height = Me.Height - ListBox_Tische.Top - (Me.Height - btn_oeffnen.Top) + 20
        ListBox_Tische.Visible = True

        ListBox_Tische.Items.Clear()

        Tischinfo = ""
        For Tischnummer As Integer = 1 To 2000

            'Leere Tische werden bei der XML Übertragung ausgelassen
            If Tischliste(Tischnummer).belegt Then 'BEL
                Tischinfo = Strings.Right("00000" & FormatNumber(Tischliste(Tischnummer).Summe, 2), 8)
                ListBox_Tische.Items.Add(Tischnummer.ToString("0000") & " | " & Tischinfo & " | " & Tischliste(Tischnummer).Name)
            End If

        Next Tischnummer

        Me.Enabled = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ProgrammSettings.ArtDerTischAnsicht = 4

    End Sub

    Private Sub btn_eigeneTische_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_eigeneTische.Click

        Dim Tischinfo As String = ""

        Call TischAnsichtenAusblenden()

        Me.Enabled = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The set of tables in Tischliste depends on LadeEigeneTischeTCP. The loop below then
        ' shows those flagged as belegt.
        Dim Fehler As String = LadeEigeneTischeTCP()
        If Fehler <> "" Then MsgBox(Fehler)

        ListBox_Tische.Left = 0
        ListBox_Tische.Top = Panel_titel.Height
        ListBox_Tische.Width = Me.Width + 2
        ListBox_Tische.Height = Me.Height - ListBox_Tische.Top - (Me.Height - btn_oeffnen.Top) + 20
        ListBox_Tische.Visible = True

        ListBox_Tische.Items.Clear()

        Tischinfo = ""
        For Tischnummer As Integer = 1 To 2000

            'Leere Tische werden bei der XML Übertragung ausgelassen
            If Tischliste(Tischnummer).belegt Then 'BEL

                Tischinfo = Strings.Right("00000" & FormatNumber(Tischliste(Tischnummer).Summe, 2), 8)
                ListBox_Tische.Items.Add(Tischnummer.ToString("0000") & " | " & Tischinfo & " | " & Tischliste(Tischnummer).Name)

            End If

        Next Tischnummer

        Me.Enabled = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ProgrammSettings.ArtDerTischAnsicht = 5

    End Sub


    ''' <summary>
    ''' Shared reset used at the start of every view: it closes the menu, hides the list, keypad
    ''' panel and plan, and puts the open and receipt buttons back to their neutral, disabled state.
    ''' Tag is cleared alongside Text so no earlier selection lingers on the buttons.
    ''' </summary>
    Public Sub TischAnsichtenAusblenden()

        Panel_menue.Height = 0
        ListBox_Tische.Visible = False

        btn_oeffnen.Text = "öffnen"
        btn_oeffnen.Tag = ""
        btn_oeffnen.Enabled = False
        btn_Infobeleg.Text = "Infobeleg"
        btn_Infobeleg.Tag = ""
        btn_Infobeleg.Enabled = False

        Panel_TischNummer.Visible = False
        PictureBox1.Visible = False

        btn_oeffnen.Visible = True
        btn_Infobeleg.Visible = True


    End Sub


    Private Sub ListBox_Tische_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_Tische.SelectedIndexChanged

        ' Ignored while a table is being opened, because refilling the list during that time must
        ' not change the selected Tischnummer.
        If BefindetSichInTischOeffnen Then Exit Sub
        If ListBox_Tische.SelectedIndex < 0 Then Exit Sub

        Dim TischBTN As String = "T "

        Panel_menue.Height = 0

        ' Every list item begins with the table number padded to four digits, so the first four
        ' characters convert back to it. Example: "0012 | ..." yields 12.
        Tischnummer = Strings.Left(ListBox_Tische.Items.Item(ListBox_Tische.SelectedIndex), 4)

        btn_oeffnen.Text = TischBTN & Tischnummer.ToString & " öffnen"
        btn_Infobeleg.Text = TischBTN & Tischnummer.ToString & " Infobeleg"

        btn_oeffnen.Enabled = True
        btn_Infobeleg.Enabled = True
        btn_oeffnen.Visible = True
        btn_Infobeleg.Visible = True

    End Sub

    Private Sub btn_Stammgast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Stammgast.Click

        Dim Tischinfo As String = ""

        Call TischAnsichtenAusblenden()

        Me.Enabled = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Fills Tischliste from the Stammgast load, then lists entries by non-blank name exactly
        ' like the names view, but stores view code 3.
        Dim Fehler As String = LadeAlleStammgaesteTCP()
        If Fehler <> "" Then MsgBox(Fehler)

        ListBox_Tische.Left = 0
        ListBox_Tische.Top = Panel_titel.Height
        ListBox_Tische.Width = Me.Width + 2
        ListBox_Tische.Height = Me.Height - ListBox_Tische.Top - (Me.Height - btn_oeffnen.Top) + 20
        ListBox_Tische.Visible = True

        ListBox_Tische.Items.Clear()

        Tischinfo = ""
        For Tischnummer As Integer = 1 To 2000

            If Trim(Tischliste(Tischnummer).Name) <> "" Then 'BEL

                Tischinfo = Strings.Right("00000" & FormatNumber(Tischliste(Tischnummer).Summe, 2), 8)
                ListBox_Tische.Items.Add(Tischnummer.ToString("0000") & " | " & Tischinfo & " | " & Tischliste(Tischnummer).Name)

            End If

        Next Tischnummer

        Me.Enabled = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ProgrammSettings.ArtDerTischAnsicht = 3

    End Sub


    ''' <summary>
    ''' Turns the typed digits into Tischnummer and enables the open and receipt buttons only for 1
    ''' to 2000. Example: "200" then "1" gives 2001, which is above 2000, so both the number and the
    ''' string reset and the buttons are disabled; the next digit starts a fresh entry.
    ''' </summary>
    Public Sub NummernEingabeZeigen()

        Dim TischBTN As String = "T "

        Panel_menue.Height = 0

        ' An empty entry becomes "0" so the conversion below yields 0 and disables the buttons. A
        ' following digit is appended after it, as in "05", which still converts to 5.
        If TischnummerString = "" Then TischnummerString = "0"

        Tischnummer = TischnummerString

        If Tischnummer > 2000 Then
            Tischnummer = 0
            TischnummerString = ""
        End If

        If Tischnummer > 0 And Tischnummer < 2001 Then

            btn_oeffnen.Text = TischBTN & Tischnummer.ToString & " öffnen"
            btn_Infobeleg.Text = TischBTN & Tischnummer.ToString & " Infobeleg"

            btn_oeffnen.Enabled = True
            btn_Infobeleg.Enabled = True
            btn_oeffnen.Visible = True
            btn_Infobeleg.Visible = True

        Else

            btn_oeffnen.Text = "öffnen"
            btn_Infobeleg.Text = "Infobeleg"

            btn_oeffnen.Enabled = False
            btn_Infobeleg.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Digits are refused while a table is open so the typed number cannot change the table in use.
    ''' Each digit is appended, then the display and button state are recomputed.
    ''' </summary>
    Private Sub btn_Nr7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Nr7.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        TischnummerString = TischnummerString & "7"
        NummernEingabeZeigen()
    End Sub

    Private Sub btn_Nr8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Nr8.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        TischnummerString = TischnummerString & "8"
        NummernEingabeZeigen()
    End Sub

    Private Sub btn_Nr9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Nr9.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        TischnummerString = TischnummerString & "9"
        NummernEingabeZeigen()
    End Sub

    Private Sub btn_Nr4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Nr4.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        TischnummerString = TischnummerString & "4"
        NummernEingabeZeigen()
    End Sub

    Private Sub btn_Nr5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Nr5.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        TischnummerString = TischnummerString & "5"
        NummernEingabeZeigen()
    End Sub

    Private Sub btn_Nr6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Nr6.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        TischnummerString = TischnummerString & "6"
        NummernEingabeZeigen()
    End Sub

    Private Sub btn_Nr1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Nr1.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        TischnummerString = TischnummerString & "1"
        NummernEingabeZeigen()
    End Sub

    Private Sub btn_Nr2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Nr2.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        TischnummerString = TischnummerString & "2"
        NummernEingabeZeigen()
    End Sub

    Private Sub btn_Nr3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Nr3.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        TischnummerString = TischnummerString & "3"
        NummernEingabeZeigen()
    End Sub

    Private Sub btn_Nr0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Nr0.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        TischnummerString = TischnummerString & "0"
        NummernEingabeZeigen()
    End Sub

    ''' <summary>
    ''' Clearing goes through NummernEingabeZeigen, so the open and receipt buttons are disabled
    ''' again at once.
    ''' </summary>
    Private Sub btn_DEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DEL.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        TischnummerString = ""
        NummernEingabeZeigen()
    End Sub

    Private Sub btn_oeffnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_oeffnen.Click

        Dim Fehler As String = ""
        Dim SplittBeendet As Boolean = False

        ' Set for the whole open sequence. The keypad, list and plan handlers check it and return,
        ' so no other table can be picked meanwhile.
        BefindetSichInTischOeffnen = True

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The covering panel is sized to the form only on first use, detected by its Left not yet
        ' being 0. It then blocks taps on the form while the dialog is up.
        If Panel_Ueberdeckung.Left <> 0 Then
            Panel_Ueberdeckung.Left = 0
            Panel_Ueberdeckung.Top = 0
            Panel_Ueberdeckung.Width = Me.Width
            Panel_Ueberdeckung.Height = Me.Height
        End If

        Panel_Ueberdeckung.Visible = True

        Do

            ' A failed Opentable is retried once; only a second failure is reported and ends the
            ' sequence with the flags and cursor restored.
            Fehler = Opentable(Tischnummer)
            If Fehler <> "" Then Fehler = Opentable(Tischnummer)
            If Fehler = "" Then
                ' When TischSplittWiedereinstieg is set but the opened table has no articles
                ' loaded, the table is unlocked through SperreTisch and the loop ends without
                ' showing the booking dialog. SplittBeendet records this so KommtVonSplittFunktion
                ' is kept.
                If TischSplittWiedereinstieg <> 0 And MaxArtikelAufTischLoaded = 0 Then
                    Fehler = SperreTisch(Tischnummer, False)
                    If Fehler <> "" Then MsgBox(Fehler)
                    TischSplittWiedereinstieg = 0
                    SplittBeendet = True
                    Exit Do
                End If
                Panel_titel.BackColor = Color.White
                lbl_Titel.BackColor = Color.White
                If frm_buchen.Visible Then
                    frm_buchen.Panel_titel.BackColor = Color.White
                    frm_buchen.lbl_Titel.BackColor = Color.White
                End If
                ' The price level for the booking dialog is copied from Empfangsdaten.VALUE just
                ' before the dialog opens.
                HappyHourPreisEbene = Empfangsdaten.VALUE
                frm_buchen.ShowDialog()
            Else
                MsgBox("OpenTable (Tableoverview):" & vbCrLf & Fehler)
                Panel_Ueberdeckung.Visible = False
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                BefindetSichInTischOeffnen = False
                Exit Sub
            End If

        Loop While TischSplittWiedereinstieg <> 0

        If Not SplittBeendet Then KommtVonSplittFunktion = ""

        btn_oeffnen.Visible = False
        btn_Infobeleg.Visible = False

        ' The total left by the booking dialog is written into Tischliste at once, so a cached
        ' redraw shows the new sum without a reload.
        Tischliste(Tischnummer).Summe = GlobalGesamtSumme
        ' After WarImUmsetzen everything is reloaded. Otherwise both light flags make a plan view
        ' redraw from cached layout and occupancy. List views reload over TCP regardless. The
        ' flags are reset right after because other callers expect them false.
        If WarImUmsetzen = True Then
            TischAnsichtLight = False
            TischAnsichtUltraLight = False
            WarImUmsetzen = False
        Else
            TischAnsichtLight = True
            TischAnsichtUltraLight = True
        End If
        Call RefreshTischAnsicht(sender, e)
        TischAnsichtLight = False
        TischAnsichtUltraLight = False

        ' Clearing the selection disables the open and receipt buttons until a new table is
        ' chosen.
        TischnummerString = ""
        Tischnummer = 0
        NummernEingabeZeigen()

        Panel_Ueberdeckung.Visible = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        BefindetSichInTischOeffnen = False

    End Sub

    Private Sub btn_abrechnen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Infobeleg.Click

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Prints the info receipt for the selected Tischnummer and then clears the selection the
        ' same way opening does.
        Dim Fehler As String = Infobelegdruck(Tischnummer, "", -1)
        If Fehler <> "" Then MsgBox(Fehler)

        TischnummerString = ""
        Tischnummer = 0
        NummernEingabeZeigen()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub


    ''' <summary>
    ''' Maps the stored view code back to the handler that builds that view; codes 6 to 9 are plans
    ''' 1 to 4. Code 0 is treated like 1, so the keypad is the default, and codes outside 0 to 9
    ''' leave the screen unchanged.
    ''' </summary>
    Public Sub RefreshTischAnsicht(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Select Case ProgrammSettings.ArtDerTischAnsicht
            Case 0, 1 'Tischnummern
                Call btn_Tischnummern_Click(sender, e)
            Case 2 'Tischnamen
                Call btn_Tischnamen_Click(sender, e)
            Case 3 'Stammgast
                Call btn_Stammgast_Click(sender, e)
            Case 4 'Belegte Tische
                Call btn_belegteTische_Click(sender, e)
            Case 5 'Eigene Tische
                Call btn_eigeneTische_Click(sender, e)
            Case 6
                Call GrafischenTischplanAnzeigen(1)
            Case 7
                Call GrafischenTischplanAnzeigen(2)
            Case 8
                Call GrafischenTischplanAnzeigen(3)
            Case 9
                Call GrafischenTischplanAnzeigen(4)
        End Select
    End Sub


    Private Sub btn_plan2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_plan2.Click
        TischAnsichtLight = False : TischAnsichtUltraLight = False
        Call GrafischenTischplanAnzeigen(2)
    End Sub

    Private Sub btn_plan3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_plan3.Click
        TischAnsichtLight = False : TischAnsichtUltraLight = False
        Call GrafischenTischplanAnzeigen(3)
    End Sub

    Private Sub btn_plan4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_plan4.Click
        TischAnsichtLight = False : TischAnsichtUltraLight = False
        Call GrafischenTischplanAnzeigen(4)
    End Sub

    ''' <summary>
    ''' Draws plan number Plan into a fresh bitmap shown in PictureBox1, one element at a time from
    ''' TischplanElemente 1 to 200. The layout is loaded unless TischAnsichtLight is set, and
    ''' occupancy is loaded unless TischAnsichtUltraLight is set. On success the view code becomes
    ''' Plan + 5, so arrows and refresh can work out the plan again.
    ''' </summary>
    Public Sub GrafischenTischplanAnzeigen(ByVal Plan As Integer)

        Dim Einbeziehung As Boolean
        Dim g As Graphics
        Dim FormBitmap As Bitmap
        Dim Rechteckfarbe As Brush
        Dim Rechteckfarbe_nichtbelegt As Brush
        Dim Rechteckfarbe_besetzt As Brush
        Dim TischplanRandfarbe As System.Drawing.Pen
        Dim Fehler As String

        Call TischAnsichtenAusblenden()

        btn_oeffnen.Visible = False
        btn_Infobeleg.Visible = False

        Me.Enabled = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If Not TischAnsichtLight Then
            Fehler = LoadTischplan(Plan)
            ' If the layout cannot be loaded, the menu is reopened so the operator can choose
            ' another view. The stored view code is left unchanged.
            If Fehler <> "" Then
                MsgBox(Fehler)
                Panel_menue.Top = Panel_titel.Height + 1
                Panel_menue.Height = btn_abmelden.Top + btn_abmelden.Height + 5
                Me.Enabled = True
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
        End If


        If Not TischAnsichtUltraLight Then
            Fehler = LadeBelegteTischeTCP()
            If Fehler <> "" Then MsgBox(Fehler)
        End If

        PictureBox1.Top = Panel_titel.Height + 1
        PictureBox1.Left = 1

        PictureBox1.Width = Global_Width
        PictureBox1.Height = Global_Height - PictureBox1.Top

        PictureBox1.Visible = True

        'Die Bitmap erzeugen
        Dim AltesBild As Image = PictureBox1.Image
        FormBitmap = New Bitmap(Global_Width, Global_Height)

        'Die PictureBox 1 mit der Bitmap als Bild belegen
        PictureBox1.Image = FormBitmap
        If AltesBild IsNot Nothing Then AltesBild.Dispose()

        'Dem g Graphics Objekt die Image Eigenschaft der PictureBox1 zuweisen
        g = System.Drawing.Graphics.FromImage(PictureBox1.Image)

        'Den Hintergrund in Weiß
        g.Clear(System.Drawing.Color.White)

        Rechteckfarbe_nichtbelegt = New SolidBrush(System.Drawing.Color.Red)
        Rechteckfarbe_besetzt = New SolidBrush(System.Drawing.Color.Black)

        TischplanRandfarbe = New System.Drawing.Pen(System.Drawing.Color.Black)

        Dim TischnummerAnzeige As String = ""
        ' Coordinates are scaled in place, so this runs only together with a fresh layout load; a
        ' light redraw reuses the already scaled values instead of growing them again. Example at
        ' width 480: a left of 100 becomes 177 and a top of 100 becomes 167; at width 720 both
        ' become 260.
        If Not TischAnsichtLight Then
            If Global_Width = 480 Then
                For i = 1 To 200
                    With TischplanElemente(i)
                        If .Aktiv Then
                            .links = .links * 1.77 '530 / 300
                            .breite = .breite * 1.77 '530 / 300
                            .oben = .oben * 1.67 '500 / 300
                            .hoehe = .hoehe * 1.67 '500 / 300
                        End If
                    End With
                Next
            ElseIf Global_Width = 720 Then
                For i = 1 To 200
                    With TischplanElemente(i)
                        If .Aktiv Then
                            .links = .links * 2.6
                            .breite = .breite * 2.6
                            .oben = .oben * 2.6
                            .hoehe = .hoehe * 2.6
                        End If
                    End With
                Next
            End If
        End If

        ' Einbeziehung becomes true once any element is active; it decides whether the empty plan
        ' message is shown at the end.
        Einbeziehung = False
        For i = 1 To 200
            With TischplanElemente(i)
                If .Aktiv Then
                    Einbeziehung = True
                    Rechteckfarbe = New SolidBrush(.Color)
                    ' Elements with a background description get no filled rectangle; their image
                    ' or text is drawn further down in the element's bounds.
                    If .BackgroundImageBeschreibung = "" Then
                        g.FillRectangle(Rechteckfarbe, .links, .oben, .breite, .hoehe)
                    End If
                    Rechteckfarbe.Dispose()
                    ' Elements with Tischnummer 0 get neither a border nor a label; they serve as
                    ' decoration or navigation.
                    If .Tischnummer <> 0 Then
                        g.DrawRectangle(TischplanRandfarbe, .links, .oben, .breite, .hoehe)

                        ' The label is the table name if one is set, otherwise the number. A
                        ' non-zero sum goes on a second line. Example: table 7 with no name and
                        ' Summe 12.5 shows "7" and then "12.50".
                        TischnummerAnzeige = .Tischnummer.ToString
                        If Tischliste(.Tischnummer).Name <> "" Then TischnummerAnzeige = Tischliste(.Tischnummer).Name
                        If Tischliste(.Tischnummer).Summe <> 0 Then
                            TischnummerAnzeige = TischnummerAnzeige & vbCrLf & FormatNumber(Tischliste(.Tischnummer).Summe, 2)
                        End If

                        Using TischFont As New Font("Tahoma", 8, FontStyle.Regular)
                            g.DrawString(TischnummerAnzeige, TischFont, Rechteckfarbe_besetzt, .links + 3, .oben)
                        End Using
                    End If

                    If .BackgroundImageBeschreibung <> "" Then
                        Select Case .BackgroundImageBeschreibung
                            Case "PFEIL OBEN"
                                g.DrawImage(GetRessourceInThisSize(My.Resources.Pfeil_oben, .breite, .hoehe), .links, .oben)
                            Case "PFEIL UNTEN"
                                g.DrawImage(GetRessourceInThisSize(My.Resources.Pfeil_unten, .breite, .hoehe), .links, .oben)
                            Case "PFEIL LINKS"
                                g.DrawImage(GetRessourceInThisSize(My.Resources.Pfeil_links, .breite, .hoehe), .links, .oben)
                            Case "PFEIL RECHTS"
                                g.DrawImage(GetRessourceInThisSize(My.Resources.Pfeil_rechts, .breite, .hoehe), .links, .oben)
                            Case "PFLANZE1"
                                g.DrawImage(GetRessourceInThisSize(My.Resources.Pflanze1, .breite, .hoehe), .links, .oben)
                            Case "PFLANZE2"
                                g.DrawImage(GetRessourceInThisSize(My.Resources.Pflanze2, .breite, .hoehe), .links, .oben)
                            Case "PFLANZE3"
                                g.DrawImage(GetRessourceInThisSize(My.Resources.Pflanze3, .breite, .hoehe), .links, .oben)
                            ' Any other description is drawn as text. It is measured in 60-point
                            ' Tahoma, rendered in black on a white bitmap of exactly that size,
                            ' and passed to GetRessourceInThisSize with the element's width and
                            ' height before drawing.
                            Case Else

                                Dim bmpO As New Bitmap(1200, 300)
                                Dim gO As Graphics = Graphics.FromImage(bmpO)
                                Dim strFont As Font = New Font("Tahoma", 60, FontStyle.Regular)
                                Dim sizeFObj As New SizeF()
                                sizeFObj = gO.MeasureString(.BackgroundImageBeschreibung, strFont)
                                Dim bmo As Bitmap = New Bitmap(CType(sizeFObj.Width, Integer), CType(sizeFObj.Height, Integer))
                                gO.Dispose()
                                gO = Graphics.FromImage(bmo)
                                gO.Clear(Color.White)
                                gO.DrawString(.BackgroundImageBeschreibung, strFont, Rechteckfarbe_besetzt, 1, 1)
                                g.DrawImage(GetRessourceInThisSize(bmo, .breite, .hoehe), .links, .oben)
                                bmpO.Dispose() : gO.Dispose() : bmo.Dispose() : strFont.Dispose()

                        End Select
                    End If
                End If
            End With
        Next i

        g.Dispose() : Rechteckfarbe_nichtbelegt.Dispose() : Rechteckfarbe_besetzt.Dispose() : TischplanRandfarbe.Dispose()

        Me.Enabled = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


        ' Example: plan 3 stores 8, which the arrow handling in PictureBox1_MouseDown turns back
        ' into a plan number.
        ProgrammSettings.ArtDerTischAnsicht = Plan + 5 ' 6 / 7 / 8 /9

        If Not Einbeziehung Then MessageBox.Show("Dieser Tischplan ist leer!", "Kein Tischplan vorhanden.", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)

    End Sub

    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        ' A double tap opens the table that the preceding MouseDown selected, but only if it made
        ' the open button visible with a number above 0.
        If btn_oeffnen.Visible And Tischnummer > 0 Then
            btn_oeffnen_Click(sender, e)
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Hit-tests a tap against the active plan elements in index order, and the first match wins. A
    ''' table element selects its number and shows the open and receipt buttons. A numberless arrow
    ''' element switches plans, and a tap outside every element leaves both buttons hidden.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

        If BefindetSichInTischOeffnen Then Exit Sub

        Dim x, y As Integer
        Dim TischBTN As String = "T "

        Panel_menue.Height = 0

        x = e.X : y = e.Y

        btn_oeffnen.Visible = False
        btn_Infobeleg.Visible = False

        For i = 1 To 200
            With TischplanElemente(i)
                If .Aktiv Then
                    ' Strict comparisons mean a tap exactly on an element's edge does not count as
                    ' a hit.
                    If x > .links And x < .links + .breite And y > .oben And y < .hoehe + .oben Then
                        Tischnummer = .Tischnummer
                        If Tischnummer > 0 Then
                            btn_oeffnen.Text = TischBTN & Tischnummer.ToString & " öffnen"
                            btn_Infobeleg.Text = TischBTN & Tischnummer.ToString & " Infobeleg"
                            btn_oeffnen.Visible = True
                            btn_Infobeleg.Visible = True
                            btn_oeffnen.Enabled = True
                            btn_Infobeleg.Enabled = True

                        Else
                            Select Case .BackgroundImageBeschreibung
                                Case "PFEIL LINKS" 'ProgrammSettings.ArtDerTischAnsicht 6 / 7 / 8 /9
                                    ' Left moves one plan back and right one plan forward, within
                                    ' codes 6 to 9. Example: code 8 (plan 3) goes left to plan
                                    ' 8-5-1 = 2; at code 6 or code 9 the matching arrow does
                                    ' nothing. Up and down simply rebuild the current view.
                                    If ProgrammSettings.ArtDerTischAnsicht > 6 Then Call GrafischenTischplanAnzeigen(ProgrammSettings.ArtDerTischAnsicht - 5 - 1)
                                Case "PFEIL RECHTS"
                                    If ProgrammSettings.ArtDerTischAnsicht < 9 Then Call GrafischenTischplanAnzeigen(ProgrammSettings.ArtDerTischAnsicht - 5 + 1)
                                Case "PFEIL OBEN", "PFEIL UNTEN"
                                    Call RefreshTischAnsicht(sender, e)
                            End Select
                        End If
                        Exit For
                    End If
                End If
            End With
        Next i

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    ''' <summary>
    ''' Every 20 seconds, checks how long ago the last recorded communication ended, and pings only
    ''' when that is at least 10 seconds. The title bars here and in a visible frm_buchen turn red
    ''' on a failed ping and white otherwise.
    ''' </summary>
    Private Sub KeepAliveTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepAliveTimer.Tick

        ' Masking with Integer.MaxValue clears the sign bit, so the tick count stays non-negative
        ' after Environment.TickCount wraps around.
        LetzteCommunikationEndMS = Environment.TickCount And Integer.MaxValue
        LetzteCommunikationDauerMS = LetzteCommunikationEndMS - LetzteCommunikationStartMS

        If LetzteCommunikationDauerMS < 10000 Then 'Es liegt eine letzte Kommunikation vor, die nicht älter als 10 Sekunden ist

            Panel_titel.BackColor = Color.White
            lbl_Titel.BackColor = Color.White

            If frm_buchen.Visible Then
                frm_buchen.Panel_titel.BackColor = Color.White
                frm_buchen.lbl_Titel.BackColor = Color.White
            End If

        Else
            ' The timer is switched off during the blocking TCP send so no further tick can start
            ' a second ping. It is switched back on after the result is handled.
            KeepAliveTimer.Enabled = False
            Dim KA As String = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_KEEPALIVEPING|#")
            If KA = "COMFEHLER" Then
                lbl_Titel.Text = GlobalCommError & vbCrLf & Now.ToString
                Panel_titel.BackColor = Color.Red
                lbl_Titel.BackColor = Color.Red

                If frm_buchen.Visible Then
                    frm_buchen.Panel_titel.BackColor = Color.Red
                    frm_buchen.lbl_Titel.BackColor = Color.Red
                End If

            Else
                If Demomodus Then
                    lbl_Titel.Text = "DEMO " & PDABediener.Name & vbCrLf & Now.ToString
                Else
                    lbl_Titel.Text = PDABediener.Name & vbCrLf & Now.ToString
                End If

                Panel_titel.BackColor = Color.White
                lbl_Titel.BackColor = Color.White

                If frm_buchen.Visible Then
                    frm_buchen.Panel_titel.BackColor = Color.White
                    frm_buchen.lbl_Titel.BackColor = Color.White
                End If

                ' The value is cleared first, then filled from the ping reply; a value of "1"
                ' gives two short beeps.
                Empfangsdaten.VALUE = "" : Empfangsdaten.VALUE = ErmittlePDAValue(KA)
                If Trim(Empfangsdaten.VALUE) = "1" Then 'CRITERROR
                    Beep() : warte(0.1) : Beep()
                End If
            End If
            KeepAliveTimer.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' The keypad's OK key opens the typed table, and does so only when NummernEingabeZeigen has
    ''' enabled the open button for a number from 1 to 2000.
    ''' </summary>
    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        If BefindetSichInTischOeffnen Then Exit Sub
        If btn_oeffnen.Enabled Then
            btn_oeffnen_Click(sender, e)
        End If
    End Sub

End Class
