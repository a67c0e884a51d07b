' Edits the touch keys of one level at a time and switches the key area (Bereich 0, 1 or 2) that a
' level is shown in. Choosing a row in listview_ebenen stores the outgoing level's keys, loads the
' chosen level and rebuilds its buttons through ShowBereich. Picking a key fills the editor
' through BefuelleTouchtastenInfos, and edits flow back through SpeichereAenderungenAnTasten into
' Touchtasten and btnArrayArtikelButtons. The handlers share AktuelleEbene, Tastennummer, Bereich
' and the IstNichtInBereichWechseln flag. Option Compare Text makes every string comparison here
' case-insensitive, including the "Kunde mit Nummer" checks.
Option Compare Text

Partial Public Class frm_FlexXTasten
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies one stored key from Touchtasten into the editor controls and enables them. Zielebene
    ''' and Zielbereich must be -1 or a valid item index, because assigning any other SelectedIndex
    ''' throws.
    ''' </summary>
    Private Sub BefuelleTouchtastenInfos(tastennummer As Integer)

        ComboBox_Tastenart.Enabled = True
        btn_speichern.Enabled = True
        btn_loeschen.Enabled = True
        Label_TasteBearbeiten.Text = "Taste " & tastennummer.ToString & " bearbeiten"
        ComboBox_Tastenart.SelectedIndex = Touchtasten(tastennummer).FunktionsArt
        ComboBox_ArtikelAuswahl.Text = Touchtasten(tastennummer).Artikelnummer
        ComboBox_Funktionsauswahl.Text = Touchtasten(tastennummer).FunktionsUnterArt
        TextBox_Beschriftung.Text = Touchtasten(tastennummer).Beschriftung
        ComboBox_Sprungebene.SelectedIndex = Touchtasten(tastennummer).Zielebene
        ComboBox_Zielbereich.SelectedIndex = Touchtasten(tastennummer).Zielbereich
        ' When the index selects nothing, the stored number is shown as plain text instead. For
        ' example, a Zielbereich of -1 leaves the text empty, so the box then shows "-1".
        If ComboBox_Zielbereich.Text = "-1" Or ComboBox_Zielbereich.Text = "" Then ComboBox_Zielbereich.Text = Touchtasten(tastennummer).Zielbereich
        TextBox_menge.Text = Touchtasten(tastennummer).Menge.ToString
        Panel_TempFarbPanel.BackColor = Touchtasten(tastennummer).Farbe

        btn_Schriftart.Font = Touchtasten(tastennummer).Font

        ' The preview box takes the global button size, not a size stored per key.
        PictureBox_Touchtaste.Width = BtnBreiteGlobal
        PictureBox_Touchtaste.Height = BtnHoeheGlobal
        PictureBox_Preview.Image = Touchtasten(tastennummer).Icon

        CheckBox_aktiv.Checked = Touchtasten(tastennummer).WertEnabled
        CheckBox_nurManager.Checked = Touchtasten(tastennummer).ZeigeNurWennManager
        CheckBox_sichtbar.Checked = Touchtasten(tastennummer).Visible
        CheckBox_NurSonderberechtigung2.Checked = Touchtasten(tastennummer).ZeigeNurWennSonderberechtigung2

        ' Remembers this key's customer number so that SpeichereAenderungenAnTasten can put it
        ' back into Artikelnummer later, whatever the article box then holds.
        If Touchtasten(tastennummer).FunktionsUnterArt = "Kunde mit Nummer" Then LetzteTastenKundennummer = Touchtasten(tastennummer).Artikelnummer

    End Sub

    ''' <summary>
    ''' Resets the selected key to defaults, then saves, refills the editor and buttons, and
    ''' recounts the level. The key's fields must be reset before these calls so that every later
    ''' step sees the emptied key.
    ''' </summary>
    Private Sub btn_loeschen_Click(sender As Object, e As EventArgs) Handles btn_loeschen.Click
        Touchtasten(Tastennummer).Artikelnummer = ""
        Touchtasten(Tastennummer).Beschriftung = ""
        Touchtasten(Tastennummer).WertEnabled = True
        Touchtasten(Tastennummer).Farbe = Color.LightGray

        ' Repairs empty or non-positive font settings first, so the Font constructor below gets a
        ' usable name and size.
        If My.Settings.StandardSchriftartName = "" Then My.Settings.StandardSchriftartName = "Verdana"
        If My.Settings.StandardSchriftartGroesse < 1 Then My.Settings.StandardSchriftartGroesse = 10
        Try
            ' Any exception while building the font resets the stored setting to Verdana 10 and
            ' builds the font from that instead.
            Touchtasten(Tastennummer).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse, FontStyle.Regular)
        Catch
            My.Settings.StandardSchriftartName = "Verdana"
            My.Settings.StandardSchriftartGroesse = 10
            Touchtasten(Tastennummer).Font = New Font(My.Settings.StandardSchriftartName, 10, FontStyle.Regular)
        End Try

        Touchtasten(Tastennummer).FunktionsArt = 0
        Touchtasten(Tastennummer).FunktionsUnterArt = ""
        Touchtasten(Tastennummer).Icon = Nothing
        Touchtasten(Tastennummer).Menge = 1
        Touchtasten(Tastennummer).Visible = True
        Touchtasten(Tastennummer).ZeigeNurWennManager = False
        Touchtasten(Tastennummer).ZeigeNurWennSonderberechtigung2 = False
        ' -1 marks "no target". BefuelleTouchtastenInfos then clears both combo selections.
        Touchtasten(Tastennummer).Zielbereich = -1
        Touchtasten(Tastennummer).Zielebene = -1


        SpeichereTouchscreenTasten(AktuelleEbene)
        BefuelleTouchtastenInfos(Tastennummer)
        BefuelleTouchTasten()
        ' The count is the number of keys 1 to MaxTastenProEbene with a non-empty label. For
        ' example, labels on keys 2, 5 and 9 give 3. Index 0 is never counted. The key cleared
        ' above has an empty label, so it drops out of the count.
        Touchebenen(AktuelleEbene).MaxTastenAnzahl = 0
        For a = 1 To MaxTastenProEbene
            If Touchtasten(a).Beschriftung <> "" Then Touchebenen(AktuelleEbene).MaxTastenAnzahl += 1
        Next
        ' The level table is saved after the recount so that the stored MaxTastenAnzahl matches
        ' the listview row refreshed next.
        SpeichereTouchscreenEbenen()
        AktualisiereEinzelnesEbenenElementInListview(AktuelleEbene)
        TastenVerschiebenAuchGeschoben = True
        Panel_Touchtasten.Focus()
    End Sub

    ''' <summary>
    ''' Writes the editor controls back into the selected key and restyles its on-screen button. A
    ''' Tastennummer of 0 means no key is selected, so nothing is written.
    ''' </summary>
    Private Sub SpeichereAenderungenAnTasten()

        If Tastennummer = 0 Then Exit Sub

        Touchtasten(Tastennummer).FunktionsArt = ComboBox_Tastenart.SelectedIndex
        Touchtasten(Tastennummer).Zielebene = ComboBox_Sprungebene.SelectedIndex
        ' An empty area selection is stored as 0 here. Deleting a key stores -1 instead.
        If ComboBox_Zielbereich.SelectedIndex = -1 Then Touchtasten(Tastennummer).Zielbereich = 0 Else Touchtasten(Tastennummer).Zielbereich = ComboBox_Zielbereich.SelectedIndex
        ' The text box is overwritten with the cleaned label, so the user sees exactly what is
        ' stored.
        TextBox_Beschriftung.Text = EntferneSonderzeichen(TextBox_Beschriftung.Text)
        Touchtasten(Tastennummer).Beschriftung = TextBox_Beschriftung.Text
        ' A quantity that is not numeric falls back to 1. For example, "abc" becomes 1 before CDbl
        ' runs, so the conversion cannot fail.
        If Not IsNumeric(TextBox_menge.Text) Then TextBox_menge.Text = "1"
        Touchtasten(Tastennummer).Menge = CDbl(TextBox_menge.Text)
        Touchtasten(Tastennummer).Artikelnummer = ComboBox_ArtikelAuswahl.Text
        Dim Pos As Integer
        ' Cuts off everything from " |" onward. For example, "4711 | Cola" keeps only "4711". Text
        ' without the marker is kept whole.
        Pos = InStr(Touchtasten(Tastennummer).Artikelnummer, " |")
        If Pos > 0 Then Touchtasten(Tastennummer).Artikelnummer = Microsoft.VisualBasic.Left(Touchtasten(Tastennummer).Artikelnummer, Pos - 1)
        btnArrayArtikelButtons(Tastennummer).Text = Touchtasten(Tastennummer).Beschriftung
        btnArrayArtikelButtons(Tastennummer).BackColor = Panel_TempFarbPanel.BackColor
        ' The text colour follows Farbschattierung of the new background: a result below 256 gives
        ' white text, anything else gives black.
        If Farbschattierung(btnArrayArtikelButtons(Tastennummer).BackColor) < 256 Then
            btnArrayArtikelButtons(Tastennummer).ForeColor = Color.White
        Else
            btnArrayArtikelButtons(Tastennummer).ForeColor = Color.Black
        End If
        Touchtasten(Tastennummer).Farbe = Panel_TempFarbPanel.BackColor

        Touchtasten(Tastennummer).Font = btn_Schriftart.Font

        Touchtasten(Tastennummer).WertEnabled = CheckBox_aktiv.Checked
        Touchtasten(Tastennummer).ZeigeNurWennManager = CheckBox_nurManager.Checked
        Touchtasten(Tastennummer).Visible = CheckBox_sichtbar.Checked
        Touchtasten(Tastennummer).ZeigeNurWennSonderberechtigung2 = CheckBox_NurSonderberechtigung2.Checked

        Touchtasten(Tastennummer).Icon = PictureBox_Preview.Image

        ' Only FunktionsArt 0 and 1 keep a jump target and quantity. Higher kinds reset both
        ' targets to -1 and the quantity to 0, which overrides the values written above.
        If Touchtasten(Tastennummer).FunktionsArt > 1 Then
            Touchtasten(Tastennummer).Zielbereich = -1
            Touchtasten(Tastennummer).Zielebene = -1
            Touchtasten(Tastennummer).Menge = 0
        End If

        Touchtasten(Tastennummer).FunktionsUnterArt = ComboBox_Funktionsauswahl.Text
        ' For customer keys, the number remembered when the key was loaded replaces whatever was
        ' just taken from ComboBox_ArtikelAuswahl.
        If Touchtasten(Tastennummer).FunktionsUnterArt = "Kunde mit Nummer" Then Touchtasten(Tastennummer).Artikelnummer = LetzteTastenKundennummer


        ' Recounts the labelled keys exactly as the delete handler does, then refreshes the
        ' listview row. The level table is not saved here.
        Touchebenen(AktuelleEbene).MaxTastenAnzahl = 0
        For a = 1 To MaxTastenProEbene
            If Touchtasten(a).Beschriftung <> "" Then Touchebenen(AktuelleEbene).MaxTastenAnzahl += 1
        Next
        AktualisiereEinzelnesEbenenElementInListview(AktuelleEbene)

    End Sub

    Private Sub TextBox_Beschriftung_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Beschriftung.KeyUp
        ' Saves on every key release while the label is non-empty. The visibility box is ticked
        ' only after that save, so the key takes the visible flag at its next save.
        If TextBox_Beschriftung.Text <> "" Then SpeichereAenderungenAnTasten()
        If Not CheckBox_sichtbar.Checked Then CheckBox_sichtbar.Checked = True

    End Sub

    Private Sub TextBox_menge_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_menge.KeyUp
        ' The quantity is stored only when Enter is pressed, not on every keystroke.
        If e.KeyCode = Keys.Enter Then SpeichereAenderungenAnTasten()
    End Sub

    ''' <summary>
    ''' Switches the editor to area xBereich: it loads that area's button size, highlights its
    ''' panel, sizes Panel_Touchtasten and rebuilds the buttons. IstNichtInBereichWechseln stays
    ''' False until the end, so setting the size combos here does not trigger BreiteHoeheAendern.
    ''' </summary>
    Private Sub ShowBereich(xBereich As Integer)
        IstNichtInBereichWechseln = False
        Bereich = xBereich
        lbl_Bereich.Text = "Tastengröße Bereich " & Bereich & ":"

        Panel0.BackColor = Color.White
        Panel1.BackColor = Color.White
        Panel2.BackColor = Color.White

        Select Case Bereich
            Case 0
                ComboBox_breite.Text = My.Settings.ButtonsX0
                ComboBox_hoehe.Text = My.Settings.ButtonsY0
                ComboBox_hoehe.Enabled = True
                Panel0.BackColor = Color.GreenYellow
                Panel_Touchtasten.Width = 788
                Panel_Touchtasten.Height = 387
                Panel_Touchtasten.AutoScroll = True
            Case 1
                ComboBox_breite.Text = My.Settings.ButtonsX1
                ' Area 1 reuses ButtonsY0 and locks the height box, so its key height always
                ' follows area 0.
                ComboBox_hoehe.Text = My.Settings.ButtonsY0
                ComboBox_hoehe.Enabled = False
                Panel1.BackColor = Color.GreenYellow
                Panel_Touchtasten.Width = 316
                ' This size follows the form. For example, a form 1000 pixels high gives a panel
                ' 600 high.
                Panel_Touchtasten.Height = Me.Height - 400
                Panel_Touchtasten.AutoScroll = True
            Case 2
                ComboBox_breite.Text = My.Settings.ButtonsX2
                ComboBox_hoehe.Text = My.Settings.ButtonsY2
                ComboBox_hoehe.Enabled = True
                Panel2.BackColor = Color.GreenYellow
                ' This width also follows the form. For example, a form 1300 wide gives a panel
                ' 1000 wide.
                Panel_Touchtasten.Width = Me.Width - 300
                Panel_Touchtasten.Height = 100
                Panel_Touchtasten.AutoScroll = False
        End Select

        ' The old buttons are removed before the new ones are created for the area, and then
        ' filled from Touchtasten. Any other area number skips the Select, so the panels stay
        ' white and the sizes stay unchanged.
        LoescheTouchTasten()
        ErstelleTouchTasten(Bereich)
        BefuelleTouchTasten()
        IstNichtInBereichWechseln = True
    End Sub
    ''' <summary>
    ''' Stores the area the current level starts in, then rebuilds the list and shows that area.
    ''' </summary>
    Private Sub SpeichereNeuenEbenenBereich(xBereich As Integer)

        ' Levels 1, 2 and 3 are pinned to areas 1, 2 and 0 whatever was clicked. For example,
        ' clicking Panel2 while editing level 3 still stores 0. Every other level takes the
        ' clicked area.
        If AktuelleEbene = 1 Then xBereich = 1
        If AktuelleEbene = 2 Then xBereich = 2
        If AktuelleEbene = 3 Then xBereich = 0

        Touchebenen(AktuelleEbene).Standardbereich = xBereich
        ZeigeEbenenInListview()
        ShowBereich(xBereich)


    End Sub

    ''' <summary>
    ''' Panel1 and Label2 choose area 1, Panel2 and Label3 choose area 2, and Panel0 and Label4
    ''' choose area 0.
    ''' </summary>
    Private Sub Panel1_Click(sender As Object, e As EventArgs) Handles Panel1.Click
        SpeichereNeuenEbenenBereich(1)
    End Sub

    Private Sub Panel2_Click(sender As Object, e As EventArgs) Handles Panel2.Click
        SpeichereNeuenEbenenBereich(2)
    End Sub

    Private Sub Panel0_Click(sender As Object, e As EventArgs) Handles Panel0.Click
        SpeichereNeuenEbenenBereich(0)
    End Sub
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        SpeichereNeuenEbenenBereich(1)
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        SpeichereNeuenEbenenBereich(2)
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        SpeichereNeuenEbenenBereich(0)
    End Sub

    ''' <summary>
    ''' Preview: clears the drag state, saves keys and levels, empties all three areas on
    ''' frm_buchen, sets Tischnummer to 0 and shows frm_buchen modally. After the dialog closes, the
    ''' Load handler runs again to rebuild this form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btn_vorschau.Click
        TastenVerschiebenMitFinger = 0
        TastenVerschiebenMitFingerJetzt = False
        TastenVerschiebenAuchGeschoben = True
        SpeichereTouchscreenTasten(AktuelleEbene)
        SpeichereTouchscreenEbenen()
        frm_buchen.LoescheTouchTastenBereich(0)
        frm_buchen.LoescheTouchTastenBereich(1)
        frm_buchen.LoescheTouchTastenBereich(2)
        Tischnummer = 0
        frm_buchen.ShowDialog()
        frm_FlexXTasten_Load(sender, e)


    End Sub

    ''' <summary>
    ''' Applies a typed or picked button size to the current area and rebuilds its buttons. Both
    ''' boxes must be numeric, otherwise nothing changes.
    ''' </summary>
    Private Sub BreiteHoeheAendern()

        If ComboBox_breite.Text = "" Or Not IsNumeric(ComboBox_breite.Text) Then Exit Sub
        If ComboBox_hoehe.Text = "" Or Not IsNumeric(ComboBox_hoehe.Text) Then Exit Sub
        Me.SuspendLayout()

        Select Case Bereich
            Case 0
                ' CInt rounds decimals, so "40.6" is stored as 41. Area 1 writes ButtonsY0 as
                ' well, so a height change in area 1 also changes area 0.
                My.Settings.ButtonsY0 = CInt(ComboBox_hoehe.Text)
                My.Settings.ButtonsX0 = CInt(ComboBox_breite.Text)
            Case 1
                My.Settings.ButtonsY0 = CInt(ComboBox_hoehe.Text)
                My.Settings.ButtonsX1 = CInt(ComboBox_breite.Text)
            Case 2
                My.Settings.ButtonsY2 = CInt(ComboBox_hoehe.Text)
                My.Settings.ButtonsX2 = CInt(ComboBox_breite.Text)
        End Select

        ' Settings are saved before the rebuild, so a size stays stored even if the rebuild fails.
        My.Settings.Save()

        LoescheTouchTasten()
        ErstelleTouchTasten(Bereich)
        BefuelleTouchTasten()
        Me.ResumeLayout()
    End Sub
    Private Sub ComboBox_hoehe_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_hoehe.KeyUp
        ' Fires on every key release, so a partial entry such as "1" while typing "120" is applied
        ' at once.
        BreiteHoeheAendern()
    End Sub
    Private Sub ComboBox_breite_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_breite.KeyUp
        BreiteHoeheAendern()
    End Sub


    Private Sub ComboBox_breite_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_breite.SelectedIndexChanged
        ' Skips the handler while ShowBereich fills the boxes, so switching areas never rewrites
        ' the size settings.
        If IstNichtInBereichWechseln Then BreiteHoeheAendern()
    End Sub

    Private Sub ComboBox_hoehe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_hoehe.SelectedIndexChanged
        If IstNichtInBereichWechseln Then BreiteHoeheAendern()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole list, columns included, with one row per level from 1 to 200. Touchebenen
    ''' must therefore have entries up to index 200. Row index = level - 1, which
    ''' AktualisiereEinzelnesEbenenElementInListview relies on.
    ''' </summary>
    Public Sub ZeigeEbenenInListview()
        With listview_ebenen
            .Clear()
            .Columns.Add("ID", 35, HorizontalAlignment.Center)
            .Columns.Add("Name", 195, HorizontalAlignment.Left)
            .Columns.Add("Bereich", 70, HorizontalAlignment.Center)
            .Columns.Add("Tasten", 70, HorizontalAlignment.Center)
        End With
        For a = 1 To 200
            With listview_ebenen.Items.Add(a.ToString)
                .SubItems.Add(Touchebenen(a).Name)
                ' Without this, the per-subitem ForeColor values below would be ignored.
                .UseItemStyleForSubItems = False
                .SubItems.Add(Touchebenen(a).Standardbereich.ToString)
                .SubItems.Add(Touchebenen(a).MaxTastenAnzahl.ToString)

                If Touchebenen(a).MaxTastenAnzahl = 0 Then
                    For b = 0 To .SubItems.Count - 1
                        .SubItems(b).ForeColor = Color.LightGray
                    Next

                End If

                ' Red is applied after grey, so levels 1 and 2 and the configured start level are
                ' red even when they have no keys.
                If a = 1 Or a = 2 Or a = My.Settings.Standardstartebene Then
                    For b = 0 To .SubItems.Count - 1
                        .SubItems(b).ForeColor = Color.Red
                    Next
                End If

            End With
        Next
    End Sub

    Private Sub listview_ebenen_MouseUp(sender As Object, e As MouseEventArgs) Handles listview_ebenen.MouseUp
        ' Moves the caret to the end of the name without a selection, so typing appends instead of
        ' replacing the name.
        TextBox_NameEbene.Focus()
        If TextBox_NameEbene.Text.Length > 0 Then
            TextBox_NameEbene.SelectionLength = 0
            TextBox_NameEbene.SelectionStart = TextBox_NameEbene.Text.Length
        End If

    End Sub

    ''' <summary>
    ''' Changes the level being edited. The outgoing level's keys are saved while AktuelleEbene
    ''' still holds its number. When the selection is only cleared, just the save and the editor
    ''' reset happen.
    ''' </summary>
    Private Sub listview_ebenen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listview_ebenen.SelectedIndexChanged

        TastenVerschiebenMitFinger = 0
        TastenVerschiebenMitFingerJetzt = False
        TastenVerschiebenAuchGeschoben = True
        Quelltaste = 0
        Zieltaste = 0
        SpeichereTouchscreenTasten(AktuelleEbene)
        If listview_ebenen.SelectedItems.Count > 0 Then
            ' The level number is read from the row's first column text, which holds the level ID.
            AktuelleEbene = CInt(listview_ebenen.SelectedItems(0).Text)
            TextBox_NameEbene.Text = Touchebenen(AktuelleEbene).Name
            lbl_ebenenid.Text = AktuelleEbene
            LadeTouchscreenTasten(AktuelleEbene)
            ShowBereich(Touchebenen(AktuelleEbene).Standardbereich)

            ' With Tastennummer 0, SpeichereAenderungenAnTasten does nothing until a key is
            ' picked, so clearing the controls below cannot overwrite a key.
            Tastennummer = 0
            ComboBox_Tastenart.Enabled = False
            ComboBox_Tastenart.Text = "Taste wählen"
            btn_speichern.Enabled = False
            btn_loeschen.Enabled = False
            Label_TasteBearbeiten.Text = "Taste bearbeiten"
            TextBox_Artikelnummer.Text = ""
            ComboBox_ArtikelAuswahl.Text = ""
            ComboBox_Funktionsauswahl.Text = ""
            TextBox_Beschriftung.Text = ""
            ComboBox_Sprungebene.Text = ""
            TextBox_menge.Text = ""
            ComboBox_Zielbereich.Text = ""
            CheckBox_nurManager.Checked = False
            CheckBox_sichtbar.Checked = False
            CheckBox_aktiv.Checked = False
            CheckBox_NurSonderberechtigung2.Checked = False
        End If

        ' Menu item 1 can set levels above 2 as the start for area 0. Levels 1 and 2 are fixed
        ' starts, so the item is disabled for them. For any other AktuelleEbene the item keeps its
        ' previous state.
        If AktuelleEbene > 2 Then
            ContextMenuEbene.Items(1).Text = Touchebenen(AktuelleEbene).Name & " als Startebene für den rechten Bereich (0) festlegen"
            ContextMenuEbene.Items(1).Enabled = True
        ElseIf AktuelleEbene = 1 Then
            ContextMenuEbene.Items(1).Text = "Diese Ebene ist automatisch die Startebene für den linken Bereich"
            ContextMenuEbene.Items(1).Enabled = False
        ElseIf AktuelleEbene = 2 Then
            ContextMenuEbene.Items(1).Text = "Diese Ebene ist automatisch die Startebene für den oberen Bereich"
            ContextMenuEbene.Items(1).Enabled = False

        End If

        Label_EbeneInBearbeitung.Text = "Tasten von '" & Touchebenen(AktuelleEbene).Name & "' bearbeiten"
        ComboBox_Tastenart.Enabled = False
        ComboBox_Tastenart.Text = "Taste wählen"
        btn_speichern.Enabled = False
        btn_loeschen.Enabled = False
        Label_TasteBearbeiten.Text = "Taste bearbeiten"
        TextBox_Artikelnummer.Text = ""
        ComboBox_ArtikelAuswahl.Text = ""
        ComboBox_Funktionsauswahl.Text = ""
        TextBox_Beschriftung.Text = ""
        ComboBox_Sprungebene.Text = ""
        TextBox_menge.Text = ""
        ComboBox_Zielbereich.Text = ""
        CheckBox_nurManager.Checked = False
        CheckBox_sichtbar.Checked = False
        CheckBox_aktiv.Checked = False
        CheckBox_NurSonderberechtigung2.Checked = False


    End Sub

    Private Sub TextBox_NameEbene_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_NameEbene.KeyUp
        ' Renames the level on every keystroke and refreshes its row. The level table is not saved
        ' here.
        Touchebenen(AktuelleEbene).Name = TextBox_NameEbene.Text
        AktualisiereEinzelnesEbenenElementInListview(AktuelleEbene)
    End Sub

    ''' <summary>
    ''' Refreshes one listview row and then rebuilds the jump-level list. Level numbers of 0, or
    ''' beyond the row count, are ignored.
    ''' </summary>
    Private Sub AktualisiereEinzelnesEbenenElementInListview(xEbene As Integer)

        If xEbene > listview_ebenen.Items.Count Then Exit Sub
        If xEbene = 0 Then Exit Sub

        With listview_ebenen.Items(xEbene - 1)
            .SubItems(1).Text = Touchebenen(xEbene).Name
            .SubItems(2).Text = Touchebenen(xEbene).Standardbereich
            .SubItems(3).Text = Touchebenen(xEbene).MaxTastenAnzahl
            ' Unlike the full rebuild, this resets rows that have keys back to black, so a level
            ' that gains keys loses its grey.
            If Touchebenen(xEbene).MaxTastenAnzahl = 0 Then
                For b = 0 To .SubItems.Count - 1
                    .SubItems(b).ForeColor = Color.LightGray
                Next
            Else
                For b = 0 To .SubItems.Count - 1
                    .SubItems(b).ForeColor = Color.Black
                Next
            End If

            If xEbene = 1 Or xEbene = 2 Or xEbene = My.Settings.Standardstartebene Then
                For b = 0 To .SubItems.Count - 1
                    .SubItems(b).ForeColor = Color.Red
                Next
            End If
        End With

        ' Item index i is level i + 1, so the stored Zielebene is this zero-based index. Appending
        ' "" turns a missing name into an empty item.
        ComboBox_Sprungebene.Items.Clear()
        For a = 1 To 200
            ComboBox_Sprungebene.Items.Add(Touchebenen(a).Name & "")
        Next
        ' Clearing Items drops the selection, so the current key's target is selected again. This
        ' index must be within 0 to 199, or -1.
        ComboBox_Sprungebene.SelectedIndex = Touchtasten(Tastennummer).Zielebene

    End Sub

    Private Sub btn_Tastenfarbe_Click(sender As Object, e As EventArgs) Handles btn_Tastenfarbe.Click
        ' The chosen colour is also stored as the TouchTastenFarbe setting and saved, then written
        ' into the key right away.
        ColorDialog1.Color = Panel_TempFarbPanel.BackColor
        ColorDialog1.ShowDialog()
        Panel_TempFarbPanel.BackColor = ColorDialog1.Color
        Farbpanel6.BackColor = ColorDialog1.Color
        My.Settings.TouchTastenFarbe = ColorDialog1.Color
        My.Settings.Save()
        SpeichereAenderungenAnTasten()
    End Sub

    Private Sub btn_ebeneloeschen_Click(sender As Object, e As EventArgs) Handles btn_ebeneloeschen.Click
        ' Clearing the selection makes the save store -1 as Zielebene.
        ComboBox_Sprungebene.SelectedIndex = -1
        SpeichereAenderungenAnTasten()
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        ' Drag state and source/target keys are cleared before saving, so no pending move is
        ' applied to the refilled buttons.
        TastenVerschiebenMitFinger = 0
        TastenVerschiebenMitFingerJetzt = False
        TastenVerschiebenAuchGeschoben = True
        Quelltaste = 0
        Zieltaste = 0
        SpeichereAenderungenAnTasten()
        BefuelleTouchTasten()
    End Sub


    Private Sub ComboBox_Sprungebene_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_Sprungebene.LostFocus
        ' Leaving the jump-level box saves, so a choice made by keyboard is stored too.
        SpeichereAenderungenAnTasten()
    End Sub
    Private Sub ComboBox_Sprungebene_RightToLeftChanged(sender As Object, e As EventArgs) Handles ComboBox_Sprungebene.RightToLeftChanged

    End Sub
    ''' <summary>
    ''' An empty label takes the chosen level's name. An empty target area takes that level's
    ''' Standardbereich, found by name: the first level with a matching name wins, and a negative
    ''' value becomes "0". A target area that already has text is kept unchanged.
    ''' </summary>
    Private Sub ComboBox_Sprungebene_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Sprungebene.SelectedIndexChanged
        If TextBox_Beschriftung.Text = "" And ComboBox_Sprungebene.Text <> "" Then
            TextBox_Beschriftung.Text = ComboBox_Sprungebene.Text
        End If
        If Trim(ComboBox_Zielbereich.Text) <> "" Then Exit Sub
        If Trim(ComboBox_Sprungebene.Text) = "" Then Exit Sub
        For a = 1 To 200
            If Touchebenen(a).Name = ComboBox_Sprungebene.Text Then
                ComboBox_Zielbereich.Text = Touchebenen(a).Standardbereich.ToString
                If Touchebenen(a).Standardbereich < 0 Then ComboBox_Zielbereich.Text = "0"
                Exit For
            End If
        Next
    End Sub

End Class
