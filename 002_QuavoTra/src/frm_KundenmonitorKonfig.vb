Option Compare Text
Imports System.ComponentModel
Public Class frm_KundenmonitorKonfig

    Private Sub btn_Vorschau_Click(sender As Object, e As EventArgs) Handles btn_Vorschau.Click
        ' Settings are saved before End because End stops the process at once, without running the
        ' closing events of any form. The flag is then cleared and saved a second time.
        SpeichereEinstellungen()
        My.Settings.nichtbeendet = False
        My.Settings.Save()
        End
    End Sub

    Private Sub frm_KundenmonitorKonfig_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked 'Wurde auf das Hilfe Icon geklickt, dann Hilfe anzeigen
        e.Cancel = True 'für Click Ereignis
        ' Passes the form's own name to ZeigeHilfe. The cursor is reset afterwards.
        ZeigeHilfe(Me.Name)
        Cursor = Cursors.Default
    End Sub

    Private Sub frm_KundenmonitorKonfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'einstellungen laden und in Comboboxen auflisten
        Dim ziel As Screen
        Dim zielanzahl As Integer = 0


        TextBox_StandardText1.Text = My.Settings.DualDisplayStandardtext1
        TextBox_StandardText2.Text = My.Settings.DualDisplayStandardtext2
        CheckBox_keinStandardbild.Checked = My.Settings.keinStandardbild
        CheckBox_nurSlideshow.Checked = My.Settings.NurSlideShow

        ComboBox_Bildschirm.Items.Clear()
        ' With one screen the list stays empty, and the stored index is forced to 0 so that it
        ' still points at a screen that exists.
        zielanzahl = Screen.AllScreens.Count
        If zielanzahl = 1 Then ' nur 1 Monitor
            ComboBox_Bildschirm.Enabled = False
            ComboBox_Bildschirm.Text = "nur ein Bildschirm vorhanden"
            My.Settings.DualDisplayBildschirmNummer = 0
        Else
            ComboBox_Bildschirm.Enabled = True
            For intZielmonitor = 0 To zielanzahl - 1
                ziel = Screen.AllScreens(intZielmonitor)
                ComboBox_Bildschirm.Items.Add(ziel.DeviceName & " (" & ziel.Bounds.Width.ToString & " * " & ziel.Bounds.Height.ToString & ")")
                ' This match uses FerndisplayBildschirmNummer. The SelectedIndex assignment
                ' further down uses DualDisplayBildschirmNummer and replaces this text whenever it
                ' applies.
                If intZielmonitor = My.Settings.FerndisplayBildschirmNummer Then ComboBox_Bildschirm.Text = ziel.DeviceName & " (" & ziel.Bounds.Width.ToString & " * " & ziel.Bounds.Height.ToString & ")"

            Next

        End If


        'einstellungen laden

        If ComboBox_Bildschirm.Items.Count > My.Settings.DualDisplayBildschirmNummer And ComboBox_Bildschirm.Items.Count <> 0 Then
            ' Only applied when the stored index exists. With 2 screens, index 1 is selected,
            ' while a stored 3 leaves the combo box as the loop set it.
            ComboBox_Bildschirm.SelectedIndex = My.Settings.DualDisplayBildschirmNummer
        End If

        CheckBox_aktiv.Checked = My.Settings.DualDisplayAktiv
        Panel_Farbe1.BackColor = My.Settings.DualDisplayFarbe1
        Panel_Farbe2.BackColor = My.Settings.DualDisplayFarbe2
        ' The button's own Font holds the chosen font, which SpeichereEinstellungen later reads
        ' back. It is always rebuilt in the Regular style.
        btn_font.Font = New Font(My.Settings.DualDisplaySchriftart, My.Settings.DualDisplaySchriftgroesse, FontStyle.Regular)
        btn_font.Text = My.Settings.DualDisplaySchriftart & " " & My.Settings.DualDisplaySchriftgroesse.ToString
        ' Stored in milliseconds and shown in seconds, so 15000 is displayed as "15".
        ComboBox_Intervall.Text = (My.Settings.DualDisplayIntervall / 1000).ToString
        TextBox_BilderPfad.Text = My.Settings.DualDisplayOrdner

    End Sub

    Private Sub SpeichereEinstellungen()
        My.Settings.DualDisplayAktiv = CheckBox_aktiv.Checked
        My.Settings.DualDisplayFarbe1 = Panel_Farbe1.BackColor
        My.Settings.DualDisplayFarbe2 = Panel_Farbe2.BackColor
        My.Settings.DualDisplaySchriftart = btn_font.Font.Name
        My.Settings.DualDisplaySchriftgroesse = btn_font.Font.Size
        ' For example, "15" becomes 15000 ms. Text that is not a number keeps the previous value, and this
        ' runs on every save path.
        If IsNumeric(ComboBox_Intervall.Text) Then My.Settings.DualDisplayIntervall = CInt(ComboBox_Intervall.Text) * 1000
        My.Settings.DualDisplayOrdner = TextBox_BilderPfad.Text
        ' SelectedIndex is -1 when nothing is selected, for example with a single screen whose
        ' list stays empty.
        My.Settings.DualDisplayBildschirmNummer = ComboBox_Bildschirm.SelectedIndex
        If My.Settings.DualDisplayBildschirmNummer < 0 Then My.Settings.DualDisplayBildschirmNummer = 0 'negativ geht nicht
        ' Only the values assigned above come from the controls. The two text boxes and both image
        ' checkboxes reach My.Settings through their own handlers, and they are written to disk
        ' whenever this Save runs.
        My.Settings.Save()
    End Sub

    Private Sub CheckBox_aktiv_Click(sender As Object, e As EventArgs) Handles CheckBox_aktiv.Click
        ' Saving first means frm_Dualdisplay already sees the current settings when it is shown.
        SpeichereEinstellungen()
        If CheckBox_aktiv.Checked = False Then
            If frm_Dualdisplay.Visible = True Then
                frm_Dualdisplay.Hide()
            End If
        Else
            frm_Dualdisplay.LoescheBuchungen()
            frm_Dualdisplay.Show()
        End If
    End Sub

    Private Sub Panel_Farbe1_Click(sender As Object, e As EventArgs) Handles Panel_Farbe1.Click
        ColorDialog1.Color = Panel_Farbe1.BackColor
        ' The dialog result is not checked. Because the dialog starts with the current colour,
        ' cancelling leaves the colour unchanged. The setting is changed in memory only and is
        ' written to disk by the next save.
        ColorDialog1.ShowDialog()
        Panel_Farbe1.BackColor = ColorDialog1.Color
        My.Settings.DualDisplayFarbe1 = Panel_Farbe1.BackColor
        frm_Dualdisplay.LoescheBuchungen()

    End Sub

    Private Sub Panel_Farbe2_Click(sender As Object, e As EventArgs) Handles Panel_Farbe2.Click

        ColorDialog1.Color = Panel_Farbe2.BackColor
        ColorDialog1.ShowDialog()
        Panel_Farbe2.BackColor = ColorDialog1.Color
        My.Settings.DualDisplayFarbe2 = Panel_Farbe2.BackColor
        frm_Dualdisplay.LoescheBuchungen()
    End Sub

    Private Sub btn_font_Click(sender As Object, e As EventArgs) Handles btn_font.Click
        FontDialog1.Font = btn_font.Font


        Try
            ' Any exception from the dialog or from building the Font jumps to the message. The
            ' earlier font and settings stay in place, and LoescheBuchungen still runs afterwards.
            FontDialog1.ShowEffects = False
            FontDialog1.ShowColor = False
            FontDialog1.ShowHelp = False
            FontDialog1.ShowDialog()

            ' Bold or italic picked in the dialog is dropped. The button text shows only the name,
            ' without the size that Load appends.
            btn_font.Font = New Font(FontDialog1.Font.Name, FontDialog1.Font.Size, FontStyle.Regular)
            btn_font.Text = FontDialog1.Font.Name

            My.Settings.DualDisplaySchriftart = btn_font.Font.Name
            My.Settings.DualDisplaySchriftgroesse = btn_font.Font.Size

        Catch
            MessageboxSelf("Diese Schriftart kann leider nicht verwendet werden!", "Inkompatible Schriftart", vbOKOnly, vbCritical)
        End Try
        frm_Dualdisplay.LoescheBuchungen()

    End Sub

    Private Sub btn_durchsuchen_Click(sender As Object, e As EventArgs) Handles btn_durchsuchen.Click

        FolderBrowserDialog1.ShowNewFolderButton = True
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        TextBox_BilderPfad.Text = FolderBrowserDialog1.SelectedPath



        ' Rejects folders whose last five characters match, such as "C:\Windows", "C:\Program
        ' Files" or "C:\Program Files (x86)". A rejected path stays in the text box and is stored
        ' only by a later SpeichereEinstellungen call.
        If Strings.Right(TextBox_BilderPfad.Text, 5) = "ndows" Or Strings.Right(TextBox_BilderPfad.Text, 5) = "ramme" Or Strings.Right(TextBox_BilderPfad.Text, 5) = "(x86)" Or Strings.Right(TextBox_BilderPfad.Text, 5) = "Files" Then
            MessageboxSelf("Sie müssen einen eigenen Unterordner erstellen. Daten direkt in Systemordner sind nicht möglich.", "Datenordner erstellen", vbOKOnly, vbCritical)
        Else
            SpeichereEinstellungen()
        End If

    End Sub


    Private Sub CheckBox_keinStandardbild_Click(sender As Object, e As EventArgs) Handles CheckBox_keinStandardbild.Click
        ' Click is raised by the user, not by setting Checked in Load, so loading never writes
        ' back. The value is saved to disk only by a later Save.
        My.Settings.keinStandardbild = CheckBox_keinStandardbild.Checked
    End Sub

    Private Sub CheckBox_keinStandardbild_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_keinStandardbild.CheckedChanged

    End Sub

    Private Sub CheckBox_nurSlideshow_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_nurSlideshow.CheckedChanged

    End Sub

    Private Sub CheckBox_nurSlideshow_Click(sender As Object, e As EventArgs) Handles CheckBox_nurSlideshow.Click
        ' Same pattern as the other checkbox. It changes the setting in memory only.
        My.Settings.NurSlideShow = CheckBox_nurSlideshow.Checked
    End Sub

    Private Sub TextBox_StandardText1_TextChanged(sender As Object, e As EventArgs) Handles TextBox_StandardText1.TextChanged

    End Sub

    Private Sub TextBox_StandardText1_LostFocus(sender As Object, e As EventArgs) Handles TextBox_StandardText1.LostFocus, TextBox_StandardText2.LostFocus
        ' Both text boxes share this handler, so both texts are copied whichever box loses focus.
        My.Settings.DualDisplayStandardtext1 = TextBox_StandardText1.Text
        My.Settings.DualDisplayStandardtext2 = TextBox_StandardText2.Text
    End Sub

    Private Sub CheckBox_aktiv_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_aktiv.CheckedChanged

    End Sub

    Private Sub Panel_Farbe1_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Farbe1.Paint

    End Sub

    Private Sub ComboBox_Intervall_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Intervall.SelectedIndexChanged

    End Sub

    Private Sub ComboBox_Intervall_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_Intervall.LostFocus
        ' Leaving the interval box saves every control, not only the interval.
        SpeichereEinstellungen()
    End Sub

    Private Sub TextBox_StandardText1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_StandardText1.KeyUp
        ' Runs on every key release, so the in-memory settings follow the typing. Saving to disk
        ' is left to SpeichereEinstellungen.
        My.Settings.DualDisplayStandardtext1 = TextBox_StandardText1.Text
        My.Settings.DualDisplayStandardtext2 = TextBox_StandardText2.Text
    End Sub

    Private Sub TextBox_StandardText2_TextChanged(sender As Object, e As EventArgs) Handles TextBox_StandardText2.TextChanged

    End Sub

    Private Sub TextBox_StandardText2_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_StandardText2.KeyUp
        ' Mirrors the handler for the first text box.
        My.Settings.DualDisplayStandardtext1 = TextBox_StandardText1.Text
        My.Settings.DualDisplayStandardtext2 = TextBox_StandardText2.Text
    End Sub
End Class
