' Edits the PDA touchscreen layout of 200 layers with 18 keys each. The layer array PDAEbenen and
' the key array PDAFlexXTasten live in memory. The Lade… methods fill both arrays from the "Touch"
' data folder, and they must run before anything draws or edits. Clicking a key loads its record
' into the editor controls. Saving writes the editor back into the record, redraws the grid and
' rewrites the whole key file. Every key record is found as (layer − 1) × 18 + key, using the
' shared AktuellePDAEbene and AktuellePDATaste. Option Compare Text makes the string comparisons
' below ignore case.
Option Compare Text

Imports System.IO

Partial Public Class frm_PDAFlexXTasten
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Key number from the clicked key's Tag; only keys 1–18 fit the index formula. The save button
    ''' writes to this key, so it must be set by a key click before saving.
    ''' </summary>
    Dim AktuellePDATaste As Integer
    ''' <summary>
    ''' One-based current layer used in every record index. With the value 0 the formula points
    ''' below layer 1, so a layer must be chosen before keys are loaded or saved.
    ''' </summary>
    Dim AktuellePDAEbene As Integer
    ''' <summary>
    ''' Both save buttons set this to -1; nothing in this file reads it.
    ''' </summary>
    Dim Verschiebenvorgemerkt As Integer

    ''' <summary>
    ''' Touchscreen-Tastenbelegungs-Ebenendefinition anzeigen.
    ''' </summary>
    Public Sub AktualisierePDAEbenenDefinition()
        ' The three layer lists are rebuilt from scratch, so list index i − 1 always stands for
        ' layer i.
        ComboBox_Sprungebene.Items.Clear()
        ComboBox_Ebenenauswahl.Items.Clear()
        ComboBox_Ebenenauswahl_Teil.Items.Clear()
        ' Reset first, so a link button that no layer claims shows "n/a" and has an empty Tag.
        btn_ebene1.Text = "n/a"
        btn_ebene2.Text = "n/a"
        btn_ebene3.Text = "n/a"
        btn_ebene4.Text = "n/a"
        btn_ebene1.Tag = ""
        btn_ebene2.Tag = ""
        btn_ebene3.Tag = ""
        btn_ebene4.Tag = ""

        For i As Integer = 1 To 200
            ' Entries look like "007 Bar": the zero-padded number keeps entries unique even when
            ' names are empty or repeated.
            ComboBox_Sprungebene.Items.Add(i.ToString("000") & " " & PDAEbenen(i).EbeneName)
            ComboBox_Ebenenauswahl.Items.Add(i.ToString("000") & " " & PDAEbenen(i).EbeneName)
            ComboBox_Ebenenauswahl_Teil.Items.Add(i.ToString("000") & " " & PDAEbenen(i).EbeneName)
            ' Layers are scanned in ascending order, so if two layers claim the same link button,
            ' the higher-numbered one wins.
            Select Case PDAEbenen(i).LinkTaste
                Case 1
                    btn_ebene1.Text = PDAEbenen(i).EbeneName
                    If btn_ebene1.Text = "" Then btn_ebene1.Text = "Ebene " & i.ToString
                    btn_ebene1.Tag = i.ToString
                Case 2
                    btn_ebene2.Text = PDAEbenen(i).EbeneName
                    If btn_ebene2.Text = "" Then btn_ebene2.Text = "Ebene " & i.ToString
                    btn_ebene2.Tag = i.ToString
                Case 3
                    btn_ebene3.Text = PDAEbenen(i).EbeneName
                    If btn_ebene3.Text = "" Then btn_ebene3.Text = "Ebene " & i.ToString
                    btn_ebene3.Tag = i.ToString
                Case 4
                    btn_ebene4.Text = PDAEbenen(i).EbeneName
                    If btn_ebene4.Text = "" Then btn_ebene4.Text = "Ebene " & i.ToString
                    btn_ebene4.Tag = i.ToString
                    button_SchnellEbene4.Text = PDAEbenen(i).EbeneName
                    ' The "T" prefix keeps this button out of the grid drawing, which skips any
                    ' control whose Tag contains "T". The click handler strips it again.
                    button_SchnellEbene4.Tag = "T" & i.ToString
                    If CheckBox_PDAFertig.Checked Then
                        button_SchnellEbene4.Text = "Fertig"
                    End If
            End Select
        Next i
        ' Setting this index raises SelectedIndexChanged, which writes the same value back to the
        ' settings and saves them.
        ComboBox_Ebenenauswahl_Teil.SelectedIndex = My.Settings.PDASplittEbene - 1
    End Sub


    Private Sub PDATouchtaste_Click(sender As Object, e As EventArgs) Handles btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btn10.Click, btn11.Click, btn12.Click, btn13.Click, btn14.Click, btn15.Click, btn16.Click, btn17.Click, btn18.Click
        ' Each grid button carries its key number 1–18 as its Tag.
        AktuellePDATaste = CType(CType(sender, Control).Tag, Integer)
        BefuellePDATouchtastenInfos(AktuellePDATaste)
    End Sub

    Private Sub ComboBox_LinkTaste_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_LinkTaste.SelectionChangeCommitted

    End Sub

    Private Sub btn_xX_Click(sender As Object, e As EventArgs) Handles button_xX.Click
        ' Index 0 is layer 001.
        ComboBox_Ebenenauswahl.SelectedIndex = 0
    End Sub

    Private Sub btn_SchnellEbene4_Click(sender As Object, e As EventArgs) Handles button_SchnellEbene4.Click
        Panel_menue.Visible = False
        If button_SchnellEbene4.Tag.ToString <> "" Then
            ' The prefix is removed case-insensitively, so "T12" gives layer 12 and list index 11.
            Dim tempsTa As String = Replace(button_SchnellEbene4.Tag.ToString, "T", "", , , CompareMethod.Text)
            AktuellePDAEbene = CInt(tempsTa)
            ComboBox_Ebenenauswahl.SelectedIndex = AktuellePDAEbene - 1
        End If
    End Sub

    Private Sub BefuellePDATouchtastenInfos(TANu As Integer)
        ' Example: layer 3, key 5 gives (3 − 1) × 18 + 5 = 41.
        Dim TAstenModulo As Integer = (AktuellePDAEbene - 1) * 18 + TANu
        ComboBox_Tastenart.SelectedIndex = PDAFlexXTasten(TAstenModulo).Funktionsart
        ComboBox_ArtikelAuswahl.Text = PDAFlexXTasten(TAstenModulo).Artikelnummer
        ComboBox_Funktionsauswahl.Text = PDAFlexXTasten(TAstenModulo).Funktionsunterart
        TextBox_Beschriftung.Text = PDAFlexXTasten(TAstenModulo).Tastenbeschriftung
        ' A stored Zielebene of -1 leaves the jump list with no selection.
        ComboBox_Sprungebene.SelectedIndex = PDAFlexXTasten(TAstenModulo).Zielebene
        TextBox_menge.Text = PDAFlexXTasten(TAstenModulo).Menge.ToString
        btn_Tastenfarbe.BackColor = PDAFlexXTasten(TAstenModulo).Farbe
        CheckBox_nurManager.Checked = PDAFlexXTasten(TAstenModulo).nurManager
        ' Only keys 1–16 may be double height. A double key also covers the key two numbers
        ' higher, and keys 17 and 18 have nothing below them.
        If TANu > 0 And TANu < 17 Then
            CheckBox_DoppeltGrosseTasten.Checked = PDAFlexXTasten(TAstenModulo).nurSonderberechtigung2
            CheckBox_DoppeltGrosseTasten.Enabled = True
        Else
            CheckBox_DoppeltGrosseTasten.Checked = False
            CheckBox_DoppeltGrosseTasten.Enabled = False
        End If
        If PDAFlexXTasten(TAstenModulo).Funktionsart = 0 Then TextBox_Artikelnummer.Focus()
    End Sub

    Private Sub SpeichereAenderungenAnPDATasten(TANu As Integer)
        ' The article text is split at the pipe. Example: "4711 | Cola" has the pipe at 6, so LI =
        ' 7. The label becomes Right(text, 11 − 7) = "Cola", and the article becomes
        ' Trim(Left(text, 5)) = "4711". The split assumes exactly one character between the pipe
        ' and the label.
        If InStr(ComboBox_ArtikelAuswahl.Text, "|", CompareMethod.Text) Then
            Dim tempsArt As String = ComboBox_ArtikelAuswahl.Text
            Dim LI As Integer = InStr(ComboBox_ArtikelAuswahl.Text, "|", CompareMethod.Text) + 1
            TextBox_Beschriftung.Text = Microsoft.VisualBasic.Right(ComboBox_ArtikelAuswahl.Text, Microsoft.VisualBasic.Len(ComboBox_ArtikelAuswahl.Text) - LI)
            ComboBox_ArtikelAuswahl.Text = Trim(Microsoft.VisualBasic.Left(tempsArt, LI - 2))
        End If

        Dim TAstenModulo As Integer = (AktuellePDAEbene - 1) * 18 + TANu
        ' EntferneSonderzeichenAusform runs on the whole form before any control value is read
        ' into the record.
        EntferneSonderzeichenAusform(Me)
        'Zuerst setzen wir immer Funktionsart, Zielebene, Beschriftung, ......
        PDAFlexXTasten(TAstenModulo).Funktionsart = ComboBox_Tastenart.SelectedIndex
        PDAFlexXTasten(TAstenModulo).Zielebene = ComboBox_Sprungebene.SelectedIndex
        PDAFlexXTasten(TAstenModulo).Tastenbeschriftung = TextBox_Beschriftung.Text
        ' A quantity that is empty or not numeric is stored as 1, and the box shows it.
        If Not IsNumeric(TextBox_menge.Text) Then TextBox_menge.Text = "1"
        PDAFlexXTasten(TAstenModulo).Menge = CDbl(TextBox_menge.Text)
        PDAFlexXTasten(TAstenModulo).Artikelnummer = ComboBox_ArtikelAuswahl.Text
        ' The article number is cut again at " |", so only the part before it is stored.
        Dim p As Integer = InStr(PDAFlexXTasten(TAstenModulo).Artikelnummer, " |", CompareMethod.Text)
        If p > 0 Then
            PDAFlexXTasten(TAstenModulo).Artikelnummer = Microsoft.VisualBasic.Left(PDAFlexXTasten(TAstenModulo).Artikelnummer, p - 1)
        End If
        PDAFlexXTasten(TAstenModulo).Farbe = btn_Tastenfarbe.BackColor
        PDAFlexXTasten(TAstenModulo).nurManager = CheckBox_nurManager.Checked
        PDAFlexXTasten(TAstenModulo).nurSonderberechtigung2 = CheckBox_DoppeltGrosseTasten.Checked
        ' Only function types 0 and 1 keep a jump layer; every higher type clears it to -1.
        If PDAFlexXTasten(TAstenModulo).Funktionsart > 1 Then PDAFlexXTasten(TAstenModulo).Zielebene = -1
        If PDAFlexXTasten(TAstenModulo).Funktionsart > 1 Then PDAFlexXTasten(TAstenModulo).Menge = 0  ' Menge gilt nur für die Funktionsart 1 (Artikel vom System in den Warenkorb legen)

        PDAFlexXTasten(TAstenModulo).Funktionsunterart = ComboBox_Funktionsauswahl.Text
        ' The grid is redrawn only after the record is updated, so it shows the new values. The
        ' file is then rewritten in full on every save.
        ZeichnePDATouchTasten(AktuellePDAEbene)
        SpeichereTouchscreenTastenPDA()

    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        Verschiebenvorgemerkt = -1
        SpeichereAenderungenAnPDATasten(AktuellePDATaste)
    End Sub

    Public Sub ZeichnePDATouchTasten(ebene As Integer)

        ' basisfeld is the record index just before this layer's first key. Example: layer 2 gives
        ' 18, so its keys are records 19–36.
        Dim basisfeld As Integer = (ebene - 1) * 18
        Dim Touchfeld As Integer = 18
        lbl_ebene.Text = ebene.ToString

        For Each eineTaste As Control In Panel_PDATouchTasten.Controls
            ' Grid keys are matched by position, not by their Tag value. The first tagged control
            ' in the panel's collection gets key 18, the next gets 17, and so on, so the
            ' collection order decides the mapping.
            If eineTaste.Tag.ToString <> "" And InStr(eineTaste.Tag.ToString, "T", CompareMethod.Text) = 0 Then
                If My.Settings.MobileIsSmart Then
                    eineTaste.Width = 135
                Else
                    eineTaste.Width = 137
                End If
                eineTaste.Text = PDAFlexXTasten(basisfeld + Touchfeld).Tastenbeschriftung
                ' A colour that was never set falls back to the theme default: black in smart
                ' mode, white otherwise.
                If PDAFlexXTasten(basisfeld + Touchfeld).Farbe = Nothing Then
                    If My.Settings.MobileIsSmart Then
                        eineTaste.BackColor = Color.Black
                    Else
                        eineTaste.BackColor = Color.White
                    End If
                Else
                    eineTaste.BackColor = PDAFlexXTasten(basisfeld + Touchfeld).Farbe
                End If
                ' A double key takes two rows of height: 86 or 88 instead of 42 or 44.
                If PDAFlexXTasten(basisfeld + Touchfeld).nurSonderberechtigung2 And Touchfeld < 17 Then
                    If My.Settings.MobileIsSmart Then
                        eineTaste.Height = 86
                    Else
                        eineTaste.Height = 88
                    End If
                Else
                    If My.Settings.MobileIsSmart Then
                        eineTaste.Height = 42
                    Else
                        eineTaste.Height = 44
                    End If
                End If
                ' If the key two numbers lower is double, it reaches down over this key, so this
                ' key gets height 0 and disappears.
                If Touchfeld > 2 Then
                    If PDAFlexXTasten(basisfeld + Touchfeld - 2).nurSonderberechtigung2 = True Then eineTaste.Height = 0
                End If
                ' das Textfeld so formatieren, dass man es als Textfeld erkennt.
                If PDAFlexXTasten(basisfeld + Touchfeld).Funktionsunterart = "Textfeld" Then
                    eineTaste.Font = New Drawing.Font("Tahoma", 12, FontStyle.Bold)
                    eineTaste.Width = 274
                Else
                    eineTaste.Font = New Drawing.Font("Tahoma", 8, FontStyle.Regular)
                End If
                ' A text field is 274 wide, two columns. The next-higher key sits beside it and
                ' gets width 0.
                If Touchfeld > 1 Then
                    If PDAFlexXTasten(basisfeld + Touchfeld - 1).Funktionsunterart = "Textfeld" Then eineTaste.Width = 0
                End If
                ' The counter drops only for grid keys, so untagged or "T" controls do not shift
                ' the mapping.
                Touchfeld -= 1
            End If
            ' In smart mode every control in the panel is passed to RoundButton as a Button,
            ' including the ones skipped above.
            If My.Settings.MobileIsSmart = True Then
                RoundButton(CType(eineTaste, Button), eineTaste.Text, "")
            End If
        Next
    End Sub

    Public Sub LadeTouchscreenEbenenPDA()
        ' Slots 0–201 exist; only 1–200 are used.
        ReDim PDAEbenen(201)
        If File.Exists(Path.Combine(FlexX_Datenverzeichnis, "Touch", "PDATouchEbenen.bfpdat")) = False Then
            ' With no file yet, layer 1 is named "Start" and the file is written at once, so the
            ' next start reads it.
            PDAEbenen(1).EbeneName = "Start"
            SpeichereTouchscreenEbenenPDA()
        Else
            Dim fs As New FileStream(Path.Combine(FlexX_Datenverzeichnis, "Touch", "PDATouchEbenen.bfpdat"), FileMode.Open, FileAccess.Read)
            ' The array from the file replaces the one just sized, so its length comes from the
            ' file.
            PDAEbenen = Deserialize(Of PDAEbenenStructure())(fs)
            fs.Dispose()
        End If
    End Sub

    Public Sub LadeTouchscreenTastenPDA()
        ' 200 layers × 18 keys = 3600 records at indices 1–3600.
        ReDim PDAFlexXTasten(3601)
        If File.Exists(Path.Combine(FlexX_Datenverzeichnis, "Touch", "PDATouchTasten.bfpdat")) = False Then
            ErstelleDemoTouchTastenPDA()
            SpeichereTouchscreenTastenPDA()
        Else
            Dim fs As New FileStream(Path.Combine(FlexX_Datenverzeichnis, "Touch", "PDATouchTasten.bfpdat"), FileMode.Open, FileAccess.Read)
            PDAFlexXTasten = Deserialize(Of PDATouchStructure())(fs)
            fs.Dispose()
        End If
    End Sub
    Public Sub SpeichereTouchscreenTastenPDA()
        ' FileMode.Create overwrites any existing file.
        Dim fs As New FileStream(Path.Combine(FlexX_Datenverzeichnis, "Touch", "PDATouchTasten.bfpdat"), FileMode.Create, FileAccess.Write)
        Serialize(fs, PDAFlexXTasten)
        fs.Dispose()
    End Sub

    Public Sub SpeichereTouchscreenEbenenPDA()
        Dim fs As New FileStream(Path.Combine(FlexX_Datenverzeichnis, "Touch", "PDATouchEbenen.bfpdat"), FileMode.Create, FileAccess.Write)
        Serialize(fs, PDAEbenen)
        fs.Dispose()
    End Sub

    Public Sub ErstelleDemoTouchTastenPDA()

        ' Slot 0 is not touched.
        For i As Integer = 1 To 3601
            ' A Zielebene of -1 means no jump layer, which matches what saving stores for function
            ' types above 1.
            PDAFlexXTasten(i).Zielebene = -1
            PDAFlexXTasten(i).Farbe = Color.White
            PDAFlexXTasten(i).Tastenbeschriftung = ""
        Next
    End Sub

    Private Sub btn_loeschen_Click(sender As Object, e As EventArgs) Handles btn_loeschen.Click

        ComboBox_Tastenart.SelectedIndex = 0
        ComboBox_Sprungebene.SelectedIndex = -1
        TextBox_Beschriftung.Text = ""
        TextBox_menge.Text = "1"
        ComboBox_ArtikelAuswahl.Text = ""
        btn_Tastenfarbe.BackColor = Color.White
        CheckBox_nurManager.Checked = False
        CheckBox_DoppeltGrosseTasten.Checked = False
        ComboBox_Funktionsauswahl.Text = ""
        ' Clearing goes through the normal save path, which redraws the grid and rewrites the file
        ' for the current key.
        btn_speichern.PerformClick()

    End Sub

    Private Sub CheckBox_DoppeltGrosseTasten_Click(sender As Object, e As EventArgs) Handles CheckBox_DoppeltGrosseTasten.Click
        ' Toggling double height saves at once, so the grid reflects the new layout without
        ' pressing save.
        btn_speichern_Click(sender, e)
    End Sub

    Private Sub ComboBox_Ebenenauswahl_Teil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Ebenenauswahl_Teil.SelectedIndexChanged
        ' The setting is stored one-based, which undoes the -1 used when it is loaded.
        My.Settings.PDASplittEbene = ComboBox_Ebenenauswahl_Teil.SelectedIndex + 1
        My.Settings.Save()
    End Sub

    Private Sub CheckBox_PDAFertig_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_PDAFertig.CheckedChanged
        My.Settings.ZeigePDAFertig = CheckBox_PDAFertig.Checked
        My.Settings.Save()
        ' The button list is rebuilt so the quick button switches between "Fertig" and the layer
        ' name.
        AktualisierePDAEbenenDefinition()
    End Sub

    Private Sub CheckBox_PDATastenOpfern_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_PDATastenOpfern.CheckedChanged
    End Sub

    Private Sub CheckBox_PDAMehrTastenOpfern_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_PDAMehrTastenOpfern.CheckedChanged
        My.Settings.PDAMehrTastenOpfern = CheckBox_PDAMehrTastenOpfern.Checked
        My.Settings.Save()
        ' The panel is laid out again at once to match the new setting.
        ZeigeHybridansicht()
    End Sub
    Public Sub ZeigeHybridansicht()
        ' Visibility and size come from two separate settings. The height is 129 with the extra
        ' option and 86 without, while the position and width stay the same.
        If My.Settings.PDATastenOpfern Then
            Panel_Hybrid.Visible = True
        Else
            Panel_Hybrid.Visible = False
        End If
        If My.Settings.PDAMehrTastenOpfern Then
            Panel_Hybrid.Height = 129
            Panel_Hybrid.Width = 271
            Panel_Hybrid.Left = 65
            Panel_Hybrid.Top = 114
        Else
            Panel_Hybrid.Height = 86
            Panel_Hybrid.Width = 271
            Panel_Hybrid.Left = 65
            Panel_Hybrid.Top = 114
        End If
    End Sub

    Private Sub btn_LinkTasteSpeichern_Click(sender As Object, e As EventArgs) Handles btn_LinkTasteSpeichern.Click
        Verschiebenvorgemerkt = -1
        ' Only the layer file is written here; key records are untouched.
        SpeichereTouchscreenEbenenPDA()
    End Sub
End Class
