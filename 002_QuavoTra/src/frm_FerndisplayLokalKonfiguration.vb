' Loads the remote display settings from My.Settings into the controls on Load, and writes them
' all back with one My.Settings.Save when the close button is clicked. The colour panels share one
' ColorDialog, and the design presets only change controls, so nothing from them is kept until
' close. The refresh trackbar is the exception and saves at once on Scroll. The back office button
' opens frm_backoffice after a manager code check against the Bediener array. Option Compare Text
' makes string comparisons here, such as the "add printer ..." check, case-insensitive.
Option Compare Text
Imports System.ComponentModel

Public Class frm_FerndisplayLokalKonfiguration
    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click

        ' The receipt view is stored the opposite way round: 0 means receipt view and 1 means list
        ' view, which matches the Select Case in Load.
        If RadioButton_Bonansicht.Checked = False Then My.Settings.FerndisplayBonansicht = 1 Else My.Settings.FerndisplayBonansicht = 0
        My.Settings.FerndisplayEinfacheAnsicht = CheckBox_EinfacheAnsicht.Checked
        My.Settings.FerndisplayKeineRahmen = CheckBox_KeineRahmen.Checked
        My.Settings.FerndisplayFarbe1 = Panel_Farbe1.BackColor
        My.Settings.FerndisplayFarbe2 = Panel_Farbe2.BackColor
        My.Settings.FerndisplayFarbe3 = Panel_Abruffarbe.BackColor
        My.Settings.FerndisplayFarbe4 = Panel_Hintergrundfarbe.BackColor

        ' Text that is not numeric is reset to 5, and the box is updated too, so the form shows
        ' what was stored. IsNumeric accepts decimals, and CInt rounds them to even: "2.5" is
        ' stored as 2.
        If Not IsNumeric(TextBox_Zeitspanne1.Text) Then TextBox_Zeitspanne1.Text = "5"
        My.Settings.FerndisplayZeitspanne1 = CInt(TextBox_Zeitspanne1.Text)
        If Not IsNumeric(TextBox_Zeitspanne2.Text) Then TextBox_Zeitspanne2.Text = "5"
        My.Settings.FerndisplayZeitspanne2 = CInt(TextBox_Zeitspanne2.Text)

        My.Settings.FerndisplayKennung = ComboBox_Kennung.Text
        ' Only in remote display mode does the identifier also become the station identifier.
        If Ferndisplaymode Then My.Settings.Stationskennung = ComboBox_Kennung.Text

        ' SelectedIndex is -1 when no entry is selected, for example in the single-screen case
        ' where the combo holds only a hint text. That is clamped to 0, the first screen.
        My.Settings.FerndisplayBildschirmNummer = ComboBox_Bildschirm.SelectedIndex
        If My.Settings.FerndisplayBildschirmNummer < 0 Then My.Settings.FerndisplayBildschirmNummer = 0
        My.Settings.FerndisplaySortierung = ComboBox_Sortierung.SelectedIndex
        ' Empty or non-numeric text falls back to the stored size. Decimal text is
        ' rounded to even: 14.5 becomes 14.
        If Not IsNumeric(ComboBox_Schriftgroesse.Text) Then ComboBox_Schriftgroesse.Text = My.Settings.FerndisplayFontGroesse.ToString
        My.Settings.FerndisplayFontGroesse = CInt(CDbl(ComboBox_Schriftgroesse.Text))
        ' Scroll has already saved this value, but a preset sets TrackBar1.Value without raising
        ' Scroll, so it is read again here.
        My.Settings.FerndisplayAktualisierungSekunden = TrackBar1.Value
        My.Settings.FerndisplayFontName = ComboBox_Schriftart.Text
        My.Settings.FerndisplayZweiStunden = CheckBox_aelter.Checked
        My.Settings.FerndisplayEineBonreihe = CheckBox_Bonreihe.Checked
        My.Settings.FerndisplaySpeisenfolgen = CheckBox_Speisenfolgen.Checked

        My.Settings.FerndisplayDrucker = ComboBox_drucker.Text
        My.Settings.FerndisplayLeerzeile = CheckBox_Leerzeile.Checked

        My.Settings.sound = ComboBox_sound.SelectedIndex
        ' One Save persists every setting assigned above; Close follows only after it.
        My.Settings.Save()
        Close()

    End Sub

    Private Sub btn_steuersätze_Click(sender As Object, e As EventArgs) Handles btn_steuersätze.Click
        ' frm_Datenverzeichnis is shown modally. The button's visibility is changed only in the
        ' multi-screen branch of Load.
        frm_Datenverzeichnis.ShowDialog()
    End Sub

    Private Sub frm_FerndisplayLokalKonfiguration_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help handling that turns the pointer into the help cursor.
        ' Resetting Cursor restores the normal pointer after ZeigeHilfe shows the help for this
        ' form's name.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Cursor = Cursors.Default
    End Sub

    Private Sub frm_FerndisplayLokalKonfiguration_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The back office button stays visible only in remote display mode while frm_backoffice is
        ' not already shown.
        If Ferndisplaymode = False Or frm_backoffice.Visible Then btn_backoffice.Visible = False
        Select Case My.Settings.FerndisplayBonansicht
            Case 1
                RadioButton_Bonansicht.Checked = False
                RadioButton_Listenansicht.Checked = True
            Case 0
                RadioButton_Bonansicht.Checked = True
                RadioButton_Listenansicht.Checked = False
        End Select
        ' The printer list is filled first so that the stored name can match an existing entry.
        BefuelleComboMitDruckern(ComboBox_drucker)
        ComboBox_drucker.Text = My.Settings.FerndisplayDrucker

        lbl_Datenverzeichnis.Text = FlexX_Datenverzeichnis
        TextBox_Zeitspanne1.Text = My.Settings.FerndisplayZeitspanne1.ToString
        TextBox_Zeitspanne2.Text = My.Settings.FerndisplayZeitspanne2.ToString
        ' Assigning a value outside the trackbar's Minimum to Maximum range raises
        ' ArgumentOutOfRangeException. The same holds for the SelectedIndex assignments below if
        ' the stored index exceeds the item count.
        TrackBar1.Value = CInt(My.Settings.FerndisplayAktualisierungSekunden)
        Label_Aktualisierung.Text = "Aktualisierung" & vbNewLine & "alle " & My.Settings.FerndisplayAktualisierungSekunden.ToString & " Sekunden"
        ComboBox_Sortierung.SelectedIndex = My.Settings.FerndisplaySortierung
        ComboBox_Schriftgroesse.Text = My.Settings.FerndisplayFontGroesse.ToString
        ComboBox_Schriftart.Text = My.Settings.FerndisplayFontName
        CheckBox_aelter.Checked = My.Settings.FerndisplayZweiStunden
        CheckBox_Bonreihe.Checked = My.Settings.FerndisplayEineBonreihe
        CheckBox_Speisenfolgen.Checked = My.Settings.FerndisplaySpeisenfolgen
        ComboBox_Kennung.Text = My.Settings.FerndisplayKennung
        CheckBox_Leerzeile.Checked = My.Settings.FerndisplayLeerzeile
        Panel_Farbe1.BackColor = My.Settings.FerndisplayFarbe1
        Panel_Farbe2.BackColor = My.Settings.FerndisplayFarbe2
        Panel_Abruffarbe.BackColor = My.Settings.FerndisplayFarbe3
        Panel_Hintergrundfarbe.BackColor = My.Settings.FerndisplayFarbe4
        ComboBox_sound.SelectedIndex = My.Settings.sound
        CheckBox_EinfacheAnsicht.Checked = My.Settings.FerndisplayEinfacheAnsicht
        CheckBox_KeineRahmen.Checked = My.Settings.FerndisplayKeineRahmen

        ' The screen list is built only while the combo shows no text. A form instance shown again
        ' with its text still set keeps the old list.
        If ComboBox_Bildschirm.Text = "" Then
            ComboBox_Bildschirm.Items.Clear()
            Dim s As System.Windows.Forms.Screen
            Dim i As Integer = 0
            i = Screen.AllScreens.Count

            ' With one screen the combo is disabled and the stored screen number is forced to 0.
            ' btn_steuersätze keeps its designer visibility in this case.
            If i = 1 Then
                ComboBox_Bildschirm.Enabled = False
                ComboBox_Bildschirm.Text = "nur ein Bildschirm vorhanden"
                My.Settings.FerndisplayBildschirmNummer = 0
            Else
                ' Entries are added in Screen.AllScreens order, so an item's index equals the
                ' stored screen number. Example: with two screens and a stored 1, the second
                ' entry's text is set, which selects it, so saving reads SelectedIndex 1 again. A
                ' stored number at or beyond the screen count leaves nothing selected, and the
                ' save turns that into 0.
                For ib = 0 To i - 1
                    s = Screen.AllScreens(ib)
                    ComboBox_Bildschirm.Items.Add(s.DeviceName & " (" & s.Bounds.Width.ToString & " * " & s.Bounds.Height.ToString & ")")
                    If ib = My.Settings.FerndisplayBildschirmNummer Then ComboBox_Bildschirm.Text = s.DeviceName & " (" & s.Bounds.Width.ToString & " * " & s.Bounds.Height.ToString & ")"
                Next

                If frm_Ferndisplay.Visible Then btn_steuersätze.Visible = False Else btn_steuersätze.Visible = True

            End If
        End If
    End Sub

    Private Sub Panel_Farbe1_Click(sender As Object, e As EventArgs) Handles Panel_Farbe1.Click
        ' The ShowDialog result is ignored. On Cancel the dialog keeps the colour set beforehand,
        ' so the panel keeps its colour. The other colour panels follow the same pattern.
        ColorDialog1.Color = Panel_Farbe1.BackColor
        ColorDialog1.ShowDialog()
        Panel_Farbe1.BackColor = ColorDialog1.Color
    End Sub

    Private Sub Panel_Farbe2_Click(sender As Object, e As EventArgs) Handles Panel_Farbe2.Click
        ColorDialog1.Color = Panel_Farbe2.BackColor
        ColorDialog1.ShowDialog()
        Panel_Farbe2.BackColor = ColorDialog1.Color
    End Sub

    Private Sub Panel_Abruffarbe_Click(sender As Object, e As EventArgs) Handles Panel_Abruffarbe.Click
        ColorDialog1.Color = Panel_Abruffarbe.BackColor
        ColorDialog1.ShowDialog()
        Panel_Abruffarbe.BackColor = ColorDialog1.Color
    End Sub

    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        ' Saved immediately, independent of the close button. Save writes every setting currently
        ' in memory, not only this one.
        My.Settings.FerndisplayAktualisierungSekunden = TrackBar1.Value
        My.Settings.Save()
        Label_Aktualisierung.Text = "Aktualisierung" & vbNewLine & "alle " & My.Settings.FerndisplayAktualisierungSekunden.ToString & " Sekunden"
    End Sub

    Private Sub TextBox_Zeitspanne1_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Zeitspanne1.LostFocus

    End Sub

    Private Sub TextBox_Zeitspanne1_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Zeitspanne1.TextChanged

    End Sub

    Private Sub TextBox_Zeitspanne2_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Zeitspanne2.LostFocus

    End Sub

    Private Sub TextBox_Zeitspanne2_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Zeitspanne2.TextChanged

    End Sub

    Private Sub ComboBox_Bildschirm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Bildschirm.SelectedIndexChanged, ComboBox_Bildschirm.Click

    End Sub

    Private Sub ComboBox_drucker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_drucker.SelectedIndexChanged
        ' After frm_drucker closes, the list is refilled and the text cleared, so no printer is
        ' chosen until the user picks one.
        If ComboBox_drucker.Text = "add printer ..." Then
            frm_drucker.ShowDialog()
            BefuelleComboMitDruckern(ComboBox_drucker)
            ComboBox_drucker.Text = ""
        Else
        End If

    End Sub

    Private Sub Panel_Farbe1_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Farbe1.Paint

    End Sub

    Private Sub Panel_Farbe2_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Farbe2.Paint

    End Sub

    Private Sub CheckBox_aelter_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_aelter.CheckedChanged

    End Sub

    Private Sub btn_backoffice_Click(sender As Object, e As EventArgs) Handles btn_backoffice.Click
        Dim Berechtigung As String

        ' An empty entry ends the handler without any message.
        Berechtigung = InputboxSelf("Bitte geben Sie Ihre Berechtigung ein!", "Berechtigung eingeben", "", False)
        If Berechtigung = "" Then
            Exit Sub
        Else
            ' Entries from 1 to MaxBedienerAnzahlEver are compared against all three login codes.
            ' A match without manager rights continues the search. When nothing matches, the
            ' handler ends silently.
            For Index = 1 To MaxBedienerAnzahlEver
                If Bediener(Index).AnmeldeCode1 = Berechtigung Or Bediener(Index).AnmeldeCode2 = Berechtigung Or Bediener(Index).AnmeldeCode3 = Berechtigung Then
                    If Bediener(Index).ManagerRecht Then
                        ' The first matching manager is logged in and its index stays set after
                        ' the dialog closes. The KüchendisplayFerndisplay menu entry is disabled
                        ' before frm_backoffice is shown modally.
                        BedienerIndex = Index   'Bediener einloggen (im Hintergrund)
                        frm_backoffice.KüchendisplayFerndisplayToolStripMenuItem.Enabled = False
                        frm_backoffice.ShowDialog()
                        Exit For
                    Else

                    End If
                Else

                End If
            Next
        End If
    End Sub

    Private Sub Panel_Abruffarbe_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Abruffarbe.Paint

    End Sub

    Private Sub Panel_Hintergrundfarbe_Click(sender As Object, e As EventArgs) Handles Panel_Hintergrundfarbe.Click
        ColorDialog1.Color = Panel_Hintergrundfarbe.BackColor
        ColorDialog1.ShowDialog()
        Panel_Hintergrundfarbe.BackColor = ColorDialog1.Color
    End Sub

    Private Sub btn_play_Click(sender As Object, e As EventArgs) Handles btn_play.Click
        ' The selection is put into the setting without saving it, so PlayFerndisplaySound plays
        ' the chosen sound. It is persisted by the close button or by any later Save, such as a
        ' trackbar scroll.
        My.Settings.sound = ComboBox_sound.SelectedIndex
        PlayFerndisplaySound()
    End Sub

    Private Sub CheckBox_EinfacheAnsicht_Click(sender As Object, e As EventArgs) Handles CheckBox_EinfacheAnsicht.Click
        ' A simple view forces a single receipt row and locks that checkbox. This runs on Click
        ' only, so setting Checked from code in Load or in a preset does not lock or unlock
        ' CheckBox_Bonreihe.
        If CheckBox_EinfacheAnsicht.Checked Then
            CheckBox_Bonreihe.Checked = True
            CheckBox_Bonreihe.Enabled = False
        Else
            CheckBox_Bonreihe.Enabled = True
        End If
    End Sub

    Private Sub ComboBox_Designs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Designs.SelectedIndexChanged
        ' Presets change only the controls; nothing is saved until the close button. Preset 1
        ' differs from 2 in simple view, row count and background, while 2 and 3 differ only in
        ' the row count.
        Select Case ComboBox_Designs.SelectedIndex
            Case 0
                'nur Hinweistext
            Case 1
                '1920x1080 | weißer Hintergrund | Standard Design | 2 Bonreihen
                CheckBox_Speisenfolgen.Checked = True
                CheckBox_EinfacheAnsicht.Checked = False
                CheckBox_Bonreihe.Checked = False
                CheckBox_KeineRahmen.Checked = True
                CheckBox_Leerzeile.Checked = False
                ComboBox_Sortierung.SelectedIndex = 0
                ComboBox_Schriftart.Text = "Microsoft YaHei UI"
                ComboBox_Schriftgroesse.Text = "14"
                ComboBox_sound.SelectedIndex = 0
                RadioButton_Bonansicht.Checked = True
                ' Setting Value from code does not raise Scroll; the interval is saved by the save
                ' button and the label is updated after the preset is applied.
                TrackBar1.Value = 3
                TextBox_Zeitspanne1.Text = "5"
                TextBox_Zeitspanne2.Text = "10"
                Panel_Farbe1.BackColor = Color.Yellow
                Panel_Farbe2.BackColor = Color.OrangeRed
                Panel_Abruffarbe.BackColor = Color.LightBlue
                Panel_Hintergrundfarbe.BackColor = Color.White

            Case 2
                '1920x1080 | dunkler Hintergrund | Neues Design | 1 Bonreihe
                CheckBox_Speisenfolgen.Checked = True
                ' Because this assignment raises no Click, CheckBox_Bonreihe stays enabled even
                ' though the simple view is now checked.
                CheckBox_EinfacheAnsicht.Checked = True
                CheckBox_Bonreihe.Checked = True
                CheckBox_KeineRahmen.Checked = True
                CheckBox_Leerzeile.Checked = False
                ComboBox_Sortierung.SelectedIndex = 0
                ComboBox_Schriftart.Text = "Microsoft YaHei UI"
                ComboBox_Schriftgroesse.Text = "14"
                ComboBox_sound.SelectedIndex = 0
                RadioButton_Bonansicht.Checked = True
                TrackBar1.Value = 3
                TextBox_Zeitspanne1.Text = "5"
                TextBox_Zeitspanne2.Text = "10"
                Panel_Farbe1.BackColor = Color.Yellow
                Panel_Farbe2.BackColor = Color.OrangeRed
                Panel_Abruffarbe.BackColor = Color.LightBlue
                Panel_Hintergrundfarbe.BackColor = Color.Maroon

            Case 3
                '1920x1080 | dunkler Hintergrund | Neues Design | 2 Bonreihen
                CheckBox_Speisenfolgen.Checked = True
                CheckBox_EinfacheAnsicht.Checked = True
                CheckBox_Bonreihe.Checked = False
                CheckBox_KeineRahmen.Checked = True
                CheckBox_Leerzeile.Checked = False
                ComboBox_Sortierung.SelectedIndex = 0
                ComboBox_Schriftart.Text = "Microsoft YaHei UI"
                ComboBox_Schriftgroesse.Text = "14"
                ComboBox_sound.SelectedIndex = 0
                RadioButton_Bonansicht.Checked = True
                TrackBar1.Value = 3
                TextBox_Zeitspanne1.Text = "5"
                TextBox_Zeitspanne2.Text = "10"
                Panel_Farbe1.BackColor = Color.Yellow
                Panel_Farbe2.BackColor = Color.OrangeRed
                Panel_Abruffarbe.BackColor = Color.LightBlue
                Panel_Hintergrundfarbe.BackColor = Color.Maroon
        End Select
        ' Runs for every index, including 0, so the label always matches the trackbar after a
        ' selection.
        Label_Aktualisierung.Text = "Aktualisierung" & vbNewLine & "alle " & TrackBar1.Value.ToString & " Sekunden"
    End Sub

    Private Sub CheckBox_Bonreihe_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Bonreihe.CheckedChanged

    End Sub
End Class
