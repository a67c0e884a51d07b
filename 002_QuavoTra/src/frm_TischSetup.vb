' Edits the shared table list Tischliste, whose entries are numbered 1 to MaxTischAnzahlEver - 1
' and shown one per row in listview_tische. The number of the table being edited is kept in
' TischIndexInBearbeitung, which is set on Shown, by selecting a row or by the arrow pictures.
' ZeigeAktuelleTischDatenAmFormular copies that entry into the edit controls, and
' SpeichereFormInTischVariablen copies the controls back and writes that single table. Bulk
' buttons change every table from TextBox_ErsterTisch to TextBox_LetzterTisch after a
' confirmation, write that range, then rebuild the list and refresh the edit fields. Table 1 is
' kept active by both the edit fields and the deactivate button.
Imports System.ComponentModel

Public Class frm_TischSetup


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_verlassen.Click
        Me.Close()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub listview_tische_MouseUp(sender As Object, e As MouseEventArgs) Handles listview_tische.MouseUp
        ' Releasing the mouse on a row moves focus to the name box, so the user can type a name
        ' and press Enter to save at once (see the KeyUp handler).
        TextBox_NameBildschirm.Focus()
    End Sub

    Private Sub listview_tische_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listview_tische.SelectedIndexChanged
        If listview_tische.SelectedItems.Count > 0 Then
            ' The row text is the table number, because ZeigeTischeInListview adds each row with
            ' its number as the item text.
            TischIndexInBearbeitung = listview_tische.SelectedItems(0).Text
            ZeigeAktuelleTischDatenAmFormular()

        End If

        ' SelectedItems is ordered by row index, so with several rows selected the first entry is
        ' the lowest table number and becomes the range start.
        If listview_tische.SelectedItems.Count > 1 Then

            TextBox_ErsterTisch.Text = listview_tische.SelectedItems(0).Text
            ' The range end is the last selected number. Selecting 4, 5
            ' and 6 gives 4 to 6.
            TextBox_LetzterTisch.Text = listview_tische.SelectedItems(listview_tische.SelectedItems.Count - 1).Text
        End If
    End Sub
    ''' <summary>
    ''' Loads the entry for TischIndexInBearbeitung into the edit controls; callers must set that
    ''' index to a value between 1 and MaxTischAnzahlEver - 1 first.
    ''' </summary>
    Public Sub ZeigeAktuelleTischDatenAmFormular()
        TextBox_Tischnummer.Text = TischIndexInBearbeitung
        TextBox_NameBildschirm.Text = Tischliste(TischIndexInBearbeitung).NameBildschirm
        CheckBox_Stammgast.Checked = Tischliste(TischIndexInBearbeitung).IstStammgast
        CheckBox_TischAktiv.Checked = Tischliste(TischIndexInBearbeitung).aktiv


        ' The customer number controls are usable only for a regular guest. Otherwise the box is
        ' emptied, so the next SpeichereFormInTischVariablen stores an empty customer number for
        ' that table.
        If CheckBox_Stammgast.Checked = True Then
            lbl_Kunu.Enabled = True
            TextBox_Kundennummer.Enabled = True
            TextBox_Kundennummer.Text = Tischliste(TischIndexInBearbeitung).StammgastKundennummer
            btn_KundennummerHinzu.Enabled = True
        Else
            lbl_Kunu.Enabled = False
            TextBox_Kundennummer.Enabled = False
            TextBox_Kundennummer.Text = ""
            btn_KundennummerHinzu.Enabled = False
        End If
        ' Table 1 is always shown as active and its checkbox is locked, so it cannot be switched
        ' off from this form; the bulk deactivate button skips it too.
        If TischIndexInBearbeitung = 1 Then
            CheckBox_TischAktiv.Checked = True
            CheckBox_TischAktiv.Enabled = False

        Else
            CheckBox_TischAktiv.Enabled = True
        End If

    End Sub
    Private Sub frm_TischSetup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The list is hidden on close; the Shown handler makes it visible again once it has been
        ' refilled.
        listview_tische.Visible = False
    End Sub


    Private Sub frm_TischSetup_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True 'sonst windows-Hilfe
        mdl_Hauptmodul.ZeigeHilfe(Me.Name)
        ' Resets the cursor after the help call.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_TischSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Rebuilds the whole list from Tischliste. Clear removes columns as well as items, which is
    ''' why the five columns are added again on every call.
    ''' </summary>
    Public Sub ZeigeTischeInListview()
        Dim StammgastText As String = ""

        Dim itmX As ListViewItem
        With listview_tische

            .Clear()

            .Columns.Add("Nr", 50, HorizontalAlignment.Center)
            .Columns.Add("Tischname", 180, HorizontalAlignment.Left)
            .Columns.Add("aktiv", 48, HorizontalAlignment.Center)
            .Columns.Add("Stammgast", 90, HorizontalAlignment.Center)
            .Columns.Add("KundenNr.", 110, HorizontalAlignment.Center)

        End With

        ' Table 0 is not listed, so row index = table number - 1; for example, table 12 is row 11,
        ' which the callers use when reselecting a row.
        For i = 1 To MaxTischAnzahlEver - 1


            itmX = listview_tische.Items.Add(i)
            ' Needed so the per-subitem ForeColor set below takes effect instead of the item
            ' style.
            itmX.UseItemStyleForSubItems = False

            itmX.SubItems.Add(Tischliste(i).NameBildschirm) 'oder ohne zimmer
            itmX.SubItems.Add(BoolToJaNein(Tischliste(i).aktiv))
            itmX.SubItems.Add(BoolToJaNein(Tischliste(i).IstStammgast))
            itmX.SubItems.Add(Tischliste(i).StammgastKundennummer)
            ' SubItems includes the row's own text as entry 0, so all five cells are coloured.
            ' Green marks a regular guest.
            If Tischliste(i).IstStammgast = True Then
                For k = 0 To itmX.SubItems.Count - 1
                    itmX.SubItems(k).ForeColor = Color.Green
                Next
            End If

            ' This runs after the green step, so an inactive table that is also a regular guest
            ' ends up red.
            If Tischliste(i).aktiv = False Then
                For k = 0 To itmX.SubItems.Count - 1
                    itmX.SubItems(k).ForeColor = Color.Red
                Next
            End If

            itmX = Nothing

        Next

    End Sub

    Private Sub btn_SpeichernNaechsterTisch_Click(sender As Object, e As EventArgs) Handles btn_SpeichernNaechsterTisch.Click
        'Formular wird in Tischliste und Tischdatei übertragen

        'Tastureingabe wird sofort in tischliste gesichert, dadurch ist zurückbuchen nach verlassen nicht möglich
        SpeichereFormInTischVariablen()
        ZeigeTischeInListview()
        ' Reselects the saved table after the rebuild; setting Selected raises
        ' SelectedIndexChanged, which reloads the edit fields for the same table.
        listview_tische.Items(TischIndexInBearbeitung - 1).Selected = True
        listview_tische.Select()  'Focus setzen
        listview_tische.EnsureVisible(TischIndexInBearbeitung - 1)

    End Sub
    ''' <summary>
    ''' Writes the edit controls into the current Tischliste entry and then persists only that one
    ''' table.
    ''' </summary>
    Public Sub SpeichereFormInTischVariablen()


        ' Name and customer number pass through EntferneSonderzeichen before they are stored.
        Tischliste(TischIndexInBearbeitung).NameBildschirm = EntferneSonderzeichen(TextBox_NameBildschirm.Text)

        Tischliste(TischIndexInBearbeitung).IstStammgast = CheckBox_Stammgast.Checked

        Tischliste(TischIndexInBearbeitung).aktiv = CheckBox_TischAktiv.Checked


        Tischliste(TischIndexInBearbeitung).StammgastKundennummer = EntferneSonderzeichen(TextBox_Kundennummer.Text)


        SchreibeTischDatenbank(TischIndexInBearbeitung)

    End Sub

    Private Sub btn_TischeAktiv_Click(sender As Object, e As EventArgs) Handles btn_TischeAktiv.Click
        ' Choosing No leaves before anything is changed; the range texts are kept numeric and in
        ' bounds by the two LostFocus handlers.
        If MessageboxSelf("Möchten Sie diese Operation wirklich für die Tische " + TextBox_ErsterTisch.Text + " bis " + TextBox_LetzterTisch.Text + " durchführen?", "Sicherheitsabfrage", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub


        Cursor = Cursors.WaitCursor
        Dim tisch_von_int As Integer = CInt(TextBox_ErsterTisch.Text)
        Dim tisch_bis_int As Integer = CInt(TextBox_LetzterTisch.Text)
        tisch_bis_int = CInt(TextBox_LetzterTisch.Text)
        For i = tisch_von_int To tisch_bis_int
            ' Only the in-memory entries are changed here; the range is then written in one call,
            ' and the list and the current table's fields are refreshed.
            Tischliste(i).aktiv = True
        Next
        SchreibeTischDatenbankRange(tisch_von_int, tisch_bis_int, "", TempTischStruct)
        ZeigeTischeInListview()
        ZeigeAktuelleTischDatenAmFormular()
        Cursor = Cursors.Default
    End Sub

    Private Sub btn_TischeInAktiv_Click(sender As Object, e As EventArgs) Handles btn_TischeInAktiv.Click
        If MessageboxSelf("Möchten Sie diese Operation wirklich für die Tische " + TextBox_ErsterTisch.Text + " bis " + TextBox_LetzterTisch.Text + " durchführen?", "Sicherheitsabfrage", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim tisch_von_int As Integer = CInt(TextBox_ErsterTisch.Text)
        Dim tisch_bis_int As Integer = CInt(TextBox_LetzterTisch.Text)
        tisch_bis_int = CInt(TextBox_LetzterTisch.Text)
        For i = tisch_von_int To tisch_bis_int
            ' Table 1 is skipped and stays active, matching the locked checkbox in
            ' ZeigeAktuelleTischDatenAmFormular.
            If i <> 1 Then Tischliste(i).aktiv = False
        Next
        SchreibeTischDatenbankRange(tisch_von_int, tisch_bis_int, "", TempTischStruct)
        ZeigeTischeInListview()
        ZeigeAktuelleTischDatenAmFormular()
    End Sub

    Private Sub btn_IstStammgast_Click(sender As Object, e As EventArgs) Handles btn_IstStammgast.Click
        If MessageboxSelf("Möchten Sie diese Operation wirklich für die Tische " + TextBox_ErsterTisch.Text + " bis " + TextBox_LetzterTisch.Text + " durchführen?", "Sicherheitsabfrage", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim tisch_von_int As Integer = CInt(TextBox_ErsterTisch.Text)
        Dim tisch_bis_int As Integer = CInt(TextBox_LetzterTisch.Text)

        tisch_bis_int = CInt(TextBox_LetzterTisch.Text)
        For i = tisch_von_int To tisch_bis_int
            ' Sets the regular-guest flag only; existing customer numbers in the range are left as
            ' they are.
            Tischliste(i).IstStammgast = True
        Next
        SchreibeTischDatenbankRange(tisch_von_int, tisch_bis_int, "", TempTischStruct)
        ZeigeTischeInListview()
        ZeigeAktuelleTischDatenAmFormular()
    End Sub

    Private Sub btn_IstKeinStammgast_Click(sender As Object, e As EventArgs) Handles btn_IstKeinStammgast.Click
        If MessageboxSelf("Möchten Sie diese Operation wirklich für die Tische " + TextBox_ErsterTisch.Text + " bis " + TextBox_LetzterTisch.Text + " durchführen?", "Sicherheitsabfrage", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim tisch_von_int As Integer = CInt(TextBox_ErsterTisch.Text)
        Dim tisch_bis_int As Integer = CInt(TextBox_LetzterTisch.Text)

        tisch_bis_int = CInt(TextBox_LetzterTisch.Text)
        For i = tisch_von_int To tisch_bis_int
            ' Clears only the flag; stored customer numbers stay in Tischliste, but the edit box
            ' is emptied for such a table, so saving it later stores an empty number.
            Tischliste(i).IstStammgast = False
        Next
        SchreibeTischDatenbankRange(tisch_von_int, tisch_bis_int, "", TempTischStruct)
        ZeigeTischeInListview()
        ZeigeAktuelleTischDatenAmFormular()

    End Sub

    Private Sub btn_TischeSetPfefix_Click(sender As Object, e As EventArgs) Handles btn_TischeSetPfefix.Click
        If MessageboxSelf("Möchten Sie diese Operation wirklich für die Tische " + TextBox_ErsterTisch.Text + " bis " + TextBox_LetzterTisch.Text + " durchführen?", "Sicherheitsabfrage", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim tisch_von_int As Integer = CInt(TextBox_ErsterTisch.Text)
        Dim tisch_bis_int As Integer = CInt(TextBox_LetzterTisch.Text)

        tisch_bis_int = CInt(TextBox_LetzterTisch.Text)
        For i = tisch_von_int To tisch_bis_int
            ' Names each table prefix, space, number; for example prefix "Tisch" and table 3 give
            ' "Tisch 3". An empty prefix gives " 3", which Trim turns into "3".
            Tischliste(i).NameBildschirm = Trim(TextBox_Prefix.Text & " " & i)
        Next
        SchreibeTischDatenbankRange(tisch_von_int, tisch_bis_int, "", TempTischStruct)
        ZeigeTischeInListview()
        ZeigeAktuelleTischDatenAmFormular()

    End Sub

    Private Sub btn_TischnamenLoeschen_Click(sender As Object, e As EventArgs) Handles btn_TischnamenLoeschen.Click
        If MessageboxSelf("Möchten Sie diese Operation wirklich für die Tische " + TextBox_ErsterTisch.Text + " bis " + TextBox_LetzterTisch.Text + " durchführen?", "Sicherheitsabfrage", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim tisch_von_int As Integer = CInt(TextBox_ErsterTisch.Text)
        Dim tisch_bis_int As Integer = CInt(TextBox_LetzterTisch.Text)

        tisch_bis_int = CInt(TextBox_LetzterTisch.Text)
        For i = tisch_von_int To tisch_bis_int
            Tischliste(i).NameBildschirm = ""
        Next
        SchreibeTischDatenbankRange(tisch_von_int, tisch_bis_int, "", TempTischStruct)
        ZeigeTischeInListview()
        ZeigeAktuelleTischDatenAmFormular()


    End Sub

    Private Sub TextBox_ErsterTisch_LostFocus(sender As Object, e As EventArgs) Handles TextBox_ErsterTisch.LostFocus

        ' Non-numeric entries fall back to the full range, first 1 and last MaxTischAnzahlEver -
        ' 1.
        If Not IsNumeric(TextBox_ErsterTisch.Text) Then TextBox_ErsterTisch.Text = "1"
        If Not IsNumeric(TextBox_LetzterTisch.Text) Then TextBox_LetzterTisch.Text = (MaxTischAnzahlEver - 1).ToString

        Dim tisch_von_int As Integer = CInt(TextBox_ErsterTisch.Text)
        Dim tisch_bis_int As Integer = CInt(TextBox_LetzterTisch.Text)

        ' Clamps the start into 1 to MaxTischAnzahlEver - 1.
        If tisch_von_int < 1 Then
            TextBox_ErsterTisch.Text = "1"
            tisch_von_int = 1
        End If

        If tisch_von_int > MaxTischAnzahlEver - 1 Then
            TextBox_ErsterTisch.Text = (MaxTischAnzahlEver - 1).ToString
            tisch_von_int = MaxTischAnzahlEver - 1
        End If

        ' If the start passes the end, the end is moved up to the start; for example, start 7 and
        ' end 5 become 7 to 7. Start equal to end rewrites the same value.
        If tisch_von_int > tisch_bis_int - 1 Then TextBox_LetzterTisch.Text = tisch_von_int.ToString


    End Sub

    Private Sub TextBox_LetzterTisch_LostFocus(sender As Object, e As EventArgs) Handles TextBox_LetzterTisch.LostFocus

        If Not IsNumeric(TextBox_ErsterTisch.Text) Then TextBox_ErsterTisch.Text = "1"
        If Not IsNumeric(TextBox_LetzterTisch.Text) Then TextBox_LetzterTisch.Text = (MaxTischAnzahlEver - 1).ToString

        Dim tisch_von_int As Integer = CInt(TextBox_ErsterTisch.Text)
        Dim tisch_bis_int As Integer = CInt(TextBox_LetzterTisch.Text)

        ' Clamps the end to at least 1, then pulls the start down if it lies above the end; for
        ' example, start 9 and end 4 become 4 to 4.
        If tisch_bis_int < 1 Then
            TextBox_LetzterTisch.Text = "1"
            tisch_bis_int = 1
        End If

        If tisch_von_int > tisch_bis_int Then
            TextBox_ErsterTisch.Text = tisch_bis_int.ToString
            tisch_von_int = tisch_bis_int
        End If

        ' An end above the maximum sets both boxes to the maximum; with MaxTischAnzahlEver 100, an
        ' end of 150 gives the range 99 to 99.
        If tisch_bis_int > MaxTischAnzahlEver - 1 Then
            TextBox_LetzterTisch.Text = (MaxTischAnzahlEver - 1).ToString
            TextBox_ErsterTisch.Text = (MaxTischAnzahlEver - 1).ToString
        End If


    End Sub

    Private Sub TextBox_Prefix_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Prefix.LostFocus
        ' The prefix is trimmed and cleaned here, before the bulk rename reads it.
        TextBox_Prefix.Text = EntferneSonderzeichen(Trim(TextBox_Prefix.Text))
    End Sub

    Private Sub frm_TischSetup_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub frm_TischSetup_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each time the form is shown, the range is reset to all tables and table 1 becomes the
        ' table being edited; the fields are loaded before the list is built and made visible.
        TextBox_LetzterTisch.Text = (MaxTischAnzahlEver - 1).ToString
        TextBox_ErsterTisch.Text = "1"
        TischIndexInBearbeitung = 1

        ZeigeAktuelleTischDatenAmFormular()
        ZeigeTischeInListview()
        listview_tische.Visible = True

    End Sub

    Private Sub Panel_Grundeinstellungen_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Private Sub TextBox_NameBildschirm_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_NameBildschirm.KeyUp
        ' Enter saves through the save button, so it follows the same save, rebuild and reselect
        ' path.
        If e.KeyCode = Keys.Enter Then
            btn_SpeichernNaechsterTisch.PerformClick()
        End If



    End Sub

    Private Sub TextBox_NameBildschirm_TextChanged(sender As Object, e As EventArgs) Handles TextBox_NameBildschirm.TextChanged
    End Sub

    Private Sub CheckBox_TischAktiv_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_TischAktiv.CheckedChanged

    End Sub

    Private Sub CheckBox_TischAktiv_Click(sender As Object, e As EventArgs) Handles CheckBox_TischAktiv.Click
        ' The Checked state has already toggled when Click fires, so the save stores the new state
        ' immediately.
        btn_SpeichernNaechsterTisch.PerformClick()
    End Sub

    Private Sub CheckBox_Stammgast_Click(sender As Object, e As EventArgs) Handles CheckBox_Stammgast.Click
        btn_SpeichernNaechsterTisch.PerformClick()
    End Sub

    Private Sub btn_KundennummerHinzu_Click(sender As Object, e As EventArgs) Handles btn_KundennummerHinzu.Click
        ' The current number is handed to frm_gast through GlobalKundennummer and read back after
        ' the modal dialog closes. Both globals are then cleared so later users start empty, and
        ' the table is saved.
        GlobalKundennummer = TextBox_Kundennummer.Text
        frm_gast.ShowDialog()
        TextBox_Kundennummer.Text = GlobalKundennummer
        GlobalKundennummer = ""
        GlobalKundenname = ""
        btn_SpeichernNaechsterTisch.PerformClick()


    End Sub


    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        ' Prints the list as currently shown, including its colours and column layout.
        DruckeListeA4Universal(listview_tische, "Tischsetup", "", 0.029, 9)
    End Sub

    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        Dim file As New SaveFileDialog()
        file.Filter = "CSV files (*.CSV)|*.csv"
        file.FilterIndex = 1
        file.RestoreDirectory = True


        If file.ShowDialog() = DialogResult.OK Then
            ' The exported file is opened with its associated program only when the export reports
            ' success.
            If ExportListViewToCSV(file.FileName, listview_tische) Then
                Process.Start(file.FileName)
            End If
        End If
    End Sub

    Private Sub PictureBox_left_Click(sender As Object, e As EventArgs) Handles PictureBox_left.Click
        'Tisch tauschen
        SpeichereFormInTischVariablen()
        ' Stops at table 1; at the first table the same table is saved and shown again.
        If TischIndexInBearbeitung > 1 Then TischIndexInBearbeitung = TischIndexInBearbeitung - 1
        ZeigeTischeInListview()
        listview_tische.Items(TischIndexInBearbeitung - 1).Selected = True
        listview_tische.Select()  'Focus setzen
        listview_tische.EnsureVisible(TischIndexInBearbeitung - 1)
        ' Selecting the row already reloads the fields through SelectedIndexChanged; this reload
        ' and the focus call leave the name box ready for typing.
        ZeigeAktuelleTischDatenAmFormular()
        TextBox_NameBildschirm.Focus()
    End Sub

    Private Sub PictureBox_right_Click(sender As Object, e As EventArgs) Handles PictureBox_right.Click
        'Tisch tauschen
        SpeichereFormInTischVariablen()
        ' Stops at the last table, MaxTischAnzahlEver - 1, so the row index below stays within the
        ' list.
        If TischIndexInBearbeitung < MaxTischAnzahlEver - 1 Then TischIndexInBearbeitung = TischIndexInBearbeitung + 1
        ZeigeTischeInListview()
        listview_tische.Items(TischIndexInBearbeitung - 1).Selected = True
        listview_tische.Select()  'Focus setzen
        listview_tische.EnsureVisible(TischIndexInBearbeitung - 1)
        ZeigeAktuelleTischDatenAmFormular()
        TextBox_NameBildschirm.Focus()
    End Sub
End Class
