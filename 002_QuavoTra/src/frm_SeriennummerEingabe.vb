Option Compare Text

Imports System.ComponentModel

Public Class frm_SeriennummerEingabe

    ''' <summary>
    ''' Public so code outside the form can read it. The form itself only resets both flags to False
    ''' on each Load.
    ''' </summary>
    Public Verl_PicClick1 As Boolean
    Public Verl_PicClick2 As Boolean
    Dim RichtigerModulerweiterungsCode As String

    Private Sub btn_demo_Click(sender As Object, e As EventArgs) Handles btn_demo.Click
        ' "11111" in the first field marks the demo state. When the form is already in it, the
        ' confirmation and the admin log entry are skipped.
        If TextBox_1.Text <> "11111" Then

            Dim msgBoxResult1 As DialogResult
            msgBoxResult1 = MessageboxSelf("Möchten Sie wirklich die Lizenznummer löschen und mit einer Demoversion fortfahren?", "Demoversion", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If msgBoxResult1 = vbNo Then
                Exit Sub
            End If

            'TAGEBUCH SPEICHERN
            Dim LogText As String = ""
            ' The log records the serial and remaining days as they were before the reset below
            ' overwrites them.
            LogText = LogText & Programmseriennummer.Seriennummer & vbNewLine
            LogText = LogText & Programmseriennummer.AnzahlVerbleibenderTage.ToString & " Tage Restlaufzeit" & vbNewLine
            LogText = LogText & RTFTexteFuerRechnungen(0) & vbNewLine
            LogText = LogText & RTFTexteFuerRechnungen(1) & vbNewLine
            LogText = LogText & "Backoffice > Lizenzen > Seriennummer entfernt" & vbNewLine
            LogText = LogText & "User: " & Bediener(BedienerIndex).Name & vbNewLine
            AdminLog(LogText)

        End If

        ' The first field must be "11111" before PruefeWeitereModule runs. That makes it take its
        ' no-license branch, which clears the module code, the extension check boxes and the
        ' stored Modulerweiterungen.
        TextBox_1.Text = "11111"
        PruefeWeitereModule()
        Programmseriennummer.Seriennummer = "11111-11111111-11"
        ' Saved at once so the demo serial survives a restart even though the form closes right
        ' after.
        My.Settings.Programmseriennummer = Programmseriennummer.Seriennummer
        My.Settings.Save()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs on every activation, not only the first, so returning to the form always puts the
    ''' cursor in the first key field.
    ''' </summary>
    Private Sub frm_SeriennummerEingabe_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        TextBox_1.Focus()
    End Sub

    Private Sub frm_SeriennummerEingabe_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops WinForms from switching into its question-mark help mode, and the
        ' form's own help for this form name is shown instead.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_SeriennummerEingabe_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Verl_PicClick1 = False
        Verl_PicClick2 = False

        'Daten einfüllen
        PruefeDongle()
        ' Splits by fixed positions of the "NNNNN-NNNNNNNN-NN" layout: characters 1-5, 7-14 and
        ' 16-17, skipping the dashes at 6 and 15.
        TextBox_1.Text = Mid(Programmseriennummer.Seriennummer, 1, 5)
        TextBox_2.Text = Mid(Programmseriennummer.Seriennummer, 7, 8)
        TextBox_3.Text = Mid(Programmseriennummer.Seriennummer, 16, 2)

        ' Pads the dongle number to eight digits. A value of 12345 becomes "000000012345", whose
        ' last eight characters are "00012345".
        lbl_DongleNummer.Text = Strings.Right("0000000" & Programmseriennummer.DongleSeriennummerAusHardware.ToString, 8)

        LadeGastroshop()
        TextBox_Gastroshop.Text = GastroShopDaten(1).Modulaktivierung
        TextBox_WeitereModule.Text = My.Settings.Modulerweiterungen
        ' Runs after TextBox_WeitereModule is filled from settings, so the stored code is checked
        ' against the saved serial and the check boxes reflect the result.
        PruefeWeitereModule()

    End Sub

    'Lizenz komplett selektieren
    Private Sub TextBox_1_Click(sender As Object, e As EventArgs) Handles TextBox_1.Click
        TextBox_1.SelectionStart = 0
        TextBox_1.SelectionLength = TextBox_1.TextLength
    End Sub

    ''' <summary>
    ''' Auto-advance: once five characters are present, focus jumps to the next field and selects
    ''' its content so typing replaces it. KeyUp fires for any key, so a full field also jumps after
    ''' arrow or other navigation keys.
    ''' </summary>
    Private Sub TextBox_1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_1.KeyUp
        If Len(TextBox_1.Text) = 5 Then
            TextBox_2.Focus()
            TextBox_2.SelectionStart = 0
            TextBox_2.SelectionLength = TextBox_2.TextLength
        End If
    End Sub

    Private Sub TextBox_2_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_2.KeyUp
        If Len(TextBox_2.Text) = 8 Then
            TextBox_3.Focus()
            TextBox_3.SelectionStart = 0
            TextBox_3.SelectionLength = TextBox_3.TextLength
        End If
    End Sub

    Private Sub TextBox_3_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_3.KeyUp
        If Len(TextBox_3.Text) = 2 Then
            btn_Lizenzaktivieren.Focus()
        End If
    End Sub

    Private Sub btn_Lizenzaktivieren_Click(sender As Object, e As EventArgs) Handles btn_Lizenzaktivieren.Click

        ' A non-numeric field resets both the in-memory and the saved serial to the placeholder
        ' "11111-11111111-11" before returning, so a failed entry leaves the program in the demo
        ' state.
        If Not IsNumeric(TextBox_1.Text) Or Not IsNumeric(TextBox_2.Text) Or Not IsNumeric(TextBox_3.Text) Then
            MessageboxSelf("Bitte korrekten Lizenzschlüssel eingeben", "Falscher Lizenzschlüssel", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Programmseriennummer.Seriennummer = "11111-11111111-11"
            My.Settings.Programmseriennummer = "11111-11111111-11"
            My.Settings.Save()
            Exit Sub
        End If

        ' Only the first two digits of the prefix are checked here. An unlisted pair resets to the
        ' demo serial the same way as a non-numeric entry.
        Select Case Strings.Left(TextBox_1.Text, 2)
            Case "14", "15", "16", "17", "18", "19", "34", "35", "36", "54", "94", "95"
                'bis 49.999 Tablett versionen
            Case "96" 'für Händlervorlaufnummer die fix kostenlos 100 Jahre getestet werden kann.
            Case Else
                MessageboxSelf("Die eingegebene Nutzungslizenznummer ist falsch!", "Falscher Lizenzschlüssel", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Programmseriennummer.Seriennummer = "11111-11111111-11"
                My.Settings.Programmseriennummer = "11111-11111111-11"
                My.Settings.Save()
                Exit Sub
        End Select



        'PIC als Vorsatzschlüssel zulassen
        If Not IsNumeric(TextBox_1.Text) Then TextBox_1.Text = "11111"

        ' Logs a change only when a real prefix was already stored (not 0 or 11111) and the new
        ' one differs. A first activation, or re-entry with the same prefix, writes no log entry.
        If Programmseriennummer.Prefix5Stellig <> 0 And Programmseriennummer.Prefix5Stellig <> 11111 And Programmseriennummer.Prefix5Stellig <> CInt(TextBox_1.Text) Then

            'TAGEBUCH SPEICHERN
            Dim LogText As String = ""
            LogText = LogText & Programmseriennummer.Seriennummer & vbNewLine
            LogText = LogText & Programmseriennummer.AnzahlVerbleibenderTage.ToString & " Tage Restlaufzeit" & vbNewLine
            LogText = LogText & RTFTexteFuerRechnungen(0) & vbNewLine
            LogText = LogText & RTFTexteFuerRechnungen(1) & vbNewLine
            ' Programmseriennummer.Seriennummer still holds the old number here, because
            ' LizenzSpeichern replaces it only afterwards.
            LogText = LogText & "Backoffice > Lizenzen > Seriennummer von " & Programmseriennummer.Seriennummer & " nach " & TextBox_1.Text & "-" & TextBox_2.Text & "-" & TextBox_3.Text & " geändert" & " (angesteckt war Dongle " & lbl_DongleNummer.Text & ")" & vbNewLine
            LogText = LogText & "User: " & Bediener(BedienerIndex).Name & vbNewLine
            AdminLog(LogText)
        End If

        ' PruefeWeitereModule reads My.Settings.Programmseriennummer, so at this point the module
        ' code is checked against the previously saved serial, not the one just typed.
        PruefeWeitereModule()
        ' Me.Close runs whether or not LizenzSpeichern accepted the checksum.
        LizenzSpeichern()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds the serial from the three fields and accepts it only if the last two digits of
    ''' (middle part Mod prefix) equal the third field. The Mod needs a non-zero prefix. Both
    ''' callers first restrict the prefix's leading two digits to listed pairs, none of which starts
    ''' with 0.
    ''' </summary>
    Private Sub LizenzSpeichern()

        Programmseriennummer.Seriennummer = TextBox_1.Text & "-" & TextBox_2.Text & "-" & TextBox_3.Text
        Programmseriennummer.Prefix5Stellig = CInt(Strings.Left(Programmseriennummer.Seriennummer, 5))
        Programmseriennummer.DongleSeriennummer = CInt(Mid(Programmseriennummer.Seriennummer, 7, 8))
        Programmseriennummer.Pruefsumme = CInt(Mid(Programmseriennummer.Seriennummer, 16, 2))
        Dim Pruefsumme As Integer
        ' Example: prefix 14000 and middle part 12345678 give 12345678 Mod 14000 = 11678. Its last
        ' two digits give 78, so only "14000-12345678-78" passes. A remainder below 10, such as 5,
        ' yields 5 and matches a third field of "05".
        Pruefsumme = Programmseriennummer.DongleSeriennummer Mod Programmseriennummer.Prefix5Stellig
        Pruefsumme = CInt(Strings.Right((CStr(Pruefsumme)), 2))

        If Pruefsumme = Programmseriennummer.Pruefsumme Then
            ' alles ok
        Else    ' keine gültige Nummer
            ' On mismatch only the settings entry is reset, and Save is not called here. When
            ' reached from PictureBox_Aktualisieren_Click, the following PruefeWeitereModule saves
            ' in every branch. The in-memory Programmseriennummer keeps the entered values.
            MsgBox("Die eingegebene Nutzungslizenznummer ist falsch!")
            My.Settings.Programmseriennummer = "11111-11111111-11"
            Exit Sub
        End If

        'Daten speichern 
        My.Settings.Programmseriennummer = Programmseriennummer.Seriennummer
        ' The Gastroshop activation text is stored only when the checksum passes, and
        ' SpeichereGastroShop persists it together with the settings.
        GastroShopDaten(1).Modulaktivierung = TextBox_Gastroshop.Text

        SpeichereGastroShop()
        My.Settings.Save()

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://www.haendlerportal.example/haendler.asp")
    End Sub

    ''' <summary>
    ''' A click here does not decide the box's state. PruefeWeitereModule recomputes all extension
    ''' boxes from the module code and overrides whatever the click toggled.
    ''' </summary>
    Private Sub CheckBox_Hotel_Click(sender As Object, e As EventArgs) Handles CheckBox_Hotel.Click,
         CheckBox_ZVT.Click, CheckBox_Kuechendisplay.Click, CheckBox_Kassenbuch.Click
        PruefeWeitereModule()
    End Sub

    ''' <summary>
    ''' Hotel, SMS and Onlineshop are always checked. Kassenbuch, ZVT and Kuechendisplay, and the
    ''' stored code, follow whether TextBox_WeitereModule matches a code derived from the saved
    ''' serial.
    ''' </summary>
    Sub PruefeWeitereModule()

        'Hotel, SMS  aktiviert
        CheckBox_Hotel.Checked = True
        CheckBox_SMS.Checked = True
        CheckBox_Onlineshop.Checked = True

        ' Example: "14000-12345678-78" becomes "140001234567878" and, after the replacements
        ' below, "FPKKKF23PSU7878". No replacement produces a digit, so the order of the five
        ' replacements does not change the result.
        Dim RichtigerModulerweiterungsCode As String = My.Settings.Programmseriennummer.Replace("-", "")

        ' Buchstabencode aus Seriennummer
        'Hotel: 1 auf F
        RichtigerModulerweiterungsCode = RichtigerModulerweiterungsCode.Replace("1", "F")
        'SMS: 4 auf P
        RichtigerModulerweiterungsCode = RichtigerModulerweiterungsCode.Replace("4", "P")
        'Onlineexport: 0 auf K
        RichtigerModulerweiterungsCode = RichtigerModulerweiterungsCode.Replace("0", "K")
        'ZVT 5 auf S
        RichtigerModulerweiterungsCode = RichtigerModulerweiterungsCode.Replace("5", "S")
        'Küchendisplay 6 auf U
        RichtigerModulerweiterungsCode = RichtigerModulerweiterungsCode.Replace("6", "U")

        ' 5 stelliger Seriennummerncode prüfen
        If TextBox_1.Text = "11111" Or TextBox_1.Text = "00000" Or TextBox_1.Text = "" Then
            ' keine Lizenz angesteckt
            TextBox_WeitereModule.Text = ""
            CheckBox_Kassenbuch.Checked = False
            CheckBox_ZVT.Checked = False
            CheckBox_Kuechendisplay.Checked = False
            My.Settings.Modulerweiterungen = ""
            My.Settings.Save()

        Else
            ' Under Option Compare Text this comparison ignores case, so "fpkkkf23psu7878" matches
            ' as well.
            If TextBox_WeitereModule.Text <> RichtigerModulerweiterungsCode Then
                ' nicht der richtige Modulerweiterungscode
                CheckBox_Kassenbuch.Checked = False
                CheckBox_ZVT.Checked = False
                CheckBox_Kuechendisplay.Checked = False
                My.Settings.Modulerweiterungen = ""
                My.Settings.Save()

            Else
                'Modulerweiterungen aktivieren
                CheckBox_Kassenbuch.Checked = True
                CheckBox_ZVT.Checked = True
                CheckBox_Kuechendisplay.Checked = True
                ' Only a matching code is kept in settings. A wrong one is erased there, although
                ' the text box still shows it.
                My.Settings.Modulerweiterungen = TextBox_WeitereModule.Text
                My.Settings.Save()

            End If

            'Modulerweiterungen aktivieren
            If CheckBox_Kassenbuch.Checked = True Then
                My.Settings.KassenbuchAktiv = True
            Else
                My.Settings.KassenbuchAktiv = False
            End If

            If CheckBox_ZVT.Checked = True Then
                My.Settings.ZVT_Modulaktivierung = True
            Else
                My.Settings.ZVT_Modulaktivierung = False
            End If

            If CheckBox_Kuechendisplay.Checked = True Then
                My.Settings.FerndisplayAktivierung = True
            Else
                My.Settings.FerndisplayAktivierung = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unlike activation, LizenzSpeichern runs before PruefeWeitereModule, and the form stays open.
    ''' The module code is therefore checked against the serial just stored, or against the
    ''' placeholder if the checksum failed.
    ''' </summary>
    Private Sub PictureBox_Aktualisieren_Click(sender As Object, e As EventArgs) Handles PictureBox_Aktualisieren.Click

        'fehlerprüfung der seriennummerneingabe
        If Not IsNumeric(TextBox_1.Text) Or Not IsNumeric(TextBox_2.Text) Or Not IsNumeric(TextBox_3.Text) Then
            MessageboxSelf("Bitte korrekten Lizenzschlüssel eingeben", "Falscher Lizenzschlüssel", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Programmseriennummer.Seriennummer = "11111-11111111-11"
            My.Settings.Programmseriennummer = "11111-11111111-11"
            My.Settings.Save()
            Exit Sub
        End If

        Select Case Strings.Left(TextBox_1.Text, 2)
            Case "14", "15", "16", "17", "18", "19", "34", "35", "36", "54"
                'bis 49.999 Tablett versionen
            Case "94" 'für Händlervorlaufnummer die fix kostenlos 100 Jahre getestet werden kann.
            Case Else
                MessageboxSelf("Die eingegebene Nutzungslizenznummer ist falsch!", "Falscher Lizenzschlüssel", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Programmseriennummer.Seriennummer = "11111-11111111-11"
                My.Settings.Programmseriennummer = "11111-11111111-11"
                My.Settings.Save()
                Exit Sub
        End Select

        Me.Cursor = Cursors.WaitCursor

        LizenzSpeichern()

        PruefeWeitereModule()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub txt_Tabletlizenz_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub lbl_Tabletlizenz_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub CheckBox_SMS_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_SMS.CheckedChanged

    End Sub

    Private Sub CheckBox_Hotel_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Hotel.CheckedChanged

    End Sub


    ''' <summary>
    ''' PruefeWeitereModule always re-checks SMS, Hotel and Onlineshop, so clicking these boxes
    ''' cannot leave them unchecked.
    ''' </summary>
    Private Sub CheckBox_SMS_Click(sender As Object, e As EventArgs) Handles CheckBox_SMS.Click

        PruefeWeitereModule()

    End Sub

    Private Sub CheckBox_Onlineshop_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Onlineshop.CheckedChanged

    End Sub

    Private Sub CheckBox_Onlineshop_Click(sender As Object, e As EventArgs) Handles CheckBox_Onlineshop.Click

        PruefeWeitereModule()

    End Sub

    Private Sub Button_VerlaengerungPruefen_Click(sender As Object, e As EventArgs) Handles Button_VerlaengerungPruefen.Click

        'Bitte warten label anzeigen
        LinkLabel1.Text = "Verbindung zum Lizenzserver wird hergestellt ..." : System.Windows.Forms.Application.DoEvents()

        ' The DoEvents above lets the label repaint before the following call runs on the UI
        ' thread. JetztVerlaengern is True only for the duration of this PruefeDongle call, and
        ' SchonEinmal is cleared first.
        SchonEinmal = False
        JetztVerlaengern = True
        PruefeDongle()
        JetztVerlaengern = False

        ' Nothing in this form re-enables the button, so another check needs the restart its new
        ' caption asks for.
        Button_VerlaengerungPruefen.Enabled = False
        Button_VerlaengerungPruefen.Text = "Neustart für" & vbNewLine & "neuen Versuch"

    End Sub
End Class
