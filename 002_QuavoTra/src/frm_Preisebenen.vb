' Lets the user edit two shared tables, the price levels in Preisebenen and the happy-hour slots
' in HappyHour, both used from index 1 upward. Selecting a row in either list view stores its
' number in an edit-index field and copies that slot into the input controls. The save buttons
' copy the controls back into the slot, persist the table and rebuild the list views. Happy-hour
' edits are also saved automatically on checkbox clicks and on focus loss of the level and time
' controls. With Option Compare Text, string comparisons in this file ignore case.
Option Compare Text

Public Class frm_Preisebenen
    ''' <summary>
    ''' Slot of HappyHour being edited; 0 means no row has been chosen yet, and the happy-hour save
    ''' and delete handlers then do nothing.
    ''' </summary>
    Dim HappyHourIndexInBearbeitung As Integer = 0
    ''' <summary>
    ''' Slot of Preisebenen being edited; 0 means no selection, so the price-level save and delete
    ''' handlers return at once.
    ''' </summary>
    Dim PreisebenenIndexInBearbeitung As Integer = 0
    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Mi.CheckedChanged
    End Sub

    ''' <summary>
    ''' Runs on every close when the setting is on, after any edits on this form have already been
    ''' saved by their own handlers.
    ''' </summary>
    Private Sub frm_Preisebenen_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If My.Settings.Funktionsebeneautomatischaktualisieren Then
            Call mdl_Hauptmodul.SchreibeFunktionenAufEbene28()
        End If
    End Sub

    Private Sub frm_Preisebenen_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling suppresses the default help behaviour, and the cursor is reset because the
        ' form stays in normal mode and shows its own help instead.
        e.Cancel = True
        Call mdl_Hauptmodul.ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills the pickers before the list views are built. Item k of ComboBox_Preisebene stands for
    ''' level k+1, because the loop starts at 1. This offset is why the happy-hour code adds or
    ''' subtracts 1 between SelectedIndex and Preisebene.
    ''' </summary>
    Private Sub frm_Preisebenen_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim i As Integer
        ComboBox_Artikelgruppen.Items.Clear()
        For i = 1 To MaxArtikelGruppenEver - 1
            ComboBox_Artikelgruppen.Items.Add(Artikelgruppen(i).Name & "")
        Next i

        ComboBox_Preisebene.Items.Clear()
        For i = 1 To MaxPreisebenenAnzahl - 1
            ComboBox_Preisebene.Items.Add("[" & i & "] " & Preisebenen(i).Bezeichnung)
        Next i

        ' Starts the time pickers spanning the whole day until a happy-hour row is selected.
        DateTimePickerStart.Value = DateTime.Parse("00:00 AM")
        DateTimePickerEnd.Value = DateTime.Parse("11:59 PM")

        Call ZeigeHappyHourInListView()
        Call ZeigePreisebenenInListView()

        ' Setting Checked here raises no Click, so loading does not write the setting back.
        CheckBox_immernureinartikel.Checked = My.Settings.ImmerNurEinArtikel

    End Sub
    ''' <summary>
    ''' Rebuilds columns and rows from scratch on every call, so it can be called after any change.
    ''' The first column holds the level's Nummer, which the selection handler parses back as the
    ''' array index.
    ''' </summary>
    Sub ZeigePreisebenenInListView()
        With ListView_Preisebenen
            'definiere 
            .Clear()
            .Columns.Add("ID", 30, HorizontalAlignment.Center)
            .Columns.Add("Bezeichnung", 160, HorizontalAlignment.Left)
            .Columns.Add("Preisherkunft", 180, HorizontalAlignment.Left)
            .Columns.Add("Prefix", 50, HorizontalAlignment.Left)
            .Columns.Add("Suffix", 50, HorizontalAlignment.Left)
            .Columns.Add("Berechtigung", 140, HorizontalAlignment.Left)
            .Columns.Add("Gültigkeit", 100, HorizontalAlignment.Left)
        End With
        ListView_Preisebenen.Items.Clear()

        Dim neuesListitem As ListViewItem
        For i = 1 To MaxPreisebenenAnzahl - 1
            neuesListitem = ListView_Preisebenen.Items.Add(Preisebenen(i).Nummer.ToString)
            ' Lets each cell carry its own style instead of the row's.
            neuesListitem.UseItemStyleForSubItems = False
            neuesListitem.SubItems.Add(Preisebenen(i).Bezeichnung)
            ' An empty Bezeichnung marks a free slot, which is shown with blank cells. Stored
            ' Berechnung, Berechtigung and Gueltigkeit values index straight into the items of
            ' their combo boxes, so they must be within those item ranges.
            If Preisebenen(i).Bezeichnung <> "" Then
                ' Only calculation 5 shows the percentage. For example, Prozentabzug 10 is shown
                ' as the item text followed by "10,00%" under a German culture.
                If Preisebenen(i).Berechnung = 5 Then
                    neuesListitem.SubItems.Add(ComboBox_Berechnung.Items(Preisebenen(i).Berechnung).ToString & " " & FormatNumber(Preisebenen(i).Prozentabzug, 2) & "%")
                Else
                    neuesListitem.SubItems.Add(ComboBox_Berechnung.Items(Preisebenen(i).Berechnung).ToString)
                End If
                neuesListitem.SubItems.Add(Preisebenen(i).Prefix)
                neuesListitem.SubItems.Add(Preisebenen(i).Suffix)
                neuesListitem.SubItems.Add(ComboBox_Berechtigung.Items(Preisebenen(i).Berechtigung).ToString)
                neuesListitem.SubItems.Add(ComboBox_Gueltigkeit.Items(Preisebenen(i).Gueltigkeit).ToString)
            Else
                neuesListitem.SubItems.Add("")
                neuesListitem.SubItems.Add("")
                neuesListitem.SubItems.Add("")
                neuesListitem.SubItems.Add("")
                neuesListitem.SubItems.Add("")
            End If
            neuesListitem = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the happy-hour list. A slot with Preisebene 0 counts as empty, and its detail cells
    ''' stay blank.
    ''' </summary>
    Sub ZeigeHappyHourInListView()
        Dim erledigt As Boolean = True
        With ListView_HappyHour
            'definiere 
            .Clear()
            .Columns.Add("ID", 30, HorizontalAlignment.Center)
            .Columns.Add("Wochentag", 140, HorizontalAlignment.Left)
            .Columns.Add("Startzeit", 80, HorizontalAlignment.Center)
            .Columns.Add("Endzeit", 80, HorizontalAlignment.Center)
            .Columns.Add("Preisebene", 140, HorizontalAlignment.Left)
        End With
        ListView_HappyHour.Items.Clear()

        Dim neuesListitem As ListViewItem
        For i = 1 To MaxHappyHourAnzahl - 1
            neuesListitem = ListView_HappyHour.Items.Add(HappyHour(i).Nummer.ToString)
            neuesListitem.UseItemStyleForSubItems = False
            ' The level column looks up the level's name by the stored number, so a deleted level
            ' name shows as blank.
            If HappyHour(i).Preisebene <> 0 Then
                Dim wochentage As String
                wochentage = ""
                If HappyHour(i).Montag = True Then wochentage &= "Mo "
                If HappyHour(i).Dienstag = True Then wochentage &= "Di "
                If HappyHour(i).Mittwoch = True Then wochentage &= "Mi "
                If HappyHour(i).Donnerstag = True Then wochentage &= "Do "
                If HappyHour(i).Freitag = True Then wochentage &= "Fr "
                If HappyHour(i).Samstag = True Then wochentage &= "Sa "
                If HappyHour(i).Sonntag = True Then wochentage &= "So "
                ' Trim drops the trailing space, so Monday, Wednesday and Friday give "Mo Mi Fr".
                wochentage = Trim(wochentage)
                neuesListitem.SubItems.Add(wochentage)
                neuesListitem.SubItems.Add(HappyHour(i).Startzeit.ToShortTimeString)
                neuesListitem.SubItems.Add(HappyHour(i).Endzeit.ToShortTimeString)
                neuesListitem.SubItems.Add(Preisebenen(HappyHour(i).Preisebene).Bezeichnung)
            Else
                neuesListitem.SubItems.Add("")
                neuesListitem.SubItems.Add("")
                neuesListitem.SubItems.Add("")
                neuesListitem.SubItems.Add("")
            End If
            ' erledigt is always True, so the second case matches active slots. Inactive slots are
            ' greyed and active ones are black, across every cell including blank ones.
            Select Case HappyHour(i).aktiv
                Case False 'grau
                    For j = 0 To neuesListitem.SubItems.Count - 1
                        neuesListitem.SubItems(j).ForeColor = Color.Gray
                    Next j
                Case erledigt 'schwarz
                    For j = 0 To neuesListitem.SubItems.Count - 1
                        neuesListitem.SubItems(j).ForeColor = Color.Black
                    Next j
            End Select
            neuesListitem = Nothing
        Next
    End Sub

    Private Sub btn_speichernPreisebene_Click(sender As Object, e As EventArgs) Handles btn_speichernPreisebene.Click
        If PreisebenenIndexInBearbeitung = 0 Then Exit Sub
        Preisebenen(PreisebenenIndexInBearbeitung).Bezeichnung = TextBox_Bezeichnung.Text
        ' An empty box, or text that is not a number, is stored as 0 instead of failing. For
        ' example, "" gives 0 and "12,5" gives 12.5 under a German culture.
        Dim prozent As Double = 0
        Double.TryParse(TextBox_prozent.Text, prozent)
        Preisebenen(PreisebenenIndexInBearbeitung).Prozentabzug = prozent
        Preisebenen(PreisebenenIndexInBearbeitung).Prefix = TextBox_Prefix.Text
        Preisebenen(PreisebenenIndexInBearbeitung).Suffix = TextBox_Suffix.Text
        Preisebenen(PreisebenenIndexInBearbeitung).Berechnung = ComboBox_Berechnung.SelectedIndex
        Preisebenen(PreisebenenIndexInBearbeitung).Berechtigung = ComboBox_Berechtigung.SelectedIndex
        Preisebenen(PreisebenenIndexInBearbeitung).Gueltigkeit = ComboBox_Gueltigkeit.SelectedIndex
        Preisebenen(PreisebenenIndexInBearbeitung).Artikelgruppe = ComboBox_Artikelgruppen.Text
        ' Refills the level picker so happy-hour editing shows the new name at once. The
        ' happy-hour list is also redrawn because it displays level names.
        ComboBox_Preisebene.Items.Clear()
        For i = 1 To MaxPreisebenenAnzahl - 1
            ComboBox_Preisebene.Items.Add("[" & i & "] " & Preisebenen(i).Bezeichnung)
        Next i
        Call SpeicherePreisEbenen()
        Call ZeigePreisebenenInListView()
        Call ZeigeHappyHourInListView()
    End Sub

    ''' <summary>
    ''' Also called by the auto-save handler for every click or focus loss, so it must tolerate
    ''' partial input.
    ''' </summary>
    Private Sub btn_speichernHappy_Click(sender As Object, e As EventArgs) Handles btn_speichernHappy.Click
        If HappyHourIndexInBearbeitung = 0 Then Exit Sub
        Label_Warnung.Visible = False
        ' Compares full DateTime values. The pickers are loaded onto one fixed day by
        ' ZeigeHappyHourDatenInFormular, so in practice this is a time-of-day check, and a slot
        ' crossing midnight is rejected.
        If DateTimePickerEnd.Value < DateTimePickerStart.Value Then
            Label_Warnung.Visible = True
            Exit Sub
        End If
        HappyHour(HappyHourIndexInBearbeitung).Startzeit = DateTimePickerStart.Value
        HappyHour(HappyHourIndexInBearbeitung).Endzeit = DateTimePickerEnd.Value
        HappyHour(HappyHourIndexInBearbeitung).aktiv = CheckBox_aktiv.Checked
        HappyHour(HappyHourIndexInBearbeitung).Montag = CheckBox_Mo.Checked
        HappyHour(HappyHourIndexInBearbeitung).Dienstag = CheckBox_Di.Checked
        HappyHour(HappyHourIndexInBearbeitung).Mittwoch = CheckBox_Mi.Checked
        HappyHour(HappyHourIndexInBearbeitung).Donnerstag = CheckBox_Do.Checked
        HappyHour(HappyHourIndexInBearbeitung).Freitag = CheckBox_Fr.Checked
        HappyHour(HappyHourIndexInBearbeitung).Samstag = CheckBox_Sa.Checked
        HappyHour(HappyHourIndexInBearbeitung).Sonntag = CheckBox_So.Checked
        ' With nothing selected, SelectedIndex is -1, which stores 0 and turns the slot into an
        ' empty one in the list view.
        HappyHour(HappyHourIndexInBearbeitung).Preisebene = ComboBox_Preisebene.SelectedIndex + 1
        Call SpeichereHappyHour()
        Call ZeigeHappyHourInListView()
    End Sub

    Private Sub btn_HHTest_Click(sender As Object, e As EventArgs) Handles btn_HHTest.Click
        ' Saves pending edits first so the test judges what the form currently shows.
        If HappyHourIndexInBearbeitung <> 0 Then btn_speichernHappy.PerformClick()
        ' A result of 0 means no happy hour applies. Any other value is used directly as an index
        ' into Preisebenen.
        Dim HHnummer As Integer = IstGeradeHappyHour()
        If HHnummer = 0 Then
            MsgBox("Aktuell besteht keine Happy-Hour!" & vbNewLine & vbNewLine & "Aktuelle Zeit: " & Now.ToString, MsgBoxStyle.OkOnly, "Happy-Hour Test")
        Else
            MsgBox("Preisebene '" & Preisebenen(HHnummer).Bezeichnung & "' aktiv!" & vbNewLine & vbNewLine & "Aktuelle Zeit: " & Now.ToString, MsgBoxStyle.OkOnly, "Happy-Hour Test")
        End If
    End Sub

    Private Sub ListView_Preisebenen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Preisebenen.SelectedIndexChanged
        ' The event also fires when the selection is cleared, and the count is then 0.
        If ListView_Preisebenen.SelectedItems.Count <= 0 Then
            Exit Sub
        End If
        ' The number comes from the ID cell, so a level's Nummer must equal its array position.
        PreisebenenIndexInBearbeitung = CInt(ListView_Preisebenen.SelectedItems(0).Text)
        ZeigePreisebenenDatenInFormular()
    End Sub

    Private Sub ListView_HappyHour_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_HappyHour.SelectedIndexChanged
        If ListView_HappyHour.SelectedItems.Count <= 0 Then
            Exit Sub
        End If
        HappyHourIndexInBearbeitung = CInt(ListView_HappyHour.SelectedItems(0).Text)
        ZeigeHappyHourDatenInFormular()
    End Sub

    ''' <summary>
    ''' Fills the controls by setting properties, which raises no Click or LostFocus, so filling
    ''' does not trigger the auto-save.
    ''' </summary>
    Public Sub ZeigeHappyHourDatenInFormular()
        ' An empty slot has Preisebene 0, which gives -1 and clears the picker selection.
        ComboBox_Preisebene.SelectedIndex = HappyHour(HappyHourIndexInBearbeitung).Preisebene - 1
        CheckBox_aktiv.Checked = HappyHour(HappyHourIndexInBearbeitung).aktiv
        CheckBox_Mo.Checked = HappyHour(HappyHourIndexInBearbeitung).Montag
        CheckBox_Di.Checked = HappyHour(HappyHourIndexInBearbeitung).Dienstag
        CheckBox_Mi.Checked = HappyHour(HappyHourIndexInBearbeitung).Mittwoch
        CheckBox_Do.Checked = HappyHour(HappyHourIndexInBearbeitung).Donnerstag
        CheckBox_Fr.Checked = HappyHour(HappyHourIndexInBearbeitung).Freitag
        CheckBox_Sa.Checked = HappyHour(HappyHourIndexInBearbeitung).Samstag
        CheckBox_So.Checked = HappyHour(HappyHourIndexInBearbeitung).Sonntag
        ' Reformats the stored time onto one fixed day and parses it back, so both pickers share a
        ' date and only the times differ. The parse relies on the current culture reading the
        ' day-dot-month format.
        DateTimePickerStart.Value = DateTime.Parse(HappyHour(HappyHourIndexInBearbeitung).Startzeit.ToString("01.01.2021 HH:mm"))
        DateTimePickerEnd.Value = DateTime.Parse(HappyHour(HappyHourIndexInBearbeitung).Endzeit.ToString("01.01.2021 HH:mm"))
    End Sub

    ''' <summary>
    ''' Resets the slot to the empty state: zero times, inactive, no weekdays, level 0. The pickers
    ''' are updated too, so a later auto-save triggered by focus loss writes the same values again.
    ''' </summary>
    Private Sub btn_loeschenHappy_Click(sender As Object, e As EventArgs) Handles btn_loeschenHappy.Click
        If HappyHourIndexInBearbeitung = 0 Then Exit Sub
        HappyHour(HappyHourIndexInBearbeitung).Startzeit = DateTime.Parse("01.01.2021 00:00")
        DateTimePickerStart.Value = HappyHour(HappyHourIndexInBearbeitung).Startzeit
        HappyHour(HappyHourIndexInBearbeitung).Endzeit = DateTime.Parse("01.01.2021 00:00")
        DateTimePickerEnd.Value = HappyHour(HappyHourIndexInBearbeitung).Endzeit
        HappyHour(HappyHourIndexInBearbeitung).aktiv = False
        HappyHour(HappyHourIndexInBearbeitung).Montag = False
        HappyHour(HappyHourIndexInBearbeitung).Dienstag = False
        HappyHour(HappyHourIndexInBearbeitung).Mittwoch = False
        HappyHour(HappyHourIndexInBearbeitung).Donnerstag = False
        HappyHour(HappyHourIndexInBearbeitung).Freitag = False
        HappyHour(HappyHourIndexInBearbeitung).Samstag = False
        HappyHour(HappyHourIndexInBearbeitung).Sonntag = False
        HappyHour(HappyHourIndexInBearbeitung).Preisebene = 0
        ComboBox_Preisebene.Text = ""
        Call SpeichereHappyHour()
        Call ZeigeHappyHourInListView()
    End Sub

    ''' <summary>
    ''' Order matters here. Setting ComboBox_Berechnung, when its index changes, runs its handler,
    ''' which clears the percentage just written unless the calculation is 5. Setting
    ''' ComboBox_Gueltigkeit last lets its handler clear and disable the article group when validity
    ''' is 0.
    ''' </summary>
    Public Sub ZeigePreisebenenDatenInFormular()
        If Preisebenen(PreisebenenIndexInBearbeitung).Bezeichnung <> "" Then
            TextBox_Bezeichnung.Text = Preisebenen(PreisebenenIndexInBearbeitung).Bezeichnung
            TextBox_prozent.Text = FormatNumber(Preisebenen(PreisebenenIndexInBearbeitung).Prozentabzug, 2)
            TextBox_Prefix.Text = Preisebenen(PreisebenenIndexInBearbeitung).Prefix
            TextBox_Suffix.Text = Preisebenen(PreisebenenIndexInBearbeitung).Suffix
            ComboBox_Berechnung.SelectedIndex = Preisebenen(PreisebenenIndexInBearbeitung).Berechnung
            ComboBox_Berechtigung.SelectedIndex = Preisebenen(PreisebenenIndexInBearbeitung).Berechtigung
            ComboBox_Artikelgruppen.Text = Preisebenen(PreisebenenIndexInBearbeitung).Artikelgruppe
            ComboBox_Gueltigkeit.SelectedIndex = Preisebenen(PreisebenenIndexInBearbeitung).Gueltigkeit
        Else
            TextBox_Bezeichnung.Text = ""
            TextBox_prozent.Text = ""
            TextBox_Prefix.Text = ""
            TextBox_Suffix.Text = ""
            ComboBox_Berechnung.SelectedIndex = 0
            ComboBox_Berechtigung.SelectedIndex = 0
            ComboBox_Gueltigkeit.SelectedIndex = 0
            ' Selecting the first group and then blanking the text leaves the box showing nothing.
            ComboBox_Artikelgruppen.SelectedIndex = 0
            ComboBox_Artikelgruppen.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' A level still referenced by any happy-hour slot is not cleared. Otherwise every field is
    ''' reset, and the empty Bezeichnung marks the slot as free.
    ''' </summary>
    Private Sub btn_loeschenPreisebene_Click(sender As Object, e As EventArgs) Handles btn_loeschenPreisebene.Click
        If PreisebenenIndexInBearbeitung = 0 Then
            Exit Sub
        End If
        For i = 1 To MaxHappyHourAnzahl
            If HappyHour(i).Preisebene = PreisebenenIndexInBearbeitung Then
                MessageboxSelf("Diese Preisebene ist noch in der Happy-Hour Definition '" & Preisebenen(PreisebenenIndexInBearbeitung).Bezeichnung & "' in Verwendung und kann daher nicht gelöscht werden!", "nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next i
        Preisebenen(PreisebenenIndexInBearbeitung).Bezeichnung = ""
        Preisebenen(PreisebenenIndexInBearbeitung).Prozentabzug = 0.0
        Preisebenen(PreisebenenIndexInBearbeitung).Prefix = ""
        Preisebenen(PreisebenenIndexInBearbeitung).Suffix = ""
        Preisebenen(PreisebenenIndexInBearbeitung).Berechnung = 0
        Preisebenen(PreisebenenIndexInBearbeitung).Berechtigung = 0
        Preisebenen(PreisebenenIndexInBearbeitung).Artikelgruppe = ""
        Preisebenen(PreisebenenIndexInBearbeitung).Gueltigkeit = 0
        Call SpeicherePreisEbenen()
        Call ZeigePreisebenenInListView()
        Call ZeigeHappyHourInListView()
    End Sub

    Private Sub ComboBox_Gueltigkeit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Gueltigkeit.SelectedIndexChanged
        ' Validity 0 takes no article group. The text is cleared so the save handler stores "" for
        ' Artikelgruppe.
        If ComboBox_Gueltigkeit.SelectedIndex = 0 Then
            ComboBox_Artikelgruppen.Enabled = False
            ComboBox_Artikelgruppen.Text = ""
            Label_AG.Enabled = False
        Else
            ComboBox_Artikelgruppen.Enabled = True
            Label_AG.Enabled = True
        End If
    End Sub

    Private Sub ComboBox_Berechnung_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Berechnung.SelectedIndexChanged
        ' Only calculation 5 uses a percentage. For any other choice the box is emptied, and
        ' TryParse in the save handler then stores 0.
        If ComboBox_Berechnung.SelectedIndex = 5 Then 'prozentabzug
            TextBox_prozent.Enabled = True
        Else
            TextBox_prozent.Enabled = False
            TextBox_prozent.Text = ""
        End If
    End Sub

    Private Sub ComboBox_Preisebene_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Preisebene.SelectedIndexChanged
    End Sub

    Private Sub CheckBox_immernureinartikel_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_immernureinartikel.CheckedChanged

    End Sub

    ''' <summary>
    ''' Uses Click rather than CheckedChanged so only user clicks persist the setting, and it is
    ''' saved at once rather than on close.
    ''' </summary>
    Private Sub CheckBox_immernureinartikel_Click(sender As Object, e As EventArgs) Handles CheckBox_immernureinartikel.Click
        My.Settings.ImmerNurEinArtikel = CheckBox_immernureinartikel.Checked
        My.Settings.Save()
    End Sub

    Private Sub CheckBox_aktiv_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_aktiv.CheckedChanged
    End Sub

    ''' <summary>
    ''' Auto-save for happy-hour edits, attached to the weekday and active checkboxes and to focus
    ''' loss of the level picker and both time pickers. It forwards to the save handler, which
    ''' ignores sender and e.
    ''' </summary>
    Private Sub CheckBox_aktiv_Click(sender As Object, e As EventArgs) Handles CheckBox_Mi.Click, CheckBox_Di.Click, CheckBox_Do.Click, CheckBox_Fr.Click, CheckBox_Mo.Click, CheckBox_Sa.Click, CheckBox_So.Click, ComboBox_Preisebene.LostFocus, CheckBox_aktiv.Click, DateTimePickerStart.LostFocus, DateTimePickerEnd.LostFocus
        btn_speichernHappy_Click(sender, e)
    End Sub

    Private Sub DateTimePickerEnd_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePickerEnd.ValueChanged

    End Sub

    Private Sub DateTimePickerStart_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePickerStart.ValueChanged

    End Sub
End Class
