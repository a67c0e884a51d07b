' Drives the customer-display, cash-drawer and several option pages of the system setup form,
' moving values between controls and My.Settings. Opening the customer-display page loads saved
' values into the controls, and setting combo indices there raises the SelectedIndexChanged
' handlers below, which enable or disable the port, printer and reset controls. Checkbox options
' are saved in Click handlers, which fire only on user clicks, so loading a checkbox from
' My.Settings in code never writes it back. Test buttons first store the on-screen choices in
' My.Settings and then call the shared display or drawer routines.
Option Compare Text
Option Strict On
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class frm_SystemSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the six colours of the scheme whose index is typed in TextBox_Farbschema and stores
    ''' that index as the default scheme.
    ''' </summary>
    Public Sub ZeigeFarbSchema()
        Dim myFarbschemanummer As Integer = CInt(TextBox_Farbschema.Text)
        ' The valid range is 0 to Count - 1. For example, with 5 schemes an entry of 7 resets the
        ' box to "0" and returns without recolouring the panels or saving anything.
        If myFarbschemanummer < 0 Or myFarbschemanummer > myColorSchemes.Count - 1 Then
            TextBox_Farbschema.Text = "0"
            Exit Sub
        End If
        ' Each scheme is one comma-separated string with at least six entries. Substring(2) drops
        ' the first two characters of each entry before HEXtoColor converts the rest.
        Dim myFarbschema() As String = Split(myColorSchemes(myFarbschemanummer), ",")
        FarbSchemapanel1.BackColor = HEXtoColor(myFarbschema(0).Substring(2))
        FarbSchemapanel2.BackColor = HEXtoColor(myFarbschema(1).Substring(2))
        FarbSchemapanel3.BackColor = HEXtoColor(myFarbschema(2).Substring(2))
        FarbSchemapanel4.BackColor = HEXtoColor(myFarbschema(3).Substring(2))
        FarbSchemapanel5.BackColor = HEXtoColor(myFarbschema(4).Substring(2))
        FarbSchemapanel6.BackColor = HEXtoColor(myFarbschema(5).Substring(2))

        ' The index is saved only after it passed the range check above.
        My.Settings.StandardFarbSchema = CInt(TextBox_Farbschema.Text)
    End Sub

    ''' <summary>
    ''' Places the customer-display page over the basic-settings panel and fills its controls from
    ''' My.Settings. Both COM combos are filled with port names before their Text is set, so a saved
    ''' port can match an entry in the list.
    ''' </summary>
    Private Sub Button_MenueKundenanzeige_Click(ByVal sender As Object, e As EventArgs) Handles Button_MenueKundenanzeige.Click
        Panel_Menue_Kundenanzeige.Bounds = Panel_Grundeinstellungen_System.Bounds
        Panel_Menue_Kundenanzeige.Visible = True
        Panel_Menue_Kundenanzeige.BringToFront()
        FuelleComboBoxMitComSchnittstellen(ComboBox_KundenAnzeigeCom)
        ' Setting SelectedIndex raises ComboBox_hardware_SelectedIndexChanged, which decides
        ' whether the COM port controls and the reset button are usable.
        ComboBox_hardware.SelectedIndex = My.Settings.KundenDisplayArt
        ComboBox_KundenAnzeigeCom.Text = My.Settings.KundenDisplayComPort
        textbox_KundenanzeigeZeile1.Text = My.Settings.KundenDisplayZeile1
        textbox_KundenanzeigeZeile2.Text = My.Settings.KundenDisplayZeile2
        CheckBox_KundenanzeigeAktiv.Checked = My.Settings.KundenDisplayAktiv

        FuelleComboBoxMitComSchnittstellen(ComboBox_com)
        BefuelleComboMitDruckern(ComboBox_BondruckerKassenlade)
        CheckBox_KassenLadeaktiv.Checked = My.Settings.KassenLadeAktiv
        If CheckBox_KassenLadeaktiv.Checked Then
            btn_test.Enabled = True
        Else
            btn_test.Enabled = False
        End If
        ' Setting SelectedIndex raises ComboBox_art_SelectedIndexChanged, which switches between
        ' the printer combo and the COM port controls.
        ComboBox_art.SelectedIndex = My.Settings.KassenLadeTyp
        ComboBox_com.Text = My.Settings.KassenLadePort
        ComboBox_BondruckerKassenlade.Text = My.Settings.KassenLadeDrucker
    End Sub

    Private Sub CheckBox_aktiv_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_KassenLadeaktiv.CheckedChanged
        If CheckBox_KassenLadeaktiv.Checked Then
            btn_test.Enabled = True
        Else
            btn_test.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the drawer choices to My.Settings before calling OeffneKassenlade, which takes no
    ''' arguments. Running a test therefore also saves these choices.
    ''' </summary>
    Private Sub btn_test_Click(sender As Object, e As EventArgs) Handles btn_test.Click
        My.Settings.KassenLadeAktiv = CheckBox_KassenLadeaktiv.Checked
        My.Settings.KassenLadeTyp = ComboBox_art.SelectedIndex
        My.Settings.KassenLadePort = ComboBox_com.Text
        My.Settings.KassenLadeDrucker = ComboBox_BondruckerKassenlade.Text
        OeffneKassenlade()
    End Sub

    Private Sub ComboBox_art_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_art.SelectedIndexChanged
        ' Option Compare Text makes this string comparison case-insensitive. Only this exact item
        ' text selects the printer path. Every other item enables the COM port and refresh
        ' controls instead.
        If ComboBox_art.Text = "Bondrucker Kassenladenanschluss" Then
            ComboBox_BondruckerKassenlade.Enabled = True
            ComboBox_com.Enabled = False
            btn_aktualisieren.Enabled = False
        Else
            ComboBox_BondruckerKassenlade.Enabled = False
            ComboBox_com.Enabled = True
            btn_aktualisieren.Enabled = True
        End If
    End Sub

    Private Sub CheckBox_aktiv_Click(sender As Object, e As EventArgs) Handles CheckBox_KassenLadeaktiv.Click
        My.Settings.KassenLadeAktiv = CheckBox_KassenLadeaktiv.Checked
        ' Keeps CheckBox_Kassenlade, another checkbox on this form, in step with this one.
        CheckBox_Kassenlade.Checked = CheckBox_KassenLadeaktiv.Checked
    End Sub

    ''' <summary>
    ''' Sends a test message to every serial port in turn so the user can see which port the display
    ''' is attached to. For example, with COM1 and COM3 present, two messages are sent, each naming
    ''' its own port.
    ''' </summary>
    Private Sub Button_KundenAnzeigeComportTest_Click(sender As Object, e As EventArgs) Handles Button_KundenAnzeigeComportTest.Click
        Cursor = Cursors.WaitCursor
        Button_KundenAnzeigeComportTest.Enabled = False
        Application.DoEvents()
        FuelleComboBoxMitComSchnittstellen(ComboBox_KundenAnzeigeCom)
        Dim myPortList = IO.Ports.SerialPort.GetPortNames()
        For Each comport As String In myPortList
            Button_KundenAnzeigeComportTest.Text = " teste " & comport & " ..."
            ' For the duration of one test, the settings point at the port under test and mark the
            ' display active.
            My.Settings.KundenDisplayComPort = comport
            My.Settings.KundenDisplayAktiv = True
            Application.DoEvents()
            KundenAnzeigeZeile1Old = ""
            KundenAnzeigeAusgabe(ComboBox_hardware.Text & " an", comport & " angeschlossen")
            ' After a 0.3 second pause, the loop polls every 0.1 seconds and keeps waiting for as
            ' long as IstInKundenAnzeige stays True.
            Warte(0.3)
            Do Until IstInKundenAnzeige = False
                Warte(0.1)
            Loop
            ' The settings are restored from the on-screen combo and checkbox after each port, so
            ' the user's choice is back in effect when the loop ends. With no ports found, nothing
            ' is sent and nothing changes.
            My.Settings.KundenDisplayComPort = ComboBox_KundenAnzeigeCom.Text
            My.Settings.KundenDisplayAktiv = CheckBox_KundenanzeigeAktiv.Checked
        Next

        Button_KundenAnzeigeComportTest.Text = " COM-Ports Test"
        Button_KundenAnzeigeComportTest.Enabled = True
        Cursor = Cursors.Default
    End Sub

    Private Sub Button_KundenanzeigeTestenSpeichern_Click(sender As Object, e As EventArgs) Handles Button_KundenanzeigeTestenSpeichern.Click
        If FRM_VirtuelleKundenanzeige.Visible = True Then
            FRM_VirtuelleKundenanzeige.Close()
            Label_Neustart.Visible = True
        End If
        My.Settings.KundenDisplayArt = ComboBox_hardware.SelectedIndex
        My.Settings.KundenDisplayComPort = ComboBox_KundenAnzeigeCom.Text
        My.Settings.KundenDisplayZeile1 = textbox_KundenanzeigeZeile1.Text
        My.Settings.KundenDisplayZeile2 = textbox_KundenanzeigeZeile2.Text
        My.Settings.KundenDisplayAktiv = True
        CheckBox_KundenanzeigeAktiv.Checked = True
        KundenAnzeigeZeile1Old = ""
        KundenAnzeigeAusgabe(textbox_KundenanzeigeZeile1.Text, Now.ToString)
    End Sub

    Private Sub CheckBox_KundenanzeigeAktiv_Click(sender As Object, e As EventArgs) Handles CheckBox_KundenanzeigeAktiv.Click
        My.Settings.KundenDisplayAktiv = CheckBox_KundenanzeigeAktiv.Checked
        ' Mirrors the active flag into CheckBox_VFD, another checkbox on this form.
        CheckBox_VFD.Checked = My.Settings.KundenDisplayAktiv

    End Sub

    Private Sub CheckBox_KeineRahmenAufTouchTasten_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_KeineRahmenAufTouchTasten.CheckedChanged
    End Sub

    Private Sub CheckBox_KeineRahmenAufTouchTasten_Click(sender As Object, e As EventArgs) Handles CheckBox_KeineRahmenAufTouchTasten.Click
        My.Settings.KeineRahmenAufTouchTasten = CheckBox_KeineRahmenAufTouchTasten.Checked
    End Sub

    Private Sub ComboBox_hardware_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_hardware.SelectedIndexChanged
        ' Indices 4 and 5 are the selections that show the reset button and take no COM port, so
        ' port selection and the port test are disabled for them.
        If ComboBox_hardware.SelectedIndex = 4 Or ComboBox_hardware.SelectedIndex = 5 Then
            Button_ResetVirtuelleAnzeige.Visible = True
            ComboBox_KundenAnzeigeCom.Enabled = False
            Button_KundenAnzeigeComportTest.Enabled = False
        Else
            Button_ResetVirtuelleAnzeige.Visible = False
            ComboBox_KundenAnzeigeCom.Enabled = True
            Button_KundenAnzeigeComportTest.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Closes the virtual display and resets its saved position to 10,10 and its font size to 26.
    ''' It then sends a line of twenty zeros on both rows, followed by a confirmation message.
    ''' </summary>
    Private Sub Button_ResetVirtuelleAnzeige_Click(sender As Object, e As EventArgs) Handles Button_ResetVirtuelleAnzeige.Click
        FRM_VirtuelleKundenanzeige.Close()
        Label_Neustart.Visible = True
        My.Settings.KundenDisplayAktiv = True
        CheckBox_KundenanzeigeAktiv.Checked = True
        My.Settings.VirtuelleKundenanzeigeLeft = 10
        My.Settings.VirtuelleKundenanzeigeTop = 10
        My.Settings.VirtuelleKundenanzeigeFontSize = 26
        KundenAnzeigeAusgabe("00000000000000000000", "00000000000000000000")
        KundenAnzeigeAusgabe("Anzeige wurde", "zurückgesetzt")

    End Sub

    Private Sub Button_SteuerPruefen_Click(sender As Object, e As EventArgs) Handles Button_SteuerPruefen.Click
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' The article database is loaded with these arguments before the check runs.
        ' PruefeSteuersaetze returns its findings as text, and an empty result means nothing was
        ' reported.
        LadeArtikelDatenbank(0, "")
        Label_Steuerpruefung.Text = PruefeSteuersaetze()
        If Label_Steuerpruefung.Text = "" Then Label_Steuerpruefung.Text = "Alle Steuersätze ok!"
        Cursor = Cursors.Default
    End Sub

    Private Sub CheckBox_KeineTischSperre_Click(sender As Object, e As EventArgs) Handles CheckBox_KeineTischSperre.Click
        ' Only turning the lock off needs the confirmation code, and turning it back on is
        ' accepted without a prompt.
        If CheckBox_KeineTischSperre.Checked Then
            Dim myind As String = InputboxSelf("Bitte geben Sie zur Deaktivierung der Sicherheits-Tischsperre den Bestätigungscode ein. Keinesfalls im Netzwerkbetrieb oder mit mobilen Geräten deaktivieren, da sonst Daten verloren gehen.",
                                            "Bestätigungscode: 124578", "", False)
            ' A wrong or cancelled entry unchecks the box again and exits before anything is
            ' logged or saved.
            If myind <> "124578" Then
                CheckBox_KeineTischSperre.Checked = False
                Exit Sub
            End If
        End If
        ' Both directions are written to the error log, so a change to the table lock leaves a
        ' record.
        If CheckBox_KeineTischSperre.Checked Then ErrorLog("Sicherheits-Tischsperre deaktiviert", False) Else ErrorLog("Sicherheits-Tischsperre aktiviert", False)
        My.Settings.KeineTischSperre = CheckBox_KeineTischSperre.Checked
    End Sub

    Private Sub CheckBox_DatenPfadNichtAenderbar_Click(sender As Object, e As EventArgs) Handles CheckBox_DatenPfadNichtAenderbar.Click
        My.Settings.DatenPfadNichtAenderbar = CheckBox_DatenPfadNichtAenderbar.Checked
    End Sub

    Private Sub CheckBox_EmailBeiBerichten_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_EmailBeiBerichten.CheckedChanged
        If CheckBox_EmailBeiBerichten.Checked Then
            txt_EmailEmpfaenger.Enabled = True
            txt_EmailCC.Enabled = True
            txt_EmailBCC.Enabled = True
        Else
            txt_EmailEmpfaenger.Enabled = False
            txt_EmailCC.Enabled = False
            txt_EmailBCC.Enabled = False
            ' Setting Checked in code does not raise CheckBox_CSV's Click event, so
            ' My.Settings.EmailCSV is not changed here.
            CheckBox_CSV.Checked = False
        End If
    End Sub

    Private Sub CheckBox_EmailBeiBerichten_Click(sender As Object, e As EventArgs) Handles CheckBox_EmailBeiBerichten.Click
        My.Settings.EmailBerichte = CheckBox_EmailBeiBerichten.Checked
    End Sub
    Private Sub CheckBox_CSV_Click(sender As Object, e As EventArgs) Handles CheckBox_CSV.Click
        My.Settings.EmailCSV = CheckBox_CSV.Checked
    End Sub

    Private Sub CheckBox_PDASyncNetzwerkwarnung_Click(sender As Object, e As EventArgs) Handles CheckBox_PDASyncNetzwerkwarnung.Click
        My.Settings.PDASyncNetzwerkwarnung = CheckBox_PDASyncNetzwerkwarnung.Checked
    End Sub

    Private Sub CheckBox_GutscheinAusblenden_Click(sender As Object, e As EventArgs) Handles CheckBox_GutscheinAusblenden.Click
        My.Settings.GutscheinAusblenden = CheckBox_GutscheinAusblenden.Checked
    End Sub

    Private Sub CheckBox_Gutscheininfo_Click(sender As Object, e As EventArgs) Handles CheckBox_Gutscheininfo.Click
        My.Settings.Gutscheininfo = CheckBox_Gutscheininfo.Checked
    End Sub

    Private Sub CheckBox_Windows11Buttons_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Windows11Buttons.CheckedChanged

    End Sub

    Private Sub CheckBox_Windows11Buttons_Click(sender As Object, e As EventArgs) Handles CheckBox_Windows11Buttons.Click
        My.Settings.Windows11ButtonsNichtZeigen = CheckBox_Windows11Buttons.Checked
    End Sub

    Private Sub PictureBox10_Click(sender As Object, e As EventArgs) Handles PictureBox10.Click
        System.Diagnostics.Process.Start("https://trck.shl7.de/c/YOUR_TRACKING_ID")
    End Sub

    Private Sub CheckBox_ZeigeGesamtPreis_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_ZeigeGesamtPreis.CheckedChanged

    End Sub

    Private Sub CheckBox_NoTSEExport_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_NoTSEExport.CheckedChanged

    End Sub

    Private Sub CheckBox_NoTSEExport_Click(sender As Object, e As EventArgs) Handles CheckBox_NoTSEExport.Click
        My.Settings.TSEDatenSichern = CheckBox_NoTSEExport.Checked
    End Sub

    Private Sub CheckBox_PDASyncNetzwerkwarnung_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_PDASyncNetzwerkwarnung.CheckedChanged

    End Sub

    Private Sub textbox_EmailAdresse_LostFocus(sender As Object, e As EventArgs)
        Try
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Returns the MD5 hash of the text as upper-case hex, two digits per byte, 32 characters in
    ''' all. The text is encoded as ASCII, so characters outside ASCII become '?' before hashing.
    ''' </summary>
    Public Function MD5StringHash(strString As String) As String
        Dim md5Obj As New MD5CryptoServiceProvider()
        Dim bytesToHash() As Byte
        Dim result() As Byte
        Dim retVal As String = ""
        Dim tmp As String = ""
        bytesToHash = Encoding.ASCII.GetBytes(strString)
        result = md5Obj.ComputeHash(bytesToHash)
        For i As Integer = 0 To result.Length - 1
            tmp = Hex(result(i))
            ' Hex drops leading zeros, so single digits are padded. For example, byte 10 gives "A"
            ' and becomes "0A", while 255 stays "FF".
            If Len(tmp) = 1 Then tmp = ("0" + tmp)
            retVal += tmp
        Next
        Return retVal
    End Function

    ''' <summary>
    ''' Fetches the Gravatar image for an address. The address is lower-cased before hashing and the
    ''' hash is lower-cased for the request. The download is synchronous on the calling thread, and
    ''' network errors reach the caller.
    ''' </summary>
    Public Function GravatarBitmap(Email As String) As Drawing.Bitmap
        Dim md5Email As String = MD5StringHash(Email.ToLower).ToLower
        Dim sURL As String = "https://www.gravatar.com/avatar/" & md5Email & ".jpg"

        Dim wClient As New Net.WebClient
        Dim bytes() As Byte = wClient.DownloadData(sURL)
        Dim ms As New MemoryStream(bytes)
        ' Bitmap reads from the MemoryStream, so the stream is left open for as long as the bitmap
        ' is used.
        Dim myBitmap As New Drawing.Bitmap(ms)
        Return myBitmap
    End Function

    Private Sub CheckBox_XPLOREKeineAusgabenummern_Click(sender As Object, e As EventArgs) Handles CheckBox_XPLOREKeineAusgabenummern.Click
        My.Settings.XPLOREKeineAusgabenummern = CheckBox_XPLOREKeineAusgabenummern.Checked
    End Sub

    Private Sub Label_Neustart_Click(sender As Object, e As EventArgs) Handles Label_Neustart.Click

    End Sub

    Private Sub Label83_Click(sender As Object, e As EventArgs) Handles Label83.Click

    End Sub

    Private Sub textbox_KundenanzeigeZeile2_TextChanged(sender As Object, e As EventArgs) Handles textbox_KundenanzeigeZeile2.TextChanged

    End Sub

    Private Sub Label84_Click(sender As Object, e As EventArgs) Handles Label84.Click

    End Sub

    Private Sub textbox_KundenanzeigeZeile1_TextChanged(sender As Object, e As EventArgs) Handles textbox_KundenanzeigeZeile1.TextChanged

    End Sub

    Private Sub Label85_Click(sender As Object, e As EventArgs) Handles Label85.Click

    End Sub

    Private Sub Label86_Click(sender As Object, e As EventArgs) Handles Label86.Click

    End Sub

    Private Sub ComboBox_KundenAnzeigeCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_KundenAnzeigeCom.SelectedIndexChanged

    End Sub

    Private Sub CheckBox_KundenanzeigeAktiv_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_KundenanzeigeAktiv.CheckedChanged

    End Sub

    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click

    End Sub

    Private Sub Label38_Click(sender As Object, e As EventArgs) Handles Label38.Click

    End Sub

    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click

    End Sub

    Private Sub CheckBox_KeinBelegUnter30_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_KeinBelegUnter30.CheckedChanged

    End Sub

    Private Sub CheckBox_KeinBelegUnter30_Click(sender As Object, e As EventArgs) Handles CheckBox_KeinBelegUnter30.Click
        My.Settings.KeinBelegUnter30 = CheckBox_KeinBelegUnter30.Checked
    End Sub

    ''' <summary>
    ''' Applies the saved touch-beep setting. When it is enabled, the tone controls are shown, the
    ''' stop flag is cleared and the background worker starts unless it is already running. When it
    ''' is disabled, only StopTouchBeep is set, and the worker is not cancelled here.
    ''' </summary>
    Public Sub CheckTouchBeepSettings()
        If My.Settings.Touchbeep Then
            TrackBar_Touchbeep.Visible = True
            Label_Touchbeep.Visible = True
            StopTouchBeep = False
            If BGW_Touchbeep.IsBusy = False Then
                BGW_Touchbeep.RunWorkerAsync()
            End If
        Else
            TrackBar_Touchbeep.Visible = False
            Label_Touchbeep.Visible = False
            StopTouchBeep = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the checkbox and slider values and updates TonHoehe. Callers run this before
    ''' CheckTouchBeepSettings so that method reads the new Touchbeep value.
    ''' </summary>
    Public Sub SaveTouchBeepSettings()
        My.Settings.Touchbeep = CheckBox_Touchbeep.Checked
        My.Settings.Touchbeepfrequenz = TrackBar_Touchbeep.Value
        TonHoehe = TrackBar_Touchbeep.Value
    End Sub

    ''' <summary>
    ''' Every slider movement both saves the new pitch and re-applies the enable state, the same
    ''' sequence as the checkbox click.
    ''' </summary>
    Private Sub TrackBar_Touchbeep_Scroll(sender As Object, e As EventArgs) Handles TrackBar_Touchbeep.Scroll
        SaveTouchBeepSettings()
        CheckTouchBeepSettings()
    End Sub

    Private Sub CheckBox_Touchbeep_Click(sender As Object, e As EventArgs) Handles CheckBox_Touchbeep.Click
        SaveTouchBeepSettings()
        CheckTouchBeepSettings()
    End Sub

    Private Sub CheckBox_Touchbeep_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Touchbeep.CheckedChanged

    End Sub

    Private Sub CheckBox_KundenbuttonSummenSchwarz_CheckedChanged(sender As Object, e As EventArgs)


    End Sub
End Class
