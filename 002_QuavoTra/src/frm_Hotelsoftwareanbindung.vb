' Edits three persisted settings for a hotel software link: an enable flag, a data folder and the
' interface type, and lets the user test the link. Text changes in the controls are written
' straight into My.Settings, while the flag is written only on a user click. Closing checks the
' fields and saves. The test looks for HS3CASH.OUT in the folder, calls LeseHS3CASHOUT and then
' lists the rooms held in the shared Zimmer array.
Option Compare Text

Imports System.ComponentModel
Imports System.IO


Public Class frm_Hotelsoftwareanbindung

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        ' Fields are checked only while the link is enabled, so a disabled link can close with
        ' empty folder and software fields.
        If CheckBox_aktivieren.Checked = True And (TextBox_Datenordner.Text = "" Or ComboBox_Hotelsoftware.Text = "") Then
            MessageboxSelf("Bitte wählen Sie eine Hotelsoftware und einen gültigen Datenpfad!", "Fehlende Informationen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        My.Settings.Save()
        Me.Close()
    End Sub
    Private Sub btn_Pfadaendern_Click(sender As Object, e As EventArgs) Handles btn_Pfadaendern.Click
        ' The old text is kept so that an empty SelectedPath from the dialog does not wipe the
        ' folder that was already set.
        Dim clsInitial As String = TextBox_Datenordner.Text
        FolderBrowserDialog1.ShowNewFolderButton = True
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        Call FolderBrowserDialog1.ShowDialog()
        TextBox_Datenordner.Text = FolderBrowserDialog1.SelectedPath
        If TextBox_Datenordner.Text = "" Then
            TextBox_Datenordner.Text = clsInitial
        End If
        My.Settings.HotelsoftwareSyncPfad = TextBox_Datenordner.Text '26.08.2025
    End Sub

    Private Sub CheckBox_aktivieren_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_aktivieren.CheckedChanged
        'wird auch im dauererkenungsmodus getriggered und beeinflusst - deshalb erst im Click - wirklich schließen aktualisieren
    End Sub

    Private Sub CheckBox_aktivieren_Click(sender As Object, e As EventArgs) Handles CheckBox_aktivieren.Click
        ' The Click event fires only on user input, so setting Checked in Load does not write the
        ' flag back.
        My.Settings.Hotelsoftwareanbindung = CheckBox_aktivieren.Checked
    End Sub

    Private Sub frm_Hotelsoftwareanbindung_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles MyBase.HelpButtonClicked
        ' Cancelling stops the default help cursor mode, and the form's Name picks the help topic.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_Hotelsoftwareanbindung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These assignments raise the TextChanged handlers, which write the same values back into
        ' the settings.
        CheckBox_aktivieren.Checked = My.Settings.Hotelsoftwareanbindung
        TextBox_Datenordner.Text = My.Settings.HotelsoftwareSyncPfad
        ComboBox_Hotelsoftware.Text = My.Settings.HotelsoftwareSchnittstellenArt

    End Sub

    Private Sub TextBox_Datenordner_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Datenordner.KeyUp
        ' This repeats the write that TextChanged already makes.
        My.Settings.HotelsoftwareSyncPfad = TextBox_Datenordner.Text '26.08.2025 aktualisieren bei JEdem Keyup
    End Sub

    Private Sub TextBox_Datenordner_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Datenordner.TextChanged
        My.Settings.HotelsoftwareSyncPfad = TextBox_Datenordner.Text

    End Sub

    Private Sub ComboBox_Hotelsoftware_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Hotelsoftware.SelectedIndexChanged

    End Sub

    Private Sub ComboBox_Hotelsoftware_TextChanged(sender As Object, e As EventArgs) Handles ComboBox_Hotelsoftware.TextChanged
        My.Settings.HotelsoftwareSchnittstellenArt = ComboBox_Hotelsoftware.Text
    End Sub

    Private Sub btn_VerbindungTesten_Click(sender As Object, e As EventArgs) Handles btn_VerbindungTesten.Click
        If CheckBox_aktivieren.Checked = True And (TextBox_Datenordner.Text = "" Or ComboBox_Hotelsoftware.Text = "") Then
            MessageboxSelf("Bitte wählen Sie eine Hotelsoftware und einen gültigen Datenpfad!", "Fehlende Informationen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Path.Combine joins the folder and the fixed file name, so "C:\Sync" becomes
        ' "C:\Sync\HS3CASH.OUT". If the link is disabled and the folder is empty, the check above
        ' passes and the path is just "HS3CASH.OUT", relative to the working directory.
        Dim clsPfad As String = System.IO.Path.Combine(TextBox_Datenordner.Text, "HS3CASH.OUT")
        If System.IO.File.Exists(clsPfad) = False Then
            MessageboxSelf("Am angegebenen Pfad befindet sich (noch) keine HS3CASH.OUT Informationsdatei (wird von der Hotelsoftware bereitgestellt)!", "Nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        LeseHS3CASHOUT() 'einlesen der Datei (abhängig vom Zeitintervall)

        ZeigeOffeneZimmerInKonfigSchirm() 'anzeigen der eingecheckten Zimmer

    End Sub

    Public Sub ZeigeOffeneZimmerInKonfigSchirm()
        With listview_Zimmer
            ' Clear removes the columns as well as the items, so each call rebuilds the three
            ' columns without duplicates.
            .Clear()

            .Columns.Add("Buchungsnummer", 150, HorizontalAlignment.Left)
            .Columns.Add("Zimmer", 150, HorizontalAlignment.Center)
            .Columns.Add("Gast", 550, HorizontalAlignment.Left)

        End With

        ' Rooms are read from index 1 up to at most 1000. The first empty Buchungsnummer ends the
        ' list, so entries after a gap are never shown.
        For i As Integer = 1 To 1000
            If Zimmer(i).Buchungsnummer = "" Then Exit For
            With listview_Zimmer.Items.Add(Zimmer(i).Buchungsnummer)
                .UseItemStyleForSubItems = False

                .SubItems.Add(Zimmer(i).Zimmernummer)
                .SubItems.Add(Zimmer(i).Gastname)

            End With
        Next
        ' An empty list shows only a message; the empty columns stay in place.
        If listview_Zimmer.Items.Count = 0 Then
            MessageboxSelf("Keine eingecheckten Zimmer vorhanden!", "Keine Zimmer vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


End Class
