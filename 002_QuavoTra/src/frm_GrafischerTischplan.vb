' Lets the user edit up to five graphical table plans: clicking a preset panel in a draggable
' toolbar creates a table, arrow, plant, chair, structure, image or text element as a child panel,
' which can then be dragged, resized and given a table number. Element data lives in the shared
' TischplanElemente array (slots 1 to 200), and TablePanelArray holds the matching panels; every
' panel and child control stores its slot index in Name so that event handlers can find their
' slot. Selecting a plan loads its element file and rebuilds the panels in edit mode. Saving
' rebuilds them without edit controls, captures the form as a PNG, writes the elements and plan
' metadata, and then restores edit mode. Option Compare Text makes the file's string `=` and
' `Select Case` comparisons case-insensitive.
Option Compare Text
Imports System.IO

Public Class frm_GrafischerTischplan
    ''' <summary>
    ''' Anchor point for the mouse within the dragged control, recorded on mouse down. It is shared
    ''' by toolbar drags and element drags, because only one drag can be active at a time.
    ''' </summary>
    Dim PanelPos As Point
    Dim PanelPos50 As Point
    Dim PanelPos75 As Point
    Dim PanelPos150 As Point
    ''' <summary>
    ''' Shape code chosen in ComboBox_Shape; ZeichneTableShape reads it to pick the preset images (0
    ''' to 2 plain, 3 to 6 arrows, 7/11/12 plants, 8 structure, 9 own image, 10 text, 13 to 16
    ''' chairs).
    ''' </summary>
    Dim TableShape As Integer
    Dim CurrentTableColor As Color = Color.DarkGray
    Dim CurrentBackgroundColor As Color = Color.LightGray
    Dim CurrentFillStyle As Boolean = True
    ''' <summary>
    ''' Slot in TischplanElemente that received the most recently created element; it keeps its
    ''' value when no free slot is found.
    ''' </summary>
    Public AktuellesPanelElement As Integer
    ''' <summary>
    ''' Grid step in pixels for element positions and resize sizes, e.g. a computed X of 347 snaps
    ''' to 340.
    ''' </summary>
    Dim sprungx As Integer = 10
    Dim sprungY As Integer = 10
    ''' <summary>
    ''' Border style restored if writing the plan PNG fails.
    ''' </summary>
    Dim Backup_Borderstyle As FormBorderStyle
    ''' <summary>
    ''' Font family used to render text elements; it falls back to Verdana when a font cannot be
    ''' created from this name.
    ''' </summary>
    Dim FontFuerTextElement As String = "Verdana"

    Private Sub frm_GrafischerTischplan_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' String.Contains is ordinal, so this check stays case-sensitive despite Option Compare
        ' Text. On Windows 11, unless the setting suppresses it, the plan buttons use the system
        ' style and the color button is hidden.
        If My.Computer.Info.OSFullName.Contains("indows 11") And My.Settings.Windows11ButtonsNichtZeigen = False Then
            btn_Plan1.FlatStyle = FlatStyle.System
            btn_Plan2.FlatStyle = FlatStyle.System
            btn_Plan3.FlatStyle = FlatStyle.System
            btn_Plan4.FlatStyle = FlatStyle.System
            btn_Plan5.FlatStyle = FlatStyle.System
            Button_ButtonFarbeAendern.Visible = False
        End If

        ' Covers the same screen area as whichever main window is in use, chosen by
        ' Handelskassenmodus.
        If My.Settings.Handelskassenmodus = 0 Then
            Me.Left = frm_hauptform.Left
            Me.Top = frm_hauptform.Top
            Me.Width = frm_hauptform.Width
            Me.Height = frm_hauptform.Height
        Else
            Me.Left = frm_HandelHauptschirm.Left
            Me.Top = frm_HandelHauptschirm.Top
            Me.Width = frm_HandelHauptschirm.Width
            Me.Height = frm_HandelHauptschirm.Height
        End If

        Me.Text = "TorleVia FlexX PRO - Grafischer Tischplan bearbeiten (" & My.Settings.TouchLayoutName & ")"
        ComboBox_Schriftart.Text = My.Settings.TischplanFont
        ComboBox_Schriftgroesse.Text = My.Settings.TischplanFontSize
        ' Plan labels are always regular weight, so the bold setting is reset on each load.
        My.Settings.TischplanFontBold = False

        Button_ButtonFarbeAendern.BackColor = btn_Plan1.BackColor

        ' CurrentBackgroundColor becomes the text color of every element built later, so it must
        ' be set before any panels are drawn.
        CurrentBackgroundColor = My.Settings.TischPlanHGColor
        Me.BackColor = My.Settings.TischPlanHGColor

        lbl_VG.BackColor = My.Settings.TischPlanVGColor
        CurrentTableColor = My.Settings.TischPlanVGColor

        ComboBox_Shape.SelectedIndex = 0

        ' TischplanLaden must run before Tischplan(1..5) is read below for button colors and
        ' captions.
        TischplanLaden()
        Dim FarbkombisArray() As String
        ' Looks up the default color scheme as a comma-separated list. Each of the first six
        ' entries has its first two characters removed before HEXtoColor turns it into a
        ' quick-pick color; fewer than six entries would fail on the index.
        FarbkombisArray = Split(myColorSchemes(My.Settings.StandardFarbSchema), ",", -1, CompareMethod.Text)
        btn_Color1.BackColor = HEXtoColor(FarbkombisArray(0).Substring(2))
        btn_Color2.BackColor = HEXtoColor(FarbkombisArray(1).Substring(2))
        btn_Color3.BackColor = HEXtoColor(FarbkombisArray(2).Substring(2))
        btn_Color4.BackColor = HEXtoColor(FarbkombisArray(3).Substring(2))
        btn_Color5.BackColor = HEXtoColor(FarbkombisArray(4).Substring(2))
        btn_color6.BackColor = HEXtoColor(FarbkombisArray(5).Substring(2))

        btn_Plan1.BackColor = Tischplan(1).buttonColor
        btn_Plan2.BackColor = Tischplan(2).buttonColor
        btn_Plan3.BackColor = Tischplan(3).buttonColor
        btn_Plan4.BackColor = Tischplan(4).buttonColor
        btn_Plan5.BackColor = Tischplan(5).buttonColor

        btn_Plan1.Text = Tischplan(1).Beschriftung
        btn_Plan2.Text = Tischplan(2).Beschriftung
        btn_Plan3.Text = Tischplan(3).Beschriftung
        btn_Plan4.Text = Tischplan(4).Beschriftung
        btn_Plan5.Text = Tischplan(5).Beschriftung
        Panel_50.BackColor = CurrentTableColor
        Panel_100.BackColor = CurrentTableColor
        Panel_150.BackColor = CurrentTableColor

        ' Positions the toolbar and bottom bar for the new size before the active plan is drawn.
        frm_GrafischerTischplan_Resize(sender, e)
        ' Reopens the plan that was last edited. A value of 0 (no plan chosen yet) is treated as
        ' plan 1, because loading and saving refuse plan 0.
        Select Case AktiverPlanInBearbeitung
            Case 0, 1
                btn_Plan1_Click(sender, e)
            Case 2
                btn_Plan2_Click(sender, e)
            Case 3
                btn_Plan3_Click(sender, e)
            Case 4
                btn_Plan4_Click(sender, e)
            Case 5
                btn_Plan5_Click(sender, e)
        End Select
        Panel_Werkzeugleiste.BringToFront()
    End Sub

    ''' <summary>
    ''' Applies the foreground color from settings to the three preset panels, then writes the
    ''' active plan's elements to its file.
    ''' </summary>
    Sub ZeigeTischPlanFarben()
        CurrentTableColor = My.Settings.TischPlanVGColor
        lbl_VG.BackColor = My.Settings.TischPlanVGColor
        Panel_50.BackColor = CurrentTableColor
        Panel_100.BackColor = CurrentTableColor
        Panel_150.BackColor = CurrentTableColor
        TischplanElementeSpeichern(AktiverPlanInBearbeitung)
    End Sub

    Private Sub lbl_VG_Click(sender As Object, e As EventArgs) Handles lbl_VG.Click

    End Sub

    Private Sub frm_GrafischerTischplan_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Records where in the toolbar (or its title label) the left button went down; the MouseMove
    ''' handler below uses this as the drag anchor.
    ''' </summary>
    Private Sub Panel_Tische_MouseDown(sender As Object, e As MouseEventArgs) Handles lbl_Tischformen.MouseDown, Panel_Werkzeugleiste.MouseDown
        If e.Button = MouseButtons.Left Then
            'Speichert die Startposition des Mauszeigers
            PanelPos = New Point(e.Location)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Drags the toolbar while the left button is held. The new location is the old one shifted by
    ''' the mouse's offset from PanelPos, clamped to at least (5, 50) and at most 6 px from the
    ''' right and 76 px from the bottom of the client area. Example: at (600, 300) with anchor (10,
    ''' 10) and mouse at (40, 25), it moves to (630, 315).
    ''' </summary>
    Private Sub Panel_Tische_MouseMove(sender As Object, e As MouseEventArgs) Handles lbl_Tischformen.MouseMove, Panel_Werkzeugleiste.MouseMove
        Me.Cursor = Cursors.Default
        With Panel_Werkzeugleiste
            .BringToFront()
            If e.Button = MouseButtons.Left Then
                Dim temp = New Point(.Location + e.Location - PanelPos)
                If temp.X > Me.ClientSize.Width - Panel_Werkzeugleiste.Width - 6 Then
                    temp.X = Me.ClientSize.Width - Panel_Werkzeugleiste.Width - 6
                End If
                If temp.Y > Me.ClientSize.Height - Panel_Werkzeugleiste.Height - 76 Then
                    temp.Y = Me.ClientSize.Height - Panel_Werkzeugleiste.Height - 76
                End If
                If temp.Y < 50 Then
                    temp.Y = 50
                End If
                If temp.X < 5 Then
                    temp.X = 5
                End If
                .Location = temp
            Else

            End If
        End With
    End Sub

    ''' <summary>
    ''' Resizes and repositions the three preset panels (small, medium, large) for the chosen shape
    ''' and shows only the inputs that shape needs. Tops are chosen so the bottoms line up at 192:
    ''' 142+50, 92+100 and 42+150 for square presets, and 167+25, 142+50, 117+75 for landscape and
    ''' text presets.
    ''' </summary>
    Private Sub ComboBox_Shape_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Shape.SelectedIndexChanged
        btn_ElementImportieren.Visible = False
        lbl_texteingabe.Visible = False
        TextBox_Texteingabe.Visible = False
        btn_font.Visible = False
        ' Matches the item text literally, so renaming an entry in the combo box disables its
        ' case; an unmatched text keeps the previous TableShape and sizes.
        Select Case ComboBox_Shape.SelectedItem.ToString
            Case "quadratisch"
                TableShape = 0
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150

                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "rechteckig hoch"
                TableShape = 1
                Panel_50.Width = 25
                Panel_50.Height = 50
                Panel_100.Width = 50
                Panel_100.Height = 100
                Panel_150.Width = 75
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "rechteckig quer"
                TableShape = 2
                Panel_50.Width = 50
                Panel_50.Height = 25
                Panel_100.Width = 100
                Panel_100.Height = 50
                Panel_150.Width = 150
                Panel_150.Height = 75
                Panel_50.Top = 167
                Panel_100.Top = 142
                Panel_150.Top = 117
            Case "Pfeil links"
                TableShape = 3
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "Pfeil rechts"
                TableShape = 4
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "Pfeil oben"
                TableShape = 5
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "Pfeil unten"
                TableShape = 6
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "Pflanzen"
                TableShape = 7
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "Pflanzen1"
                TableShape = 11
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "Pflanzen2"
                TableShape = 12
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "Strukturen"
                TableShape = 8
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            ' Own images use only the large preset: the two smaller ones shrink to size 0, and
            ' ZeichneTableShape opens the file dialog to load the image.
            Case "Eigene Elemente"
                TableShape = 9
                Panel_50.Width = 0
                Panel_50.Height = 0
                Panel_100.Width = 0
                Panel_100.Height = 0
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 0
                Panel_100.Top = 0
                Panel_150.Top = 42
                btn_ElementImportieren.Visible = True
            ' Text presets use the landscape sizes and show the text input, which is refilled with
            ' "Text" and focused each time this shape is chosen.
            Case "Text"
                TableShape = 10
                Panel_50.Width = 50
                Panel_50.Height = 25
                Panel_100.Width = 100
                Panel_100.Height = 50
                Panel_150.Width = 150
                Panel_150.Height = 75
                Panel_50.Top = 167
                Panel_100.Top = 142
                Panel_150.Top = 117
                lbl_texteingabe.Visible = True
                btn_font.Visible = True
                TextBox_Texteingabe.Visible = True
                TextBox_Texteingabe.Text = "Text"
                TextBox_Texteingabe.Focus()
            Case "Stuhl links"
                TableShape = 13
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "Stuhl rechts"
                TableShape = 14
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "Stuhl oben"
                TableShape = 15
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
            Case "Stuhl unten"
                TableShape = 16
                Panel_50.Width = 50
                Panel_50.Height = 50
                Panel_100.Width = 100
                Panel_100.Height = 100
                Panel_150.Width = 150
                Panel_150.Height = 150
                Panel_50.Top = 142
                Panel_100.Top = 92
                Panel_150.Top = 42
        End Select
        ' Redraws the preset images for the new shape; for shape 9 this also opens the image
        ' import dialog.
        ZeichneTableShape()
    End Sub


    ''' <summary>
    ''' Sets the appearance of the three preset panels for TableShape. Image shapes get the current
    ''' background color behind a stretched resource image, while plain shapes (0 to 2) and unknown
    ''' codes get a solid table color with no image. New elements copy BackColor and BackgroundImage
    ''' from the clicked preset, so this method decides how they look.
    ''' </summary>
    Sub ZeichneTableShape()
        Panel_50.BackColor = CurrentBackgroundColor
        Panel_100.BackColor = CurrentBackgroundColor
        Panel_150.BackColor = CurrentBackgroundColor

        Panel_50.BackgroundImageLayout = ImageLayout.Stretch
        Panel_100.BackgroundImageLayout = ImageLayout.Stretch
        Panel_150.BackgroundImageLayout = ImageLayout.Stretch

        Select Case TableShape
            Case 3
                Panel_50.BackgroundImage = My.Resources.Pfeil_links
                Panel_100.BackgroundImage = My.Resources.Pfeil_links
                Panel_150.BackgroundImage = My.Resources.Pfeil_links
            Case 4
                Panel_50.BackgroundImage = My.Resources.Pfeil_rechts
                Panel_100.BackgroundImage = My.Resources.Pfeil_rechts
                Panel_150.BackgroundImage = My.Resources.Pfeil_rechts
            Case 5
                Panel_50.BackgroundImage = My.Resources.Pfeil_oben
                Panel_100.BackgroundImage = My.Resources.Pfeil_oben
                Panel_150.BackgroundImage = My.Resources.Pfeil_oben
            Case 6
                Panel_50.BackgroundImage = My.Resources.Pfeil_unten
                Panel_100.BackgroundImage = My.Resources.Pfeil_unten
                Panel_150.BackgroundImage = My.Resources.Pfeil_unten
            Case 7
                Panel_50.BackgroundImage = My.Resources.PFLANZE_01
                Panel_100.BackgroundImage = My.Resources.PFLANZE_02
                Panel_150.BackgroundImage = My.Resources.PFLANZE_03
            Case 11
                Panel_50.BackgroundImage = My.Resources.PFLANZE_04
                Panel_100.BackgroundImage = My.Resources.PFLANZE_05
                Panel_150.BackgroundImage = My.Resources.PFLANZE_06
            Case 12
                Panel_50.BackgroundImage = My.Resources.PFLANZE_07
                Panel_100.BackgroundImage = My.Resources.PFLANZE_08
                Panel_150.BackgroundImage = My.Resources.PFLANZE_09
            Case 8
                Panel_50.BackgroundImage = My.Resources.Struktur1
                Panel_100.BackgroundImage = My.Resources.Struktur2
                Panel_150.BackgroundImage = My.Resources.Struktur3
            Case 13
                Panel_50.BackgroundImage = My.Resources.STUHL_L
                Panel_100.BackgroundImage = My.Resources.STUHL_L
                Panel_150.BackgroundImage = My.Resources.STUHL_L
            Case 15
                Panel_50.BackgroundImage = My.Resources.STUHL_O
                Panel_100.BackgroundImage = My.Resources.STUHL_O
                Panel_150.BackgroundImage = My.Resources.STUHL_O
            Case 14
                Panel_50.BackgroundImage = My.Resources.STUHL_R
                Panel_100.BackgroundImage = My.Resources.STUHL_R
                Panel_150.BackgroundImage = My.Resources.STUHL_R
            Case 16
                Panel_50.BackgroundImage = My.Resources.STUHL_U
                Panel_100.BackgroundImage = My.Resources.STUHL_U
                Panel_150.BackgroundImage = My.Resources.STUHL_U
            ' Clears earlier images so that a cancelled import leaves a plain colored panel;
            ' BildImport then puts the chosen file only on the large preset.
            Case 9
                Panel_50.BackgroundImage = Nothing
                Panel_100.BackgroundImage = Nothing
                Panel_150.BackgroundImage = Nothing
                Panel_50.BackColor = CurrentTableColor
                Panel_100.BackColor = CurrentTableColor
                Panel_150.BackColor = CurrentTableColor
                BildImport()
            ' Renders the typed text into a bitmap that all three presets share; Stretch layout
            ' scales it to each panel's size.
            Case 10
                Dim TextString As String = TextBox_Texteingabe.Text
                ' An empty string would measure zero wide, and a bitmap of zero width cannot be
                ' created, so a single space is used instead.
                If TextString = "" Then TextString = " "
                ' Scratch surface used only to measure the text at 100 points; the final bitmap is
                ' sized from that measurement.
                Dim TEMPBMP As Image = New Bitmap(1000, 300)
                Dim GRAFX1 As Graphics = Graphics.FromImage(TEMPBMP)
                Dim fntText As Font
                ' Font creation fails for families that cannot be used this way; Verdana is then
                ' used and stored for later renders.
                Try
                    fntText = New Font(FontFuerTextElement, 100, FontStyle.Regular)
                Catch
                    MsgBox(FontFuerTextElement & " kann nicht für Textelemente verwendet werden!")
                    fntText = New Font("Verdana", 100, FontStyle.Regular)
                    FontFuerTextElement = "Verdana"
                End Try

                Dim newsize As New SizeF
                newsize = GRAFX1.MeasureString(TextString, fntText)
                ' The measured size is rounded to whole pixels. The bitmap is cleared to the plan
                ' background so the text blends into the plan, and the text is drawn in black with
                ' a 1 px offset.
                Dim drawBMP As Image = New Bitmap(CInt(newsize.Width), CInt(newsize.Height))
                GRAFX1 = Graphics.FromImage(drawBMP)
                GRAFX1.Clear(CurrentBackgroundColor)
                GRAFX1.DrawString(TextString, fntText, New SolidBrush(Color.Black), 1, 1)
                Panel_50.BackgroundImage = drawBMP
                Panel_100.BackgroundImage = drawBMP
                Panel_150.BackgroundImage = drawBMP
            Case Else
                Panel_50.BackgroundImage = Nothing
                Panel_100.BackgroundImage = Nothing
                Panel_150.BackgroundImage = Nothing
                Panel_50.BackColor = CurrentTableColor
                Panel_100.BackColor = CurrentTableColor
                Panel_150.BackColor = CurrentTableColor
        End Select
    End Sub

    Private Sub Panel_50_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel_50.MouseDown
        ErstelleNeuesPanelElement(Panel_50)
    End Sub

    Private Sub Panel_100_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel_100.MouseDown
        ErstelleNeuesPanelElement(Panel_100)
    End Sub

    ''' <summary>
    ''' Creates a new element from the clicked preset. It takes the first inactive slot from 1 to
    ''' 200, records size, color and image in TischplanElemente, places it at (300, 200) and builds
    ''' an edit-mode panel with close, enlarge and shrink buttons and a table number box. Each
    ''' child's Name holds the slot number so the shared handlers can look the slot up. If all 200
    ''' slots are active, the loop leaves AktuellesPanelElement unchanged and that slot is
    ''' overwritten.
    ''' </summary>
    Private Sub ErstelleNeuesPanelElement(sender As Panel)
        Dim CloseButton As Button
        Dim BiggerButton As Button
        Dim SmallerButton As Button
        Dim NummerTextBox As TextBox

        For i As Integer = 1 To 200
            If Not TischplanElemente(i).Aktiv Then
                AktuellesPanelElement = i
                Exit For
            End If
        Next

        TischplanElemente(AktuellesPanelElement).Aktiv = True
        TischplanElemente(AktuellesPanelElement).breite = sender.Width
        TischplanElemente(AktuellesPanelElement).hoehe = sender.Height
        TischplanElemente(AktuellesPanelElement).Color = sender.BackColor
        ' Label text on the element is drawn in the plan background color when panels are rebuilt
        ' in plain mode.
        TischplanElemente(AktuellesPanelElement).TextColor = CurrentBackgroundColor
        TischplanElemente(AktuellesPanelElement).links = 300
        TischplanElemente(AktuellesPanelElement).oben = 200
        TischplanElemente(AktuellesPanelElement).Tischnummer = 0
        TischplanElemente(AktuellesPanelElement).Tischname = ""
        TischplanElemente(AktuellesPanelElement).BackgroundImage = sender.BackgroundImage
        TablePanelArray(AktuellesPanelElement) = New Panel
        With TablePanelArray(AktuellesPanelElement)
            .Width = sender.Width
            .Height = sender.Height
            ' Name holds the slot index as text; handlers convert it back to Integer to find the
            ' element.
            .Name = AktuellesPanelElement
            .Visible = True
            .Location = New Point(300, 200)
            .BorderStyle = BorderStyle.FixedSingle
            .BackColor = sender.BackColor
            .BackgroundImage = TischplanElemente(AktuellesPanelElement).BackgroundImage
            .BackgroundImageLayout = ImageLayout.Stretch
            Me.Controls.Add(TablePanelArray(AktuellesPanelElement))

            ' Only MouseDown and MouseMove are wired here; TischPanelsvollZeichnen also adds
            ' MouseUp when the plan is rebuilt.
            AddHandler .MouseDown, AddressOf PanelElementMouseDown
            AddHandler .MouseMove, AddressOf PanelElementMousemove

            .BringToFront()
        End With

        CloseButton = New Button
        With CloseButton
            ' Buttons are 15 px wide and 14 px apart (x = -1, 13, 27), so they slightly overlap in
            ' the element's top-left corner.
            .Bounds = New Rectangle(-1, -1, 15, 15)
            .Name = AktuellesPanelElement
            .Visible = True
            .ForeColor = Color.Black
            .BackColor = Color.White
            .Text = "x"
            .FlatStyle = FlatStyle.Popup
            TablePanelArray(AktuellesPanelElement).Controls.Add(CloseButton)
            AddHandler .Click, AddressOf TableClosebuttonClick
            .BringToFront()
        End With

        BiggerButton = New Button
        With BiggerButton
            .Bounds = New Rectangle(13, -1, 15, 15)
            .Name = AktuellesPanelElement
            .Visible = True
            .ForeColor = Color.Black
            .BackColor = Color.White
            .Text = "+"
            .FlatStyle = FlatStyle.Popup
            TablePanelArray(AktuellesPanelElement).Controls.Add(BiggerButton)
            AddHandler .Click, AddressOf TableBigerbuttonClick
            .BringToFront()
        End With

        SmallerButton = New Button
        With SmallerButton
            .Bounds = New Rectangle(27, -1, 15, 15)
            .Name = AktuellesPanelElement
            .Visible = True
            .ForeColor = Color.Black
            .BackColor = Color.White
            .Text = "-"
            .FlatStyle = FlatStyle.Popup
            TablePanelArray(AktuellesPanelElement).Controls.Add(SmallerButton)
            AddHandler .Click, AddressOf TableSmallerbuttonClick
            .BringToFront()
        End With


        NummerTextBox = New TextBox
        With NummerTextBox
            ' The number box sits below the button row; MaxLength 4 limits table numbers to 9999.
            .Bounds = New Rectangle(0, 15, 25, 36)
            .Name = AktuellesPanelElement
            .Visible = True
            .Text = TischplanElemente(AktuellesPanelElement).Tischnummer
            .MaxLength = 4
            .ForeColor = Color.Black
            .BackColor = Color.White
            TablePanelArray(AktuellesPanelElement).Controls.Add(NummerTextBox)
            AddHandler .KeyUp, AddressOf TableNumberTextboxKeyUp
            AddHandler .LostFocus, AddressOf TableNumberTextboxLostfocus
            .BringToFront()
        End With
        ' Keeps the toolbar above the new element, which was just brought to the front.
        Panel_Werkzeugleiste.BringToFront()
    End Sub


    Private Sub Panel_150_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel_150.MouseDown
        ErstelleNeuesPanelElement(Panel_150)
    End Sub

    ''' <summary>
    ''' Each plan button sets the active plan, loads that plan's element file and rebuilds the
    ''' panels in edit mode, then shows the plan's caption and button color. Any background image is
    ''' cleared from the form. The five handlers differ only in the plan number.
    ''' </summary>
    Private Sub btn_Plan1_Click(sender As Object, e As EventArgs) Handles btn_Plan1.Click
        AktiverPlanInBearbeitung = 1
        TischplanElementeLaden(AktiverPlanInBearbeitung)
        TischPanelsvollZeichnen()
        txt_Beschriftung.Text = Tischplan(AktiverPlanInBearbeitung).Beschriftung
        Button_ButtonFarbeAendern.BackColor = Tischplan(AktiverPlanInBearbeitung).buttonColor
        Me.BackgroundImage = Nothing
        Panel_Werkzeugleiste.Visible = True
    End Sub

    Private Sub btn_Plan2_Click(sender As Object, e As EventArgs) Handles btn_Plan2.Click
        AktiverPlanInBearbeitung = 2
        TischplanElementeLaden(AktiverPlanInBearbeitung)
        TischPanelsvollZeichnen()
        txt_Beschriftung.Text = Tischplan(AktiverPlanInBearbeitung).Beschriftung
        Button_ButtonFarbeAendern.BackColor = Tischplan(AktiverPlanInBearbeitung).buttonColor
        Me.BackgroundImage = Nothing
        Panel_Werkzeugleiste.Visible = True
    End Sub

    Private Sub btn_Plan3_Click(sender As Object, e As EventArgs) Handles btn_Plan3.Click
        AktiverPlanInBearbeitung = 3
        TischplanElementeLaden(AktiverPlanInBearbeitung)
        TischPanelsvollZeichnen()
        txt_Beschriftung.Text = Tischplan(AktiverPlanInBearbeitung).Beschriftung
        Button_ButtonFarbeAendern.BackColor = Tischplan(AktiverPlanInBearbeitung).buttonColor
        Me.BackgroundImage = Nothing
        Panel_Werkzeugleiste.Visible = True
    End Sub

    Private Sub btn_Plan4_Click(sender As Object, e As EventArgs) Handles btn_Plan4.Click
        AktiverPlanInBearbeitung = 4
        TischplanElementeLaden(AktiverPlanInBearbeitung)
        TischPanelsvollZeichnen()
        txt_Beschriftung.Text = Tischplan(AktiverPlanInBearbeitung).Beschriftung
        Button_ButtonFarbeAendern.BackColor = Tischplan(AktiverPlanInBearbeitung).buttonColor
        Me.BackgroundImage = Nothing
        Panel_Werkzeugleiste.Visible = True
    End Sub

    Private Sub btn_Plan5_Click(sender As Object, e As EventArgs) Handles btn_Plan5.Click
        AktiverPlanInBearbeitung = 5
        TischplanElementeLaden(AktiverPlanInBearbeitung)
        TischPanelsvollZeichnen()
        txt_Beschriftung.Text = Tischplan(AktiverPlanInBearbeitung).Beschriftung
        Button_ButtonFarbeAendern.BackColor = Tischplan(AktiverPlanInBearbeitung).buttonColor
        Me.BackgroundImage = Nothing
        Panel_Werkzeugleiste.Visible = True
    End Sub

    ''' <summary>
    ''' Writes the table number to the element on every key release. Empty or non-numeric text is
    ''' ignored, so the last valid number remains. Values below 1 become 0, meaning "no table". For
    ''' a positive number the display name is copied from Tischliste at that index, e.g. typing 12
    ''' stores Tischliste(12).NameBildschirm.
    ''' </summary>
    Private Sub TableNumberTextboxKeyUp(sender As Object, e As KeyEventArgs)
        Dim TB As TextBox
        TB = sender
        Dim TBname As Integer = -1
        TBname = TB.Name
        ' Controls with a Name below 1 do not belong to an element slot.
        If TBname < 1 Then Exit Sub
        If TB.Text = "" Then Exit Sub
        If Not IsNumeric(TB.Text) Then Exit Sub
        If CInt(TB.Text) < 1 Then TB.Text = "0"
        TischplanElemente(TBname).Tischnummer = CInt(TB.Text)
        If TischplanElemente(TBname).Tischnummer > 0 Then
            TischplanElemente(TBname).Tischname = Tischliste(TischplanElemente(TBname).Tischnummer).NameBildschirm
        Else
            TischplanElemente(TBname).Tischname = ""
        End If

    End Sub

    ''' <summary>
    ''' Only normalizes the box's text to "0" when it is empty, non-numeric or below 1; the
    ''' element's stored number is set only by the KeyUp handler.
    ''' </summary>
    Private Sub TableNumberTextboxLostfocus(sender As Object, e As EventArgs)
        Dim TB As TextBox
        TB = sender
        Dim TBname As Integer = -1
        TBname = TB.Name
        If TBname < 1 Then Exit Sub
        If TB.Text = "" Then TB.Text = "0"
        If Not IsNumeric(TB.Text) Then TB.Text = "0"
        If CInt(TB.Text) < 1 Then TB.Text = "0"
    End Sub


    ''' <summary>
    ''' Finds the element by object identity in TablePanelArray and records the grab point for a
    ''' drag; panels not in the array are ignored.
    ''' </summary>
    Private Sub PanelElementMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim P As Panel
        P = sender
        Dim pname As Integer = -1
        For i As Integer = 1 To 200
            If TablePanelArray(i) Is P Then
                pname = i
                Exit For
            End If
        Next
        If pname < 1 Then Exit Sub


        If e.Button = MouseButtons.Left Then
            'Speichert die Startposition des Mauszeigers
            PanelPos = New Point(e.Location)
        End If

    End Sub


    ''' <summary>
    ''' Moves or resizes an element while the left button is held, and updates the cursor when no
    ''' button is held. Resize mode comes from the cursor set on an earlier buttonless move, so a
    ''' drag that starts near the bottom-right corner resizes and any other drag moves. After either
    ''' branch, the element's size and position are copied back into TischplanElemente so a later
    ''' save keeps them.
    ''' </summary>
    Private Sub PanelElementMousemove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim P As Panel
        P = sender
        Dim pname As Integer = -1
        For i As Integer = 1 To 200
            If TablePanelArray(i) Is P Then
                pname = i
                Exit For
            End If
        Next
        If pname < 1 Then Exit Sub

        Dim TempPanel As Panel
        TempPanel = TablePanelArray(pname)
        TempPanel.BringToFront()
        ' Brings the dragged element above the other elements while keeping the toolbar on top.
        Panel_Werkzeugleiste.BringToFront()

        If e.Button = MouseButtons.Left Then
            If Me.Cursor = Cursors.SizeNWSE Then
                ' Resizing uses the mouse position inside the panel, snapped down to the grid,
                ' with a minimum of 20 px. Example: the mouse at (137, 84) gives a panel of 130 ×
                ' 80.
                TempPanel.Width = e.Location.X - (e.Location.X Mod sprungx)
                TempPanel.Height = e.Location.Y - (e.Location.Y Mod sprungY)

                If TempPanel.Width < 20 Then TempPanel.Width = 20
                If TempPanel.Height < 20 Then TempPanel.Height = 20

            Else
                Dim temp As New Point
                ' The position is snapped to the grid first and then clamped to the same bounds as
                ' the toolbar: at least (5, 50), at most 6 px from the right and 76 px from the
                ' bottom edge. Negative values snap toward zero and are then raised to the
                ' minimum.
                temp = New Point(TempPanel.Location + e.Location - PanelPos)
                Dim temp2 As New Point(temp.X - (temp.X Mod sprungx), temp.Y - (temp.Y Mod sprungY))
                If temp2.X > Me.ClientSize.Width - TempPanel.Width - 6 Then
                    temp2.X = Me.ClientSize.Width - TempPanel.Width - 6
                End If
                If temp2.Y > Me.ClientSize.Height - TempPanel.Height - 76 Then
                    temp2.Y = Me.ClientSize.Height - TempPanel.Height - 76
                End If
                If temp2.Y < 50 Then
                    temp2.Y = 50
                End If
                If temp2.X < 5 Then
                    temp2.X = 5
                End If
                TempPanel.Location = temp2
            End If
            TischplanElemente(pname).breite = TablePanelArray(pname).Width
            TischplanElemente(pname).hoehe = TablePanelArray(pname).Height
            TischplanElemente(pname).oben = TablePanelArray(pname).Top
            TischplanElemente(pname).links = TablePanelArray(pname).Left

        Else

            ' The corner zone is the last 15 px of width and the last 25 px of height, e.g. (90,
            ' 80) in a 100 × 100 panel shows the resize cursor.
            If e.Location.X > TempPanel.Width - 15 And e.Location.Y > TempPanel.Height - 25 Then
                Me.Cursor = Cursors.SizeNWSE
            Else
                Me.Cursor = Cursors.Default
            End If

            TempPanel = Nothing

            TischplanElemente(pname).breite = TablePanelArray(pname).Width
            TischplanElemente(pname).hoehe = TablePanelArray(pname).Height
            TischplanElemente(pname).oben = TablePanelArray(pname).Top
            TischplanElemente(pname).links = TablePanelArray(pname).Left
        End If
    End Sub

    ''' <summary>
    ''' Ends a drag by restoring the default cursor, so the next drag moves the element unless the
    ''' pointer is hovered over the corner again.
    ''' </summary>
    Private Sub PanelElementMouseup(ByVal sender As Object, ByVal e As MouseEventArgs)
        Me.Cursor = Cursors.Default
        Panel_Werkzeugleiste.BringToFront()
    End Sub

    ''' <summary>
    ''' Frees the element's slot so ErstelleNeuesPanelElement can reuse it, clears its stored values
    ''' and disposes its panel along with the child buttons and text box.
    ''' </summary>
    Private Sub TableClosebuttonClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim Button As Button
        Button = sender
        Dim ButtonName As Integer = -1
        ButtonName = Button.Name

        If ButtonName < 1 Then Exit Sub

        TischplanElemente(ButtonName).Aktiv = False
        TischplanElemente(ButtonName).breite = 0
        TischplanElemente(ButtonName).hoehe = 0
        TischplanElemente(ButtonName).Color = CurrentTableColor
        TischplanElemente(ButtonName).links = 0
        TischplanElemente(ButtonName).oben = 0
        TischplanElemente(ButtonName).Tischnummer = 0
        TischplanElemente(ButtonName).Tischname = ""
        TablePanelArray(ButtonName).Dispose()

    End Sub

    ''' <summary>
    ''' Steps an element up through the sizes 50, 100 and 150 and makes it square. Width below 50
    ''' gives 50, exactly 50 gives 100, and anything wider gives 150, so a 60 × 30 element jumps
    ''' straight to 150 × 150.
    ''' </summary>
    Private Sub TableBigerbuttonClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim Button As Button
        Button = sender
        Dim ButtonName As Integer = -1
        ButtonName = Button.Name


        If ButtonName < 1 Then Exit Sub
        Dim NeueGroesse As Integer = 50

        If TablePanelArray(ButtonName).Width > 49 Then NeueGroesse = 100
        If TablePanelArray(ButtonName).Width > 50 Then NeueGroesse = 150

        TablePanelArray(ButtonName).Width = NeueGroesse
        TablePanelArray(ButtonName).Height = NeueGroesse

        TischplanElemente(ButtonName).breite = NeueGroesse
        TischplanElemente(ButtonName).hoehe = NeueGroesse

    End Sub

    ''' <summary>
    ''' Steps an element down: a width up to 100 gives 50 and a wider one gives 100, always square,
    ''' so a 150 element needs two clicks to reach 50.
    ''' </summary>
    Private Sub TableSmallerbuttonClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim Button As Button
        Button = sender
        Dim ButtonName As Integer = -1
        ButtonName = Button.Name

        If ButtonName < 1 Then Exit Sub
        Dim NeueGroesse As Integer

        If TablePanelArray(ButtonName).Width < 101 Then NeueGroesse = 50
        If TablePanelArray(ButtonName).Width > 100 Then NeueGroesse = 100

        TablePanelArray(ButtonName).Width = NeueGroesse
        TablePanelArray(ButtonName).Height = NeueGroesse

        TischplanElemente(ButtonName).breite = NeueGroesse
        TischplanElemente(ButtonName).hoehe = NeueGroesse
    End Sub

    ''' <summary>
    ''' Rebuilds every active element as a plain panel with no edit controls or mouse handlers; used
    ''' before capturing the plan image and for the preview. Existing panels are removed and
    ''' disposed first, so calling this and TischPanelsvollZeichnen in turn never leaves duplicates.
    ''' Only elements with a positive table number get a border and a label.
    ''' </summary>
    Private Sub TischPanelsLeerZeichnen()

        For Panelanzahl = 1 To 200
            If Not IsNothing(TablePanelArray(Panelanzahl)) Then
                Me.Controls.Remove(TablePanelArray(Panelanzahl))
                TablePanelArray(Panelanzahl).Dispose()
            End If

            If TischplanElemente(Panelanzahl).Aktiv Then
                TischplanElemente(Panelanzahl).TextColor = CurrentBackgroundColor
                TablePanelArray(Panelanzahl) = New Panel
                With TablePanelArray(Panelanzahl)
                    .Width = TischplanElemente(Panelanzahl).breite
                    .Height = TischplanElemente(Panelanzahl).hoehe
                    .BackColor = TischplanElemente(Panelanzahl).Color
                    .Name = Panelanzahl
                    .BackgroundImage = TischplanElemente(Panelanzahl).BackgroundImage
                    .BackgroundImageLayout = ImageLayout.Stretch
                    .Visible = True
                    .Location = New Point(TischplanElemente(Panelanzahl).links, TischplanElemente(Panelanzahl).oben)
                    If TischplanElemente(Panelanzahl).Tischnummer > 0 Then
                        .BorderStyle = BorderStyle.FixedSingle
                    Else
                        .BorderStyle = BorderStyle.None
                    End If
                    Me.Controls.Add(TablePanelArray(Panelanzahl))
                    .BringToFront()
                End With

                'Falls es ein normaler Tisch ist der Text hinzufügen
                If TischplanElemente(Panelanzahl).Tischnummer > 0 Then
                    Dim NummerLabel As New Label
                    With NummerLabel
                        .Left = 1
                        .Top = 1
                        .Name = Panelanzahl
                        .Visible = True
                        ' Image elements get a black label (or a transparent one if the checkbox
                        ' is set) so the number stays readable over the picture; plain elements
                        ' keep the label's default back color.
                        If Not IsNothing(TischplanElemente(Panelanzahl).BackgroundImage) Then
                            If CheckBox_TischNummerTransparent.Checked Then
                                .BackColor = Color.Transparent
                            Else
                                .BackColor = Color.Black
                            End If
                        End If

                        .AutoSize = True
                        ' The label shows the table's display name from Tischliste, or the number
                        ' itself when that name is empty.
                        If Tischliste(TischplanElemente(Panelanzahl).Tischnummer).NameBildschirm = "" Then
                            .Text = TischplanElemente(Panelanzahl).Tischnummer
                        Else
                            .Text = Tischliste(TischplanElemente(Panelanzahl).Tischnummer).NameBildschirm
                        End If

                        ' Uses the font chosen in the combo boxes; the size box's LostFocus
                        ' handler keeps its text numeric and at least 4.
                        .Font = New Font(ComboBox_Schriftart.Text, CInt(ComboBox_Schriftgroesse.Text), FontStyle.Regular)
                        .ForeColor = TischplanElemente(Panelanzahl).TextColor
                        TablePanelArray(Panelanzahl).Controls.Add(NummerLabel)
                        .BringToFront()
                    End With
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' After confirmation, empties the active plan. ReDim replaces the array with 201 default
    ''' entries, all inactive. This empty array is saved and reloaded, the panels are rebuilt, and a
    ''' fresh PNG and updated plan metadata are written.
    ''' </summary>
    Private Sub btn_TischplanLoeschen_Click(sender As Object, e As EventArgs) Handles btn_loeschen.Click
        Dim Antwort As Integer = MessageboxSelf("Möchten Sie die aktuellen Tischplanelemente wirklich unwiderbringlich löschen?", "Tischplan löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If Antwort = DialogResult.No Then Exit Sub
        ReDim TischplanElemente(200)
        TischplanElementeSpeichern(AktiverPlanInBearbeitung)
        TischplanElementeLaden(AktiverPlanInBearbeitung)
        TischPanelsvollZeichnen()
        Me.Cursor = Cursors.WaitCursor

        Me.BackgroundImage = Nothing
        Tischplan(AktiverPlanInBearbeitung).BildDateiName = FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\Tischplan" & AktiverPlanInBearbeitung & ".png"
        TischplanAlsBMPSpeichern()
        TischplanSpeichern()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds every active element as an edit-mode panel: bordered, with move, resize and
    ''' mouse-up handlers, close, enlarge and shrink buttons, and a table number box. Any existing
    ''' panel in a slot is removed and disposed first. Called after a plan is loaded, saved, cleared
    ''' or previewed, so the screen always matches TischplanElemente.
    ''' </summary>
    Private Sub TischPanelsvollZeichnen()

        For Panelanzahl = 1 To 200
            If Not IsNothing(TablePanelArray(Panelanzahl)) Then
                Me.Controls.Remove(TablePanelArray(Panelanzahl))
                TablePanelArray(Panelanzahl).Dispose()
            End If
            If TischplanElemente(Panelanzahl).Aktiv Then
                TischplanElemente(Panelanzahl).TextColor = CurrentBackgroundColor
                TablePanelArray(Panelanzahl) = New Panel
                Dim CloseButton As Button
                Dim BiggerButton As Button
                Dim SmallerButton As Button
                Dim NummerTextBox As TextBox
                With TablePanelArray(Panelanzahl)
                    .Width = TischplanElemente(Panelanzahl).breite
                    .Height = TischplanElemente(Panelanzahl).hoehe
                    .BackColor = TischplanElemente(Panelanzahl).Color
                    .Name = Panelanzahl
                    .BackgroundImage = TischplanElemente(Panelanzahl).BackgroundImage
                    .BackgroundImageLayout = ImageLayout.Stretch
                    .Visible = True
                    .Location = New Point(TischplanElemente(Panelanzahl).links, TischplanElemente(Panelanzahl).oben)
                    .BorderStyle = BorderStyle.FixedSingle
                    Me.Controls.Add(TablePanelArray(Panelanzahl))

                    AddHandler .MouseDown, AddressOf PanelElementMouseDown
                    AddHandler .MouseMove, AddressOf PanelElementMousemove
                    AddHandler .MouseUp, AddressOf PanelElementMouseup
                    .BringToFront()
                    ' Forces an immediate repaint so each element appears while the loop is still
                    ' building the others.
                    .Refresh()
                End With

                CloseButton = New Button
                With CloseButton
                    .Bounds = New Rectangle(-1, -1, 15, 15)
                    .Name = Panelanzahl
                    .Visible = True
                    .ForeColor = Color.Black
                    .BackColor = Color.White
                    .Text = "x"
                    .FlatStyle = FlatStyle.Popup
                    TablePanelArray(Panelanzahl).Controls.Add(CloseButton)
                    AddHandler .Click, AddressOf TableClosebuttonClick
                    .BringToFront()
                End With

                BiggerButton = New Button
                With BiggerButton
                    .Bounds = New Rectangle(13, -1, 15, 15)
                    .Name = Panelanzahl
                    .Visible = True
                    .ForeColor = Color.Black
                    .BackColor = Color.White
                    .Text = "+"
                    .FlatStyle = FlatStyle.Popup
                    TablePanelArray(Panelanzahl).Controls.Add(BiggerButton)
                    AddHandler .Click, AddressOf TableBigerbuttonClick
                    .BringToFront()
                End With

                SmallerButton = New Button
                With SmallerButton
                    .Bounds = New Rectangle(27, -1, 15, 15)
                    .Name = Panelanzahl
                    .Visible = True
                    .ForeColor = Color.Black
                    .BackColor = Color.White
                    .Text = "-"
                    .FlatStyle = FlatStyle.Popup
                    TablePanelArray(Panelanzahl).Controls.Add(SmallerButton)
                    AddHandler .Click, AddressOf TableSmallerbuttonClick
                    .BringToFront()
                End With

                NummerTextBox = New TextBox
                With NummerTextBox
                    .Bounds = New Rectangle(0, 15, 25, 36)
                    .Name = Panelanzahl
                    .Visible = True
                    .Text = TischplanElemente(Panelanzahl).Tischnummer
                    .ForeColor = Color.Black
                    .BackColor = Color.White
                    .MaxLength = 4
                    TablePanelArray(Panelanzahl).Controls.Add(NummerTextBox)
                    AddHandler .KeyUp, AddressOf TableNumberTextboxKeyUp
                    AddHandler .LostFocus, AddressOf TableNumberTextboxLostfocus
                    .BringToFront()
                End With

            End If
        Next
    End Sub

    Private Sub Button3_Click_2(sender As Object, e As EventArgs)
        CurrentTableColor = My.Settings.TischPlanVGColor
        lbl_VG.BackColor = My.Settings.TischPlanVGColor
        Panel_50.BackColor = CurrentTableColor
        Panel_100.BackColor = CurrentTableColor
        Panel_150.BackColor = CurrentTableColor

    End Sub

    ''' <summary>
    ''' Keeps the label font size usable: non-numeric text or values below 4 are replaced by 10,
    ''' because TischPanelsLeerZeichnen passes this text to CInt and Font.
    ''' </summary>
    Private Sub ComboBox_Schriftgroesse_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_Schriftgroesse.LostFocus
        If Not IsNumeric(ComboBox_Schriftgroesse.Text) Then ComboBox_Schriftgroesse.Text = "10"
        If CInt(ComboBox_Schriftgroesse.Text) < 4 Then ComboBox_Schriftgroesse.Text = "10"
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frm_TischSetup.ShowDialog()
    End Sub

    Private Sub btn_ElementImportieren_Click(sender As Object, e As EventArgs) Handles btn_ElementImportieren.Click
        BildImport()
    End Sub

    ''' <summary>
    ''' Lets the user choose an image for the large preset. Cancelling, a missing file or an
    ''' extension other than .jpg, .gif, .bmp or .ico leaves the preset as it was; the extension
    ''' test ignores case. The loaded image becomes the BackgroundImage that new elements copy from
    ''' Panel_150.
    ''' </summary>
    Public Sub BildImport()
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.DefaultExt = "*.jpg"
        OpenFileDialog1.Filter = "Alle Dateien (*.*)|*.*|(*.jpg)|*.jpg|(*.gif)|*.gif|(*.bmp)|*.bmp"
        OpenFileDialog1.ShowDialog()
        If Not File.Exists(OpenFileDialog1.FileName) Then Exit Sub
        If Not Strings.Right(OpenFileDialog1.FileName.ToLower, 4) = ".jpg" _
        And Not Strings.Right(OpenFileDialog1.FileName.ToLower, 4) = ".gif" _
        And Not Strings.Right(OpenFileDialog1.FileName.ToLower, 4) = ".bmp" _
        And Not Strings.Right(OpenFileDialog1.FileName.ToLower, 4) = ".ico" _
        Then
            Exit Sub
        End If
        Dim SizeOfFile As Long = My.Computer.FileSystem.GetFileInfo(OpenFileDialog1.FileName).Length
        Panel_150.BackgroundImage = Image.FromFile(OpenFileDialog1.FileName)
    End Sub


    ''' <summary>
    ''' Captures the whole form as the plan's PNG, with the top bar, bottom bar and toolbar hidden
    ''' so only the plan and its elements appear. The old file is deleted before being rewritten. If
    ''' either step throws, a message reports that the file is in use and the elements saved by the
    ''' caller are kept. The bars are shown again in every case.
    ''' </summary>
    Sub TischplanAlsBMPSpeichern()
        Panel_Unten.Visible = False
        panel_oben.Visible = False
        Panel_Werkzeugleiste.Visible = False
        Me.BackgroundImage = Nothing
        Dim FormControl As Control = Me
        Dim width As Integer = FormControl.Width
        Dim height As Integer = FormControl.Height
        Dim bmp As New System.Drawing.Bitmap(width, height)
        ' The rectangle covers the form's full outer size, so any window frame would be drawn too;
        ' btn_speichern removes the border before calling this.
        FormControl.DrawToBitmap(bmp, Rectangle.FromLTRB(0, 0, width, height))
        Try
            System.IO.File.Delete(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\Tischplan" & AktiverPlanInBearbeitung & ".png")
            Using Datei = File.Create(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\Tischplan" & AktiverPlanInBearbeitung & ".png") : bmp.Save(Datei, System.Drawing.Imaging.ImageFormat.Png) : End Using
            bmp.Dispose()
        Catch
            Me.BackgroundImage = Nothing
            Me.FormBorderStyle = Backup_Borderstyle
            MessageboxSelf("Die Datei '" & FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\Tischplan" & AktiverPlanInBearbeitung & ".png' ist noch in Verwendung. Bitte TorleVia FlexX PRO und dann die Erstellung erneut versuchen. Die geänderten Elemente bleiben gespeichert!", "In Verwendung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        Panel_Werkzeugleiste.Visible = True
        Panel_Unten.Visible = True
        panel_oben.Visible = True
    End Sub


    ''' <summary>
    ''' Saves the active plan. The order matters: the border and toolbar go first and the elements
    ''' are rebuilt without edit controls, so the PNG shows the finished plan; the elements and plan
    ''' metadata are saved next; the border and edit-mode panels are restored last. Reordering would
    ''' put buttons and number boxes into the image.
    ''' </summary>
    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        Me.Cursor = Cursors.WaitCursor
        Dim BorderStyleBackup As System.Windows.Forms.FormBorderStyle = Me.FormBorderStyle
        Me.FormBorderStyle = FormBorderStyle.None

        Panel_Werkzeugleiste.Visible = False
        Call TischPanelsLeerZeichnen()
        Me.BackgroundImage = Nothing
        Call TischplanAlsBMPSpeichern()

        TischplanElementeSpeichern(AktiverPlanInBearbeitung)


        Tischplan(AktiverPlanInBearbeitung).BildDateiName = FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\Tischplan" & AktiverPlanInBearbeitung & ".png"


        TischplanSpeichern()
        Me.FormBorderStyle = BorderStyleBackup

        TischPanelsvollZeichnen()
        Panel_Werkzeugleiste.Visible = True
        Me.Cursor = Cursors.Default
        Panel_Werkzeugleiste.BringToFront()

    End Sub

    ''' <summary>
    ''' Writes the whole TischplanElemente array, all 201 entries, to the plan's .bfpdat file,
    ''' overwriting any existing file. Plan 0 is refused with a message, because plan numbers start
    ''' at 1.
    ''' </summary>
    Sub TischplanElementeSpeichern(ByVal Plan As Integer)
        If Plan = 0 Then
            MsgBox("plan ist null")
            Exit Sub
        End If
        Dim myFileStream As New FileStream(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\Tischplan" & Plan.ToString & ".bfpdat", FileMode.Create, FileAccess.Write)
        Serialize(myFileStream, TischplanElemente)
        myFileStream.Dispose()
    End Sub

    ''' <summary>
    ''' Loads a plan's elements. The array is reset to 201 empty entries first, so a plan without a
    ''' file opens empty instead of showing the previous plan's elements. Plan 0 is refused, just as
    ''' in saving.
    ''' </summary>
    Sub TischplanElementeLaden(ByVal Plan As Integer)
        If Plan = 0 Then
            MsgBox("plan ist null")
            Exit Sub
        End If
        ReDim TischplanElemente(200)
        If Not File.Exists(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\Tischplan" & Plan.ToString & ".bfpdat") Then Exit Sub
        Dim myFileStream As New FileStream(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\Tischplan" & Plan.ToString & ".bfpdat", FileMode.Open, FileAccess.Read)
        TischplanElemente = Deserialize(Of TischplanElementeStructure())(myFileStream)
        myFileStream.Dispose()
    End Sub

    ''' <summary>
    ''' Mirrors the caption text onto the active plan's button on every keystroke and stores it in
    ''' Tischplan; it is written to disk when the box loses focus.
    ''' </summary>
    Private Sub txt_Beschriftung_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_Beschriftung.KeyUp
        Select Case AktiverPlanInBearbeitung
            Case 1
                btn_Plan1.Text = txt_Beschriftung.Text
            Case 2
                btn_Plan2.Text = txt_Beschriftung.Text
            Case 3
                btn_Plan3.Text = txt_Beschriftung.Text
            Case 4
                btn_Plan4.Text = txt_Beschriftung.Text
            Case 5
                btn_Plan5.Text = txt_Beschriftung.Text
        End Select
        Tischplan(AktiverPlanInBearbeitung).Beschriftung = txt_Beschriftung.Text
    End Sub

    Private Sub txt_Beschriftung_LostFocus(sender As Object, e As EventArgs) Handles txt_Beschriftung.LostFocus
        TischplanSpeichern()
    End Sub

    ''' <summary>
    ''' Selecting all lets the default "Text" be replaced by simply typing.
    ''' </summary>
    Private Sub TextBox_Texteingabe_GotFocus(sender As Object, e As EventArgs) Handles TextBox_Texteingabe.GotFocus
        TextBox_Texteingabe.SelectAll()
    End Sub

    ''' <summary>
    ''' Re-renders the text preset after each keystroke so the preview follows the input.
    ''' </summary>
    Private Sub TextBox_Texteingabe_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Texteingabe.KeyUp
        ZeichneTableShape()
    End Sub

    ''' <summary>
    ''' Takes the font family from the font dialog and re-renders the text preset; if that family
    ''' cannot be created, ZeichneTableShape reports it and switches back to Verdana.
    ''' </summary>
    Private Sub btn_font_Click(sender As Object, e As EventArgs) Handles btn_font.Click
        FontDialog1.ShowEffects = True

        FontDialog1.AllowScriptChange = False
        FontDialog1.AllowVectorFonts = False

        Try
            FontDialog1.ShowDialog()
            FontFuerTextElement = FontDialog1.Font.Name
        Catch
            MsgBox(FontDialog1.Font.Name & " kann nicht für Textelemente verwendet werden!")
        End Try
        ZeichneTableShape()
    End Sub


    ''' <summary>
    ''' Docks the toolbar 20 px from the right and 100 px above the bottom of the client area,
    ''' places the bottom bar 71 px above the bottom edge and stretches both bars 2 px wider than
    ''' the client area. Element positions are not adjusted.
    ''' </summary>
    Private Sub frm_GrafischerTischplan_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Panel_Werkzeugleiste.Left = Me.ClientSize.Width - Panel_Werkzeugleiste.Width - 20
        Panel_Werkzeugleiste.Top = Me.ClientSize.Height - Panel_Werkzeugleiste.Height - 100
        Panel_50.BackColor = CurrentTableColor
        Panel_100.BackColor = CurrentTableColor
        Panel_150.BackColor = CurrentTableColor
        Panel_Unten.Top = Me.ClientSize.Height - 71
        Panel_Unten.Width = Me.ClientSize.Width + 2
        panel_oben.Width = Me.ClientSize.Width + 2
        Panel_Werkzeugleiste.BringToFront()
    End Sub

    Private Sub frm_GrafischerTischplan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub ComboBox_Touchlayout_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Sets the active plan's button color. Cancelling the dialog leaves ColorDialog1.Color at the
    ''' current color, so nothing visibly changes. The plan metadata and the active plan's elements
    ''' are saved, and all five plan buttons are refreshed from Tischplan.
    ''' </summary>
    Private Sub Button_ButtonFarbeAendern_Click(sender As Object, e As EventArgs) Handles Button_ButtonFarbeAendern.Click
        ColorDialog1.Color = Button_ButtonFarbeAendern.BackColor
        ColorDialog1.AllowFullOpen = True
        ColorDialog1.FullOpen = True
        ColorDialog1.ShowDialog()

        Button_ButtonFarbeAendern.BackColor = ColorDialog1.Color
        Tischplan(AktiverPlanInBearbeitung).buttonColor = ColorDialog1.Color

        TischplanSpeichern()

        btn_Plan1.BackColor = Tischplan(1).buttonColor
        btn_Plan2.BackColor = Tischplan(2).buttonColor
        btn_Plan3.BackColor = Tischplan(3).buttonColor
        btn_Plan4.BackColor = Tischplan(4).buttonColor
        btn_Plan5.BackColor = Tischplan(5).buttonColor

        btn_Plan1.Text = Tischplan(1).Beschriftung
        btn_Plan2.Text = Tischplan(2).Beschriftung
        btn_Plan3.Text = Tischplan(3).Beschriftung
        btn_Plan4.Text = Tischplan(4).Beschriftung
        btn_Plan5.Text = Tischplan(5).Beschriftung

        TischplanElementeSpeichern(AktiverPlanInBearbeitung)


    End Sub

    ''' <summary>
    ''' Shows the plan without edit controls or the toolbar for ten countdown steps on the button
    ''' (10 down to 1, one Warte(0.5) each). The top and bottom bars are disabled meanwhile, and
    ''' edit mode is restored afterwards.
    ''' </summary>
    Private Sub Button_Vorschau_Click(sender As Object, e As EventArgs) Handles Button_Vorschau.Click
        Me.Cursor = Cursors.WaitCursor
        Panel_Werkzeugleiste.Visible = False
        Call TischPanelsLeerZeichnen()
        Me.BackgroundImage = Nothing

        Panel_Unten.Enabled = False
        panel_oben.Enabled = False

        For i As Integer = 10 To 1 Step -1
            Button_Vorschau.Text = i.ToString
            Warte(0.5)
        Next
        Button_Vorschau.Text = "Vorschau"

        Panel_Unten.Enabled = True
        panel_oben.Enabled = True
        Call TischPanelsvollZeichnen()
        Panel_Werkzeugleiste.Visible = True
        Me.Cursor = Cursors.Default
        Panel_Werkzeugleiste.BringToFront()
    End Sub


    Private Sub Panel_150_Paint(sender As Object, e As PaintEventArgs) Handles Panel_150.Paint

    End Sub

    Private Sub Panel_Werkzeugleiste_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Werkzeugleiste.Paint

    End Sub

    ''' <summary>
    ''' Lets the user choose a custom foreground color. It is saved to settings and applied to the
    ''' presets, and the active plan's elements are saved too.
    ''' </summary>
    Private Sub btn_ColorStandard_Click(sender As Object, e As EventArgs) Handles btn_ColorStandard.Click

        ColorDialog1.Color = lbl_VG.BackColor
        ColorDialog1.AllowFullOpen = True
        ColorDialog1.FullOpen = True
        ColorDialog1.ShowDialog()
        My.Settings.TischPlanVGColor = ColorDialog1.Color
        My.Settings.Save()
        ZeigeTischPlanFarben()
    End Sub

    ''' <summary>
    ''' Shared by all six quick-pick buttons: the clicked button's color becomes the stored
    ''' foreground color, as with the custom picker.
    ''' </summary>
    Private Sub btn_Color1_Click(sender As Object, e As EventArgs) Handles btn_Color5.Click, btn_Color4.Click, btn_Color3.Click, btn_Color2.Click, btn_Color1.Click, btn_color6.Click
        My.Settings.TischPlanVGColor = CType(sender, Button).BackColor
        My.Settings.Save()
        ZeigeTischPlanFarben()
    End Sub

    ''' <summary>
    ''' Stores a new plan background color in settings and paints the form with it. Elements built
    ''' afterwards still use CurrentBackgroundColor, which is read from settings only when the form
    ''' loads.
    ''' </summary>
    Private Sub HintergrundfarbeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HintergrundfarbeToolStripMenuItem.Click
        ColorDialog1.Color = My.Settings.TischPlanHGColor
        ColorDialog1.AllowFullOpen = True
        ColorDialog1.FullOpen = True
        ColorDialog1.ShowDialog()
        My.Settings.TischPlanHGColor = ColorDialog1.Color
        My.Settings.Save()
        Me.BackColor = My.Settings.TischPlanHGColor
    End Sub

End Class
