' Edits the settings of ten mobile devices in the shared MobileDeviceLizenzen array: source and
' target printer, a table-number range, a hardware ID and a tablet flag, plus the server port. On
' load, the licences are read in and the device combo box is filled with DEVICE01 to DEVICE10.
' Each entry's SelectedIndex is used directly as the array index, so every handler reads and
' writes the selected device's entry. Edits are stored in the array as the user leaves a control.
' The licences are only saved on exit. Option Compare Text makes string comparisons such as = ""
' and = "0" case-insensitive.
Option Compare Text

Imports System.ComponentModel

Public Class frm_PDA

    Private TempString As Object

    Private Sub btn_verlassen_Click(sender As Object, e As EventArgs) Handles btn_verlassen.Click

        ' Saves the licences before the settings, and both before Close, so that edits already
        ' moved into the array are kept.
        SpeichereMobileLizenzen()

        My.Settings.Save()
        Me.Close()

    End Sub



    Private Sub frm_PDA_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help handling so that only this program's own help for this
        ' form is shown.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Cursor = Cursors.Default

    End Sub

    Private Sub frm_PDA_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "TorleVia FlexX PRO - Konfiguration XPLORE II / IIPlus (Rev." & PDA_Revisionsnummer & ")"
        btn_focus.Focus()

        ' Port vorladen
        txt_port.Text = ServerPort
        BefuelleComboMitDruckern(ComboBox_Quelldrucker)
        BefuelleComboMitDruckern(ComboBox_Zieldrucker)

        ' Must run before the list is built, because ZeigePDAListe reads IstEinTablet from the
        ' loaded entries.
        LadeMobileLizenzen()

        ' Combobox zur Auswahl der DeviceID befüllen:
        If ComboBox_DeviceID.Items.Count = 0 Then
            ZeigePDAListe()
            ' Setting index 0 raises SelectedIndexChanged, which fills the fields from the first
            ' device's entry.
            ComboBox_DeviceID.SelectedIndex = 0
        End If

    End Sub


    Private Sub ComboBox_DeviceID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_DeviceID.SelectedIndexChanged
        ' Alle relevanten Daten der ausgewählten DeviceID anzeigen:
        '   Hardware ID, Quellrucker, Zieldrucker, von bis Tisch etc.

        TextBox_HardwareID.Text = MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).HardwareID.ToString
        ComboBox_Quelldrucker.Text = MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).Quelldrucker
        ComboBox_Zieldrucker.Text = MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).Zieldrucker
        TextBox_vontisch.Text = MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).VonTisch.ToString
        TextBox_bistisch.Text = MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).BisTisch.ToString
        CheckBox_Tablet.Checked = MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).IstEinTablet


        ' Keeps only the first eight characters, so "DEVICE03 (aktiv)" becomes "DEVICE03".
        Label11.Text = "Druckerumleitung " & Strings.Left(ComboBox_DeviceID.Text, 8)
        Label10.Text = "Bei " & Strings.Left(ComboBox_DeviceID.Text, 8) & " nur für Tischnummern"

    End Sub

    Private Sub TextBox_HardwareID_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_HardwareID.KeyUp
        ' nur Zahlen würde ich mir optimal wünschen ...
        If TextBox_HardwareID.Text = "" Then
            MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).HardwareID = 0
        End If

        If IsNumeric(TextBox_HardwareID.Text) Then
            MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).HardwareID = Long.Parse(TextBox_HardwareID.Text)
        End If

    End Sub

    Private Sub btn_druckerloeschen_Click(sender As Object, e As EventArgs) Handles btn_druckerloeschen.Click
        ' Clears the redirection and resets the table range to 0. The boxes show empty text rather
        ' than "0".
        MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).Quelldrucker = ""
        MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).Zieldrucker = ""
        MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).VonTisch = 0
        MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).BisTisch = 0
        TextBox_vontisch.Text = ""
        TextBox_bistisch.Text = ""

        ComboBox_Quelldrucker.Text = MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).Quelldrucker
        ComboBox_Zieldrucker.Text = MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).Zieldrucker
    End Sub

    Private Sub ComboBox_Quelldrucker_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_Quelldrucker.LostFocus
        MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).Quelldrucker = ComboBox_Quelldrucker.Text
    End Sub

    Private Sub ComboBox_Zieldrucker_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_Zieldrucker.LostFocus
        MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).Zieldrucker = ComboBox_Zieldrucker.Text
    End Sub

    Private Sub TextBox_vontisch_LostFocus(sender As Object, e As EventArgs) Handles TextBox_vontisch.LostFocus
        ' Non-numeric input becomes "0" before the text is converted implicitly into VonTisch.
        If Not IsNumeric(TextBox_vontisch.Text) Then TextBox_vontisch.Text = "0"
        MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).VonTisch = TextBox_vontisch.Text

        ' An out-of-range start is reset to 0. For example, with a maximum of 40, entering 55
        ' gives 0.
        If MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).VonTisch > MaxTischAnzahlEver Then
            MessageboxSelf("In den Systemparametern wurden nur maximal " & MaxTischAnzahlEver.ToString & " Tischnummern definiert!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox_vontisch.Text = "0"
            MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).VonTisch = 0
        End If
    End Sub

    Private Sub TextBox_bistisch_LostFocus(sender As Object, e As EventArgs) Handles TextBox_bistisch.LostFocus
        If Not IsNumeric(TextBox_bistisch.Text) Then TextBox_bistisch.Text = "0"
        MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).BisTisch = TextBox_bistisch.Text

        ' Wenn Tischbegrenzung größer als im System konfiguriert:
        If MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).BisTisch > MaxTischAnzahlEver Then
            MessageboxSelf("In den Systemparametern wurden nur maximal " & MaxTischAnzahlEver.ToString & " Tischnummern definiert!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox_bistisch.Text = MaxTischAnzahlEver.ToString
            MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).BisTisch = MaxTischAnzahlEver
        End If

    End Sub

    Private Sub CheckBox_Tablet_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Tablet.CheckedChanged

    End Sub

    Private Sub CheckBox_Tablet_Click(sender As Object, e As EventArgs) Handles CheckBox_Tablet.Click
        ' Tablets are counted before this device's entry is updated, so its old state is included.
        ' With five already set, checking a sixth is reversed to unchecked.
        If PruefeObAlleTabletsverwendetwurden() >= 5 Then
            CheckBox_Tablet.Checked = False
        End If

        MobileDeviceLizenzen(ComboBox_DeviceID.SelectedIndex).IstEinTablet = CheckBox_Tablet.Checked

        ' Rebuilds the list so that the "(aktiv)" mark matches the new flag.
        ZeigePDAListe()
    End Sub


    Public Function PruefeObAlleTabletsverwendetwurden() As Integer
        ' Alle PDA´s durchgehen, ob noch einer frei ist als Tablet

        Dim TAnzahl As Integer = 0
        ' Walks entries 0 through 50, which is 51 slots, while the list shows only the first ten.
        For i = 0 To 50

            If MobileDeviceLizenzen(i).IstEinTablet Then
                TAnzahl += 1
            End If
        Next
        Return TAnzahl

    End Function


    Private Sub txt_port_LostFocus(sender As Object, e As EventArgs) Handles txt_port.LostFocus
        ' Falls back to 5555 for non-numeric input. The port is saved immediately, and the restart
        ' notice appears every time this box loses focus.
        If Not IsNumeric(txt_port.Text) Then txt_port.Text = "5555"

        ServerPort = txt_port.Text
        My.Settings.TCPPort = ServerPort

        My.Settings.Save()
        MessageboxSelf("Die Änderungen des Kommunikations-Ports werden erst nach einem Neustart wirksam!", "Neustart erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Sub ZeigePDAListe()
        ' Clearing the items resets the selection, so the index is saved here and restored
        ' afterwards.
        Dim SelIndex As Integer = ComboBox_DeviceID.SelectedIndex
        ComboBox_DeviceID.Items.Clear()

        Dim HardwareIDLabel As String

        ' Item i shows entry i - 1, which keeps each list position equal to its array index.
        For i = 1 To 10

            HardwareIDLabel = MobileDeviceLizenzen(i - 1).HardwareID.ToString
            If HardwareIDLabel = "0" Then HardwareIDLabel = "          "

            If MobileDeviceLizenzen(i - 1).IstEinTablet Then
                ComboBox_DeviceID.Items.Add("DEVICE" & i.ToString("00") & " (aktiv)")
            Else
                ComboBox_DeviceID.Items.Add("DEVICE" & i.ToString("00") & "")
            End If


        Next

        ' Restoring the index raises SelectedIndexChanged again, which reloads the fields. On the
        ' first load this restores -1 before Load selects 0.
        ComboBox_DeviceID.SelectedIndex = SelIndex
    End Sub

    Private Sub ComboBox_DeviceID_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_DeviceID.LostFocus
        ' Refreshes the device labels once the user leaves the selector.
        ZeigePDAListe()
    End Sub
End Class
