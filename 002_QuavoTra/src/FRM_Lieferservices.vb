Option Compare Text

Imports System.ComponentModel

''' <summary>
''' Settings form for the MergePort order connection: on load it fills the payment-method, tax-rate
''' and printer combo boxes, then applies the stored My.Settings values to every control. The API
''' key and the activation checkbox are only enabled while the activation text equals MD5StringHash
''' of the program serial number. SpeichereFormdaten is the single path that writes the controls
''' back and saves. The save button and the connection test both call it first, so the restart and
''' MDL_MergePortOrder see the current values. Payment methods are stored as 1-based positions,
''' while the combo indices are 0-based.
''' </summary>
Public Class FRM_Lieferservices
    Private Sub FRM_Lieferservices_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combos must be filled before the stored texts and indices below are applied, because
        ' a SelectedIndex can only point at items that already exist.
        BefuelleComboMitZahlarten(ComboBox_Cash)
        BefuelleComboMitZahlarten(ComboBox_Card)
        BefuelleComboMitZahlarten(ComboBox_Plattform)
        BefuelleComboMitSteuersatz(ComboBox_Steuer)
        BefuelleComboMitDruckern(ComboBox_Drucker)
        BefuelleComboMitDruckern(ComboBox_Drucker1)
        BefuelleComboMitDruckern(ComboBox_Drucker2)


        TextBox_Modulaktivierung.Text = My.Settings.MergePortModulaktivierung
        TextBox_APIKey.Text = My.Settings.MergePortAPI
        CheckBox_aktivieren.Checked = My.Settings.MergePortAktiv
        ComboBox_Drucker.Text = My.Settings.MergePortBestellZetteldrucker
        ComboBox_Drucker1.Text = My.Settings.MergePortBestellZetteldrucker1
        ComboBox_Drucker2.Text = My.Settings.MergePortBestellZetteldrucker2
        CheckBox_BestellzettelAutomatisch.Checked = My.Settings.MergePortDruckeNeueBestellungenAutomatisch
        ' The stored rate is shown with two decimals in the current culture, so 19 appears as
        ' "19,00" under a German culture.
        ComboBox_Steuer.Text = FormatNumber(My.Settings.MergePortArtikelSteuersatz, 2)
        CheckBox_Adressenspeichern.Checked = My.Settings.MergePortAdressenSpeichern
        CheckBox_InterneBelege.Checked = My.Settings.MergePortDruckeInterneBelege
        CheckBox_Teldrucken.Checked = My.Settings.TelefonAufA4
        NumericUpDown_Verzoegerung.Value = My.Settings.MergePortVerzoegerung

        ' The stored payment positions are clamped to the item count so that the index assignments
        ' below stay in range. For example, a stored 5 with 3 items becomes 3, giving index 2. A
        ' stored 0 gives index -1, which leaves the combo with no selection.
        If ComboBox_Cash.Items.Count < My.Settings.MergePortZahlartCash Then
            My.Settings.MergePortZahlartCash = ComboBox_Cash.Items.Count
        End If
        If ComboBox_Card.Items.Count < My.Settings.MergePortZahlartCard Then
            My.Settings.MergePortZahlartCard = ComboBox_Card.Items.Count
        End If
        If ComboBox_Plattform.Items.Count < My.Settings.MergePortZahlartPlattform Then
            My.Settings.MergePortZahlartPlattform = ComboBox_Plattform.Items.Count
        End If


        ComboBox_Cash.SelectedIndex = My.Settings.MergePortZahlartCash - 1
        ComboBox_Card.SelectedIndex = My.Settings.MergePortZahlartCard - 1
        ComboBox_Plattform.SelectedIndex = My.Settings.MergePortZahlartPlattform - 1
        ' Without a matching activation code, the activation checkbox is also cleared. Any value
        ' loaded from settings is then dropped on the next save.
        If MD5StringHash(Programmseriennummer.Seriennummer) = TextBox_Modulaktivierung.Text Then
            PictureBox_GruenerHaken.Visible = True
            CheckBox_aktivieren.Enabled = True
            TextBox_APIKey.Enabled = True
        Else
            PictureBox_GruenerHaken.Visible = False
            CheckBox_aktivieren.Enabled = False
            CheckBox_aktivieren.Checked = False
            TextBox_APIKey.Enabled = False
        End If
    End Sub

    Private Sub FRM_Lieferservices_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling suppresses the default help-cursor mode. The form's own help is shown by form
        ' name, and the cursor is reset afterwards.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Cursor = Cursors.Default
    End Sub

    Private Sub TextBox_Modulaktivierung_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Modulaktivierung.TextChanged


    End Sub

    Private Sub Button_MergePortArchivieren_Click(sender As Object, e As EventArgs) Handles Button_MergePortArchivieren.Click

        ' Saving must happen before the restart, since the new process reads its values only from
        ' the saved settings.
        SpeichereFormdaten()
        MessageboxSelf("Die Änderungen werden nach einem Programm-Neustart aktiv!", "Änderungen erfordern einen Neustart", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
        Application.Restart()
        End
    End Sub

    Private Sub ComboBox_Drucker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Drucker.SelectedIndexChanged
        ' Option Compare Text makes this match case-insensitive. After the printer dialog, the
        ' list is rebuilt and set back to the saved printer, so the "add printer ..." entry does
        ' not stay selected.
        If ComboBox_Drucker.Text = "add printer ..." Then
            frm_drucker.ShowDialog()
            BefuelleComboMitDruckern(ComboBox_Drucker)
            ComboBox_Drucker.Text = My.Settings.MergePortBestellZetteldrucker
        End If
    End Sub

    Private Sub SpeichereFormdaten()
        My.Settings.MergePortModulaktivierung = TextBox_Modulaktivierung.Text
        My.Settings.MergePortAPI = TextBox_APIKey.Text
        My.Settings.MergePortAktiv = CheckBox_aktivieren.Checked
        My.Settings.MergePortBestellZetteldrucker = ComboBox_Drucker.Text
        My.Settings.MergePortBestellZetteldrucker1 = ComboBox_Drucker1.Text
        My.Settings.MergePortBestellZetteldrucker2 = ComboBox_Drucker2.Text
        My.Settings.MergePortDruckeNeueBestellungenAutomatisch = CheckBox_BestellzettelAutomatisch.Checked
        ' The tax rate is taken as the combo's display text, in the same two-decimal form set on
        ' load.
        My.Settings.MergePortArtikelSteuersatz = ComboBox_Steuer.Text
        My.Settings.MergePortAdressenSpeichern = CheckBox_Adressenspeichern.Checked
        My.Settings.MergePortDruckeInterneBelege = CheckBox_InterneBelege.Checked
        ' Converts the 0-based index back to the 1-based position read on load. A combo with no
        ' selection (-1) is stored as 0.
        My.Settings.MergePortZahlartCash = ComboBox_Cash.SelectedIndex + 1
        My.Settings.MergePortZahlartCard = ComboBox_Card.SelectedIndex + 1
        My.Settings.MergePortZahlartPlattform = ComboBox_Plattform.SelectedIndex + 1
        My.Settings.MergePortVerzoegerung = NumericUpDown_Verzoegerung.Value
        My.Settings.TelefonAufA4 = CheckBox_Teldrucken.Checked
        ' The API key is masked again after each save, including when the connection test saves.
        TextBox_APIKey.PasswordChar = "*"
        My.Settings.Save()
    End Sub

    Private Sub Button_Verbindungstest_Click(sender As Object, e As EventArgs) Handles Button_Verbindungstest.Click
        ' Saving first lets the order request use the key and settings currently in the form.
        SpeichereFormdaten()
        MDL_MergePortOrder.Get_Mergeport_Orders_V2(False, DateTime.MinValue)
        ' The result arrives through the shared Global_Mergeport_Response. The loop keeps the UI
        ' responsive while it waits for that value to become non-empty.
        While MDL_MergePortOrder.Global_Mergeport_Response = ""
            Application.DoEvents()
        End While
        ' A response containing "401" but no JSON brace is treated as a rejected key. Activation
        ' is turned off in the checkbox and in memory, but the settings are not saved here. A
        ' response with neither "401" nor "{" shows no message.
        If MDL_MergePortOrder.Global_Mergeport_Response.Contains("401") And Not MDL_MergePortOrder.Global_Mergeport_Response.Contains("{") Then
            MessageboxSelf("Der API-Key passt womöglich nicht!" & vbNewLine & vbNewLine & MDL_MergePortOrder.Global_Mergeport_Response, "Fehler in den Verbindungsdaten", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CheckBox_aktivieren.Checked = False
            My.Settings.MergePortAktiv = False
        Else
            If MDL_MergePortOrder.Global_Mergeport_Response.Contains("{") Then
                ' Only the first 200 characters of the JSON response are shown, to keep the
                ' message box small.
                MessageboxSelf("Verbindungstest erfolgreich:" & vbNewLine & vbNewLine & Strings.Left(MDL_MergePortOrder.Global_Mergeport_Response, 200), "Verbindungstest erfolgreich", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If


    End Sub

    Private Sub TextBox_Modulaktivierung_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Modulaktivierung.KeyUp
        ' The same check as on load runs on every key release, so the tick and the enabled
        ' controls follow the typed text.
        If MD5StringHash(Programmseriennummer.Seriennummer) = TextBox_Modulaktivierung.Text Then
            PictureBox_GruenerHaken.Visible = True
            CheckBox_aktivieren.Enabled = True
            TextBox_APIKey.Enabled = True
        Else
            PictureBox_GruenerHaken.Visible = False
            CheckBox_aktivieren.Enabled = False
            CheckBox_aktivieren.Checked = False
            TextBox_APIKey.Enabled = False
        End If

    End Sub

    Private Sub PictureBox_Auge_Click(sender As Object, e As EventArgs) Handles PictureBox_Auge.Click
        ' Toggles between masked and plain display of the API key.
        If TextBox_APIKey.PasswordChar = "*" Then
            TextBox_APIKey.PasswordChar = ""
        Else
            TextBox_APIKey.PasswordChar = "*"
        End If
    End Sub

    Private Sub TextBox_Modulaktivierung_Click(sender As Object, e As EventArgs) Handles TextBox_Modulaktivierung.Click
        ' A click in the activation box saves the phone-on-A4 option immediately, independent of
        ' the other controls.
        My.Settings.TelefonAufA4 = CheckBox_Teldrucken.Checked
        My.Settings.Save()

    End Sub

    Private Sub ComboBox_Drucker1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Drucker1.SelectedIndexChanged
        ' Same refill-and-restore step as for the first printer, using the saved second printer.
        If ComboBox_Drucker1.Text = "add printer ..." Then
            frm_drucker.ShowDialog()
            BefuelleComboMitDruckern(ComboBox_Drucker1)
            ComboBox_Drucker1.Text = My.Settings.MergePortBestellZetteldrucker1
        End If

    End Sub

    Private Sub ComboBox_Drucker2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Drucker2.SelectedIndexChanged
        ' Same refill-and-restore step, using the saved third printer.
        If ComboBox_Drucker2.Text = "add printer ..." Then
            frm_drucker.ShowDialog()
            BefuelleComboMitDruckern(ComboBox_Drucker2)
            ComboBox_Drucker2.Text = My.Settings.MergePortBestellZetteldrucker2
        End If

    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click

    End Sub

    Private Sub CheckBox_Teldrucken_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Teldrucken.CheckedChanged

    End Sub

    Private Sub TextBox_APIKey_TextChanged(sender As Object, e As EventArgs) Handles TextBox_APIKey.TextChanged

    End Sub

    Private Sub CheckBox_aktivieren_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_aktivieren.CheckedChanged

    End Sub
End Class
