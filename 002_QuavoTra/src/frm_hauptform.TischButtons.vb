' Builds the grid of table buttons on the main form at run time, fills it page by page with table
' data, and switches between this list view and the graphical floor plans. ErstelleTischButtons
' lays out a Button plus a caption TextBox for each slot until the space above Panel_Unten_Mitte
' is used up, then records the client size. AktualisiereTischButtons rebuilds the grid when that
' size has changed, reloads the tables according to TischAnsichtsFilter and fills one page of
' active tables; the last two slots serve as back and forward arrows. The plan handlers hide the
' grid, show a plan image instead, and store the chosen view in WelcherTischPlanIstAktiv and
' My.Settings. Option Compare Text makes the = and <> string tests in this file case-insensitive
' but does not affect String.Contains, which is why the "ZIMMER" checks use ToUpper.
Option Compare Text
Partial Public Class frm_hauptform
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes one page of the grid, starting at ErsterAngezeigterTischAufListe. Slots 1 to
    ''' MaxVisibleTischButtons - 2 show tables, and the last two slots are reused as navigation
    ''' arrows.
    ''' </summary>
    Public Sub AktualisiereTischButtons()
        Dim x As Integer

        ' The layout depends on the client size, so the grid is rebuilt only when the size differs
        ' from the one recorded at the end of the last ErstelleTischButtons. Disposing a control
        ' also removes it from the form's Controls, so the old slots are gone before the new ones
        ' are added.
        If BreiteNachErstelleTischbuttons <> Me.ClientSize.Width Or HoeheNachErstelleTischbuttons <> Me.ClientSize.Height Then
            For x = 1 To MaxErlaubteTischButtons
                If btnArrayTischButtons(x) IsNot Nothing Then Me.btnArrayTischButtons(x).Dispose()
                If btnArrayTischTextBox(x) IsNot Nothing Then Me.btnArrayTischTextBox(x).Dispose()
            Next
            ErstelleTischButtons()
        End If

        ' Reloads Tischliste before drawing. Filters 1 and 2 both call LadeTischDatenbankSelektiv
        ' with no argument, and any other value reloads nothing.
        Select Case TischAnsichtsFilter
            Case 0
                LadeTischDatenbank(0)
            Case 1
                LadeTischDatenbankSelektiv()
            Case 2 'Alle belegten Tische
                LadeTischDatenbankSelektiv()

        End Select

        ' LetzterAngezeigterTischAufListe is the cursor through Tischliste. After the loop below
        ' it points just past the last table shown, or at MaxTischAnzahlEver when the end was
        ' reached.
        LetzterAngezeigterTischAufListe = ErsterAngezeigterTischAufListe
        ' Skips inactive entries. The loop stops at MaxTischAnzahlEver even if that entry is
        ' inactive, and And evaluates both sides, so Tischliste must hold an element at that
        ' index.
        While Tischliste(LetzterAngezeigterTischAufListe).aktiv = False And LetzterAngezeigterTischAufListe < MaxTischAnzahlEver
            LetzterAngezeigterTischAufListe = LetzterAngezeigterTischAufListe + 1
        End While

        For i = 1 To MaxVisibleTischButtons - 2
            ' Index MaxTischAnzahlEver itself is never shown; it only marks the end. Once it is
            ' reached the cursor is no longer advanced, so every remaining slot is hidden.
            ' AmEndeDerTischeAngekommen keeps the value set by the last table slot only, so if the
            ' last table lands exactly in the last slot the flag stays False.
            If LetzterAngezeigterTischAufListe > MaxTischAnzahlEver - 1 Then
                btnArrayTischButtons(i).Visible = False
                btnArrayTischTextBox(i).Visible = False
                AmEndeDerTischeAngekommen = True
                Continue For
            Else
                AmEndeDerTischeAngekommen = False
            End If
            btnArrayTischButtons(i).Visible = True
            btnArrayTischTextBox(i).Visible = True
            btnArrayTischTextBox(i).BackColor = Color.White
            ' The button and its text box both get the table number as Name (the Integer is
            ' converted implicitly), and both share one Click handler.
            btnArrayTischButtons(i).Name = LetzterAngezeigterTischAufListe
            btnArrayTischTextBox(i).Name = LetzterAngezeigterTischAufListe

            ' Default caption: the table number on the button and the screen name, if any, in the
            ' text box. Later steps may overwrite the text box in this order: sum, "geteilt",
            ' inactivity minutes, lock owner, customer name. The last one that applies wins.
            If Tischliste(LetzterAngezeigterTischAufListe).NameBildschirm <> "" Then
                btnArrayTischTextBox(i).Text = Tischliste(LetzterAngezeigterTischAufListe).NameBildschirm
                btnArrayTischButtons(i).Text = LetzterAngezeigterTischAufListe
            Else
                btnArrayTischButtons(i).Text = LetzterAngezeigterTischAufListe
                btnArrayTischTextBox(i).Text = ""
            End If

            ' Occupied tables get the dark icons and show their sum with two decimals; free tables
            ' get the light icons and keep the screen name in gray.
            If Tischliste(LetzterAngezeigterTischAufListe).belegt = True Then

                If Tischliste(LetzterAngezeigterTischAufListe).IstStammgast = True Then
                    btnArrayTischButtons(i).Image = My.Resources.StammgastDunkel
                    ' Regular-guest buttons get a line break and a space appended after the table
                    ' number.
                    btnArrayTischButtons(i).Text += ControlChars.NewLine & " "
                    If Tischliste(LetzterAngezeigterTischAufListe).NameBildschirm <> "" Then
                        ' For a regular guest the screen name stays in front of the sum, separated
                        ' by " | ".
                        btnArrayTischTextBox(i).Text = Tischliste(LetzterAngezeigterTischAufListe).NameBildschirm & " | " & FormatNumber(Tischliste(LetzterAngezeigterTischAufListe).Summe, 2)
                    Else
                        btnArrayTischTextBox(i).Text = FormatNumber(Tischliste(LetzterAngezeigterTischAufListe).Summe, 2)
                    End If
                Else
                    ' A screen name containing "zimmer" in any letter case selects the bed icon
                    ' instead of the table icon.
                    If Tischliste(LetzterAngezeigterTischAufListe).NameBildschirm.ToUpper.Contains("ZIMMER") Then
                        btnArrayTischButtons(i).Image = My.Resources.BettDunkel
                    Else
                        btnArrayTischButtons(i).Image = My.Resources.TischDunkel
                    End If
                    btnArrayTischTextBox(i).Text = FormatNumber(Tischliste(LetzterAngezeigterTischAufListe).Summe, 2)

                End If

                btnArrayTischButtons(i).ForeColor = Color.White
                ' Only the sum decides the colour here, so a negative balance shows in red.
                If Tischliste(LetzterAngezeigterTischAufListe).Summe < 0 Then
                    btnArrayTischTextBox(i).ForeColor = Color.Red
                Else
                    btnArrayTischTextBox(i).ForeColor = Color.Black
                End If
                ' A shared table (MultiTisch) shows "geteilt" instead of the sum.
                If Tischliste(LetzterAngezeigterTischAufListe).MultiTisch = True Then
                    btnArrayTischTextBox(i).Text = "geteilt"
                End If


                ' Inactivity marking applies only when the setting is between 1 and 9998 minutes.
                ' Example: with a setting of 30 and a last change 45 minutes ago, 45 > 30, so the
                ' box reads "45 Minuten" in white on orange-red. DateDiff counts minute boundaries
                ' crossed, not full elapsed minutes.
                If My.Settings.TischInaktivitaetsZeit > 0 And My.Settings.TischInaktivitaetsZeit < 9999 Then
                    Dim ZeitDifferenz As Long = 0
                    ZeitDifferenz = DateDiff(DateInterval.Minute, Tischliste(LetzterAngezeigterTischAufListe).LetzteAenderung, Date.Now)

                    If CInt(ZeitDifferenz) > My.Settings.TischInaktivitaetsZeit Then
                        btnArrayTischTextBox(i).Text = ZeitDifferenz.ToString & " Minuten"
                        btnArrayTischTextBox(i).BackColor = Color.OrangeRed
                        btnArrayTischTextBox(i).ForeColor = Color.White

                    End If

                End If

            Else
                ' Free tables use the same icon choice as occupied ones, but with the light
                ' images.
                If Tischliste(LetzterAngezeigterTischAufListe).IstStammgast = True Then
                    btnArrayTischButtons(i).Image = My.Resources.StammgastHell
                    btnArrayTischButtons(i).Text += ControlChars.NewLine & " "
                Else
                    If Tischliste(LetzterAngezeigterTischAufListe).NameBildschirm.ToUpper.Contains("ZIMMER") Then
                        btnArrayTischButtons(i).Image = My.Resources.BettHell
                    Else
                        btnArrayTischButtons(i).Image = My.Resources.TischHell
                    End If

                End If
                btnArrayTischButtons(i).ForeColor = Color.White
                btnArrayTischTextBox(i).ForeColor = Color.Gray
                btnArrayTischTextBox(i).BackColor = Color.White
            End If
            ' Locked tables get a red button and show who holds the lock (GesperrtDurch). Other
            ' buttons are reset to white because the controls are reused from page to page.
            If Tischliste(LetzterAngezeigterTischAufListe).Gesperrt = True Then
                btnArrayTischButtons(i).BackColor = Color.Red
                btnArrayTischTextBox(i).Text = Tischliste(LetzterAngezeigterTischAufListe).GesperrtDurch
            Else
                btnArrayTischButtons(i).BackColor = Color.White
            End If

            ' A customer name overrides every text set above, including the lock owner.
            If Tischliste(LetzterAngezeigterTischAufListe).Kundenname <> "" Then
                btnArrayTischTextBox(i).Text = Tischliste(LetzterAngezeigterTischAufListe).Kundenname
            End If


            ' Moves the cursor to the next active table for the following slot.
            LetzterAngezeigterTischAufListe = LetzterAngezeigterTischAufListe + 1
            While Tischliste(LetzterAngezeigterTischAufListe).aktiv = False And LetzterAngezeigterTischAufListe < MaxTischAnzahlEver
                LetzterAngezeigterTischAufListe = LetzterAngezeigterTischAufListe + 1
            End While
        Next i


        ' The second-to-last slot becomes the back arrow, named "T1<<", with no caption and its
        ' text box hidden. It is always enabled.
        btnArrayTischButtons(MaxVisibleTischButtons - 1).BackColor = Color.LightSkyBlue
        btnArrayTischButtons(MaxVisibleTischButtons - 1).BackgroundImage = Nothing
        btnArrayTischButtons(MaxVisibleTischButtons - 1).Name = "T1<<"
        btnArrayTischButtons(MaxVisibleTischButtons - 1).Visible = True
        btnArrayTischButtons(MaxVisibleTischButtons - 1).Enabled = True
        btnArrayTischButtons(MaxVisibleTischButtons - 1).Text = ""
        btnArrayTischButtons(MaxVisibleTischButtons - 1).BackColor = Color.White
        btnArrayTischButtons(MaxVisibleTischButtons - 1).ForeColor = Color.White
        btnArrayTischButtons(MaxVisibleTischButtons - 1).Image = My.Resources.Pfeil_links
        btnArrayTischTextBox(MaxVisibleTischButtons - 1).Visible = False


        ' The last slot becomes the forward arrow, named ">>". It is disabled once this page has
        ' reached the end of the table list.
        btnArrayTischButtons(MaxVisibleTischButtons).BackColor = Color.LightSkyBlue
        btnArrayTischButtons(MaxVisibleTischButtons).BackgroundImage = Nothing
        btnArrayTischButtons(MaxVisibleTischButtons).Name = ">>"
        btnArrayTischButtons(MaxVisibleTischButtons).Text = ""
        btnArrayTischButtons(MaxVisibleTischButtons).BackColor = Color.White
        btnArrayTischButtons(MaxVisibleTischButtons).ForeColor = Color.White
        btnArrayTischButtons(MaxVisibleTischButtons).Image = My.Resources.Pfeil_rechts
        btnArrayTischButtons(MaxVisibleTischButtons).Visible = True
        If AmEndeDerTischeAngekommen = False Then btnArrayTischButtons(MaxVisibleTischButtons).Enabled = True Else btnArrayTischButtons(MaxVisibleTischButtons).Enabled = False
        btnArrayTischTextBox(MaxVisibleTischButtons).Visible = False


    End Sub
    ''' <summary>
    ''' Switches to the list view with filter 0, resets paging to table 1, and stores plan 0 in
    ''' settings. If the list is already on screen (slot 1 visible) and BedienerIndex is 0, the
    ''' click hides it again and shows the background image instead.
    ''' </summary>
    Sub btn_offenetische_Click(sender As Object, e As EventArgs) Handles Button_offenetische.Click
        TischAnsichtsFilter = 0
        LetzterAngezeigterTischAufListe = 1
        ErsterAngezeigterTischAufListe = 1
        AlleTischPlanButtonsFettEntfernen()
        Button_offenetische.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Bold)
        LoescheLabelArray()
        WelcherTischPlanIstAktiv = 0
        My.Settings.WelcherPlanIstAktiv = WelcherTischPlanIstAktiv
        ' SuspendLayout and ResumeLayout batch the many visibility changes into one layout pass.
        Me.SuspendLayout()
        If btnArrayTischButtons(1).Visible = True And BedienerIndex = 0 Then ' Wenn Tisch Nr1 Sichtbar, dann Hintergrundbild zeigen und Tischliste ausblenden
            ShowBackGroundImage()
            Panel_TischlisteManuell.Visible = False
            For x = 1 To MaxVisibleTischButtons
                btnArrayTischButtons(x).Visible = False
                btnArrayTischTextBox(x).Visible = False
            Next
        Else
            Label_Tischnummer.Text = ""
            Me.BackgroundImage = Nothing
            AktualisiereTischButtons()
            Panel_TischlisteManuell.Visible = True
        End If
        Me.ResumeLayout()
        btn_focus.Focus()
    End Sub
    ''' <summary>
    ''' Leaves the move-table mode: restores the button's caption and colour, clears
    ''' WarteAufTischKlick and passes "#", "#" to KundenAnzeigeAusgabe.
    ''' </summary>
    Public Sub TischUmsetzenNormalisieren() 'Funktion Tische umsetzen Normalisieren
        UntereBefehlsButtonsNormalisieren()
        Button_Funktion_TischUmsetzen.Text = " Tisch umsetzen"
        Button_Funktion_TischUmsetzen.BackColor = Color.White
        WarteAufTischKlick = 0
        KundenAnzeigeAusgabe("#", "#")
        btn_focus.Focus()
    End Sub

    ''' <summary>
    ''' Shows floor plan 1. Each plan button sets WelcherTischPlanIstAktiv to its number plus 1
    ''' (Plan1 = 2 up to Plan5 = 6), so the image and element index WelcherTischPlanIstAktiv - 1
    ''' runs from 1 to 5, and 0 stays reserved for the list view. All plan buttons copy their font
    ''' name and size from Button_offenetische.
    ''' </summary>
    Sub btn_Plan1_Click(sender As Object, e As EventArgs) Handles Button_Plan1.Click
        TischAnsichtsFilter = 0
        AlleTischPlanButtonsFettEntfernen()
        Button_Plan1.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Bold)
        LadeTischDatenbank(0)
        LoescheLabelArray()
        WelcherTischPlanIstAktiv = 2
        My.Settings.WelcherPlanIstAktiv = WelcherTischPlanIstAktiv
        Me.SuspendLayout()
        Panel_TischlisteManuell.Visible = False
        For x = 1 To MaxVisibleTischButtons
            btnArrayTischButtons(x).Visible = False
            btnArrayTischTextBox(x).Visible = False
        Next
        ' ImageLayout.None draws the plan image at its own size from the form's top-left corner.
        ' After the image come the plan elements and then the open table data.
        Me.BackgroundImageLayout = ImageLayout.None
        Me.BackgroundImage = TischplanBilder(WelcherTischPlanIstAktiv - 1)
        frm_GrafischerTischplan.TischplanElementeLaden(WelcherTischPlanIstAktiv - 1)
        ZeigeOffeneTischDatenAmPlan()
        Me.ResumeLayout()
        btn_focus.Focus()
    End Sub
    ''' <summary>
    ''' Same steps as Button_Plan1, with value 3 and index 2.
    ''' </summary>
    Private Sub btn_Plan2_Click(sender As Object, e As EventArgs) Handles Button_Plan2.Click
        TischAnsichtsFilter = 0
        AlleTischPlanButtonsFettEntfernen()
        Button_Plan2.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Bold)
        LadeTischDatenbank(0)
        LoescheLabelArray()
        WelcherTischPlanIstAktiv = 3
        My.Settings.WelcherPlanIstAktiv = WelcherTischPlanIstAktiv
        Me.SuspendLayout()
        Panel_TischlisteManuell.Visible = False
        For x = 1 To MaxVisibleTischButtons
            btnArrayTischButtons(x).Visible = False
            btnArrayTischTextBox(x).Visible = False
        Next
        Me.BackgroundImageLayout = ImageLayout.None
        Me.BackgroundImage = TischplanBilder(WelcherTischPlanIstAktiv - 1)
        frm_GrafischerTischplan.TischplanElementeLaden(WelcherTischPlanIstAktiv - 1)
        ZeigeOffeneTischDatenAmPlan()
        Me.ResumeLayout()
        btn_focus.Focus()
    End Sub
    ''' <summary>
    ''' Same steps as Button_Plan1, with value 4 and index 3.
    ''' </summary>
    Private Sub btn_Plan3_Click(sender As Object, e As EventArgs) Handles Button_Plan3.Click
        TischAnsichtsFilter = 0
        AlleTischPlanButtonsFettEntfernen()
        Button_Plan3.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Bold)
        LadeTischDatenbank(0)
        LoescheLabelArray()
        WelcherTischPlanIstAktiv = 4
        My.Settings.WelcherPlanIstAktiv = WelcherTischPlanIstAktiv
        Me.SuspendLayout()
        Panel_TischlisteManuell.Visible = False
        For x = 1 To MaxVisibleTischButtons
            btnArrayTischButtons(x).Visible = False
            btnArrayTischTextBox(x).Visible = False
        Next
        Me.BackgroundImageLayout = ImageLayout.None
        Me.BackgroundImage = TischplanBilder(WelcherTischPlanIstAktiv - 1)
        frm_GrafischerTischplan.TischplanElementeLaden(WelcherTischPlanIstAktiv - 1)
        ZeigeOffeneTischDatenAmPlan()
        Me.ResumeLayout()
        btn_focus.Focus()
    End Sub
    ''' <summary>
    ''' Same steps as Button_Plan1, with value 5 and index 4.
    ''' </summary>
    Private Sub btn_Plan4_Click(sender As Object, e As EventArgs) Handles Button_Plan4.Click
        TischAnsichtsFilter = 0
        AlleTischPlanButtonsFettEntfernen()
        Button_Plan4.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Bold)
        LadeTischDatenbank(0)
        LoescheLabelArray()
        WelcherTischPlanIstAktiv = 5
        My.Settings.WelcherPlanIstAktiv = WelcherTischPlanIstAktiv
        Me.SuspendLayout()
        Panel_TischlisteManuell.Visible = False
        For x = 1 To MaxVisibleTischButtons
            btnArrayTischButtons(x).Visible = False
            btnArrayTischTextBox(x).Visible = False
        Next
        Me.BackgroundImageLayout = ImageLayout.None
        Me.BackgroundImage = TischplanBilder(WelcherTischPlanIstAktiv - 1)
        frm_GrafischerTischplan.TischplanElementeLaden(WelcherTischPlanIstAktiv - 1)
        ZeigeOffeneTischDatenAmPlan()
        Me.ResumeLayout()
        btn_focus.Focus()
    End Sub
    ''' <summary>
    ''' Same steps as Button_Plan1, with value 6 and index 5.
    ''' </summary>
    Private Sub btn_Plan5_Click(sender As Object, e As EventArgs) Handles Button_Plan5.Click
        TischAnsichtsFilter = 0
        AlleTischPlanButtonsFettEntfernen()
        Button_Plan5.Font = New Font(Button_offenetische.Font.Name, Button_offenetische.Font.Size, FontStyle.Bold)
        LadeTischDatenbank(0)
        LoescheLabelArray()
        WelcherTischPlanIstAktiv = 6
        My.Settings.WelcherPlanIstAktiv = WelcherTischPlanIstAktiv
        Me.SuspendLayout()
        Panel_TischlisteManuell.Visible = False
        For x = 1 To MaxVisibleTischButtons
            btnArrayTischButtons(x).Visible = False
            btnArrayTischTextBox(x).Visible = False
        Next
        Me.BackgroundImageLayout = ImageLayout.None
        Me.BackgroundImage = TischplanBilder(WelcherTischPlanIstAktiv - 1)
        frm_GrafischerTischplan.TischplanElementeLaden(WelcherTischPlanIstAktiv - 1)
        ZeigeOffeneTischDatenAmPlan()
        Me.ResumeLayout()
        btn_focus.Focus()
    End Sub

    ''' <summary>
    ''' Creates up to MaxErlaubteTischButtons button and text box pairs in rows starting at (330,
    ''' 66). It stops when the next row would come too close to Panel_Unten_Mitte. The derived
    ''' button width and height are written back to My.Settings.
    ''' </summary>
    Public Sub ErstelleTischButtons()
        ' Estimated column count. The / operator yields a Double that is rounded to an Integer on
        ' assignment. For example, client width 1280, TischButtonGroesseHilfe 330 and
        ' TischButtonGroesseB 100 give 950 / 102 = 9.31, so 9.
        Dim dingens As Integer = (Me.ClientSize.Width - My.Settings.TischButtonGroesseHilfe) / (My.Settings.TischButtonGroesseB + 2)
        ' Widens the buttons so the columns fill the space: 950 / 9 = 105.6 becomes 106. If the
        ' column count rounded to 0 or less, the configured TischButtonGroesseB is used as the
        ' width instead.
        Dim Breite As Integer = If(dingens > 0, (Me.ClientSize.Width - My.Settings.TischButtonGroesseHilfe) / dingens, My.Settings.TischButtonGroesseB)
        My.Settings.TischButtonBreite = Breite
        My.Settings.TischButtonHoehe = My.Settings.TischButtonGroesseH
        ' Cleared during creation so that, if creation does not finish, the size check in
        ' AktualisiereTischButtons fails and the grid is rebuilt on the next refresh.
        BreiteNachErstelleTischbuttons = 0

        Me.SuspendLayout()
        Dim Startpunkt_X As Integer = 330
        Dim Startpunkt_Y As Integer = 66

        Dim Buttonhoehe As Integer = My.Settings.TischButtonHoehe
        Dim Buttonbreite As Integer = My.Settings.TischButtonBreite

        ' The font grows with the button width. For example, font size 10 and width 106 give 10 +
        ' 6.625 = 16.625, stored as 17.
        Dim TischFontGroesse As Integer = My.Settings.TischButtonsFontSize + (My.Settings.TischButtonBreite / 16)

        For i = 1 To MaxErlaubteTischButtons
            btnArrayTischButtons(i) = New Button
            btnArrayTischTextBox(i) = New TextBox
            ' Counts the created slots; after the loop it equals the number of pairs on the form.
            MaxVisibleTischButtons = i
            With btnArrayTischButtons(i)
                .FlatStyle = FlatStyle.Flat
                .BackColor = Color.White
                .Font = New System.Drawing.Font("Microsoft YaHei UI", TischFontGroesse, FontStyle.Regular)
                .Name = i.ToString
                .Text = "T " & i
                .Size = New System.Drawing.Size(Buttonbreite, Buttonhoehe)
                .Location = New System.Drawing.Point(Startpunkt_X, Startpunkt_Y)

                ' Created hidden; AktualisiereTischButtons decides which slots to show.
                .Visible = False
                Me.Controls.Add(btnArrayTischButtons(i))
                AddHandler .Click, AddressOf btnArrayTischButtons_Click 'Da btnArrayButtons zuweisung dynamisch ist, wird das Click-Event so zugewiesen
            End With
            With btnArrayTischTextBox(i)
                .BorderStyle = BorderStyle.None
                .TextAlign = HorizontalAlignment.Center
                .Font = New System.Drawing.Font("Microsoft YaHei UI", 9, FontStyle.Regular)
                .Name = i.ToString
                .Text = "0,00"
                .ForeColor = Color.Black
                .Size = New System.Drawing.Size(Buttonbreite, 12)
                ' The text box sits directly under its button, overlapping it by one pixel, and is
                ' 12 pixels high.
                .Location = New System.Drawing.Point(Startpunkt_X, Startpunkt_Y + Buttonhoehe - 1)
                .Visible = False
                .Enabled = True
                Me.Controls.Add(btnArrayTischTextBox(i))
                ' Only the text box gets the ContextMenuStrip_Tischplan menu.
                .ContextMenuStrip = Me.ContextMenuStrip_Tischplan
                AddHandler .Click, AddressOf btnArrayTischButtons_Click 'Da btnArrayButtons zuweisung dynamisch ist, wird das Click-Event so zugewiesen
            End With

            ' Each step adds width + 2. Example: client width 1280 with buttons 106 wide gives
            ' next X 1086 + 108 = 1194, and 1194 + 106 = 1300 > 1280, so the row wraps back to X
            ' 330.
            Startpunkt_X = Startpunkt_X + (btnArrayTischButtons(i).Width + 2)
            If Startpunkt_X + (btnArrayTischButtons(i).Width) > Me.ClientSize.Width Then
                Startpunkt_X = 330
                ' Rows are button height + 21 apart, leaving room for the 12-pixel text box below
                ' each button.
                Startpunkt_Y = Startpunkt_Y + (btnArrayTischButtons(i).Height + 21)

            End If
            ' The check uses the start position of the next pair, so the pair just placed is kept
            ' and no pair is created within button height + 10 pixels of Panel_Unten_Mitte.
            If Startpunkt_Y > Panel_Unten_Mitte.Top - (Buttonhoehe + 10) Then
                Exit For
            End If

        Next

        Me.ResumeLayout()
        ' Records the size this grid was built for; AktualisiereTischButtons compares against it.
        BreiteNachErstelleTischbuttons = Me.ClientSize.Width
        HoeheNachErstelleTischbuttons = Me.ClientSize.Height
    End Sub


End Class
