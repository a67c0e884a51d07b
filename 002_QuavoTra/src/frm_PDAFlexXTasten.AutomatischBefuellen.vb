' Generates and edits the PDA touch key layout of the form. A button handler rebuilds every level
' from the article groups, articles and payment methods, writes the result into the shared
' PDAFlexXTasten and PDAEbenen arrays, saves them and reloads the form. Keys are addressed
' linearly with 18 slots per level, so slot s of level n sits at index (n - 1) * 18 + s, and
' right-click swapping of two keys uses the same formula. Two checkbox settings reserve leading
' slots on each level, and the device type toggle decides whether those settings are offered or
' forced. Option Compare Text makes the string comparisons below case-insensitive, including the
' confirmation code and the group name match.
Option Compare Text

Partial Public Class frm_PDAFlexXTasten
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two confirmations guard the rebuild: a Yes/No warning and a typed code. Any other answer,
    ''' including an empty or cancelled input, leaves the layout untouched.
    ''' </summary>
    Private Sub btn_automatischbefuellen_Click(sender As Object, e As EventArgs) Handles btn_automatischbefuellen.Click
        Dim resVal As DialogResult
        resVal = MessageboxSelf("Möchten Sie die PDA FlexX Tasten wirklich automatisch auf Basis der Artikelgruppendefinitionen befüllen lassen?" & vbNewLine _
                                & "Damit werden alle Touchebenen und Tasten überschrieben!", "FlexX Tasten löschen und automatisch befüllen", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If resVal = DialogResult.No Then Exit Sub

        Dim QuellMessagetext As String = InputboxSelf("Geben Sie als Sicherheitsbestätigung den Code '124578' ein!", "Sicherheitsabfrage FlexX Tasten automatisiert befüllen", "", False)

        If QuellMessagetext <> "124578" Then Exit Sub
        ' The change-log entry is written as soon as the code matches, so it is recorded even if
        ' the user later declines the group-count question.
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Touchtasten PDA automatisch befüllt", "", 0)

        Dim i As Integer

        Dim anzahlsprungebenenAErt, SprungEbeneTasteStart As Integer
        ' By default the jump keys sit on level 1 in slots 1 to 18.
        SprungEbeneTasteStart = 1
        anzahlsprungebenenAErt = 18

        ' Each option moves the first usable slot and shrinks the jump-key count so the last jump
        ' key stays in slot 18: start 5 with 14 keys gives slots 5 to 18, and start 7 with 12 keys
        ' gives 7 to 18. The second block runs after the first, so it wins when both are checked.
        If CheckBox_PDATastenOpfern.Checked = True Then
            anzahlsprungebenenAErt = 14
            SprungEbeneTasteStart = 5
        End If

        If CheckBox_PDAMehrTastenOpfern.Checked = True Then
            anzahlsprungebenenAErt = 12
            SprungEbeneTasteStart = 7
        End If

        NochmalStart = True
        LadeArtikelgruppen()

        ' Index 0 is never filled. Groups are read from 1 to MaxArtikelGruppenEver, and the loop
        ' copies each group's name and hide flag from Artikelgruppen.
        ReDim Flexxtastenautomatisch_Artikelgruppen(MaxArtikelGruppenEver)

        Dim AnzahlgefuellterArtikelgruppen As Integer
        AnzahlgefuellterArtikelgruppen = 0

        For i = 1 To MaxArtikelGruppenEver
            Flexxtastenautomatisch_Artikelgruppen(i).Name = Artikelgruppen(i).Name
            Flexxtastenautomatisch_Artikelgruppen(i).Anzahltasten = 0
            Flexxtastenautomatisch_Artikelgruppen(i).intouchausblenden = Artikelgruppen(i).intouchausblenden

            If Artikelgruppen(i).Name <> "" Then
                AnzahlgefuellterArtikelgruppen = AnzahlgefuellterArtikelgruppen + 1
            End If

        Next

        ' This counts every named group, hidden ones included, while the jump-key limit below is
        ' checked against the free jump-key slots.
        If AnzahlgefuellterArtikelgruppen > anzahlsprungebenenAErt Then

            Dim resValA As DialogResult
            resValA = MessageboxSelf("Sie haben " & AnzahlgefuellterArtikelgruppen.ToString & " Artikelgruppen, jedoch nur " & anzahlsprungebenenAErt.ToString & " Tasten zur Verfügung. Es werden daher nur die ersten " & anzahlsprungebenenAErt.ToString & " aktiven Artikelgruppen als Sprungebenen erstellt!" & vbNewLine _
                & "Möchten Sie das machen?", "Nicht genügend Tasten für automatische Befüllung", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' Answering No here exits before any file is deleted.
            If resValA = DialogResult.No Then Exit Sub


        End If


        ' Removes every file matching PDATouch*.bfpdat in the layout's Touch folder and all its
        ' subfolders. This happens before the article, key and level data are loaded and the level
        ' definition is updated.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(System.IO.Path.Combine(FlexX_Datenverzeichnis, "Touch" & My.Settings.TouchLayout), FileIO.SearchOption.SearchAllSubDirectories, "PDATouch*.bfpdat")
            System.IO.File.Delete(foundFile)
        Next

        LadeArtikelDatenbank(0, "")

        LadeTouchscreenTastenPDA()
        LadeTouchscreenEbenenPDA()
        AktualisierePDAEbenenDefinition()

        ' AktuelleSprungebene counts levels and is capped at 198. AktuelleSprungtaste walks the
        ' jump-key slots on level 1, and MaxReihenposition is the next free slot on the level
        ' being filled.
        Dim AktuelleSprungebene As Integer
        AktuelleSprungebene = 1
        Dim AktuelleSprungtaste As Integer
        AktuelleSprungtaste = SprungEbeneTasteStart
        Dim MaxReihenposition As Integer
        MaxReihenposition = SprungEbeneTasteStart
        Dim IstPDATastenPos, AktuelleKategorieebene As Integer
        AktuelleKategorieebene = 0

        ' Index 0 stays unused. AktuelleKategorieebene cycles from 1 to 6, so the seventh visible
        ' group reuses the first color.
        Dim AutomistsvorgegebeneFarbewerte(6) As Color
        AutomistsvorgegebeneFarbewerte(1) = ColorTranslator.FromOle(RGB(255, 192, 192))
        AutomistsvorgegebeneFarbewerte(2) = ColorTranslator.FromOle(RGB(192, 255, 192))
        AutomistsvorgegebeneFarbewerte(3) = ColorTranslator.FromOle(RGB(255, 255, 192))
        AutomistsvorgegebeneFarbewerte(4) = ColorTranslator.FromOle(RGB(192, 192, 255))
        AutomistsvorgegebeneFarbewerte(5) = Color.White
        AutomistsvorgegebeneFarbewerte(6) = Color.LightGray

        Dim GruppenIndex As Integer

        ' Sprungebenen - Kategorien definieren
        For GruppenIndex = 1 To MaxArtikelGruppenEver

            ' Every group index is visited, so gaps between named groups are skipped here.
            If Flexxtastenautomatisch_Artikelgruppen(GruppenIndex).Name <> "" And Flexxtastenautomatisch_Artikelgruppen(GruppenIndex).intouchausblenden = False Then

                AktuelleKategorieebene = AktuelleKategorieebene + 1
                If AktuelleKategorieebene > 6 Then AktuelleKategorieebene = 1

                ' Sprungtasten füllen
                If AktuelleSprungtaste < SprungEbeneTasteStart + anzahlsprungebenenAErt Then
                    PDAFlexXTasten(AktuelleSprungtaste).Tastenbeschriftung = Flexxtastenautomatisch_Artikelgruppen(GruppenIndex).Name
                    PDAFlexXTasten(AktuelleSprungtaste).Funktionsart = 1
                    ' Zielebene takes the level counter before the increment that follows, while
                    ' the group name goes to the incremented level. The >>> key uses the same
                    ' order.
                    PDAFlexXTasten(AktuelleSprungtaste).Zielebene = AktuelleSprungebene
                    PDAFlexXTasten(AktuelleSprungtaste).Farbe = AutomistsvorgegebeneFarbewerte(AktuelleKategorieebene)
                    AktuelleSprungtaste = AktuelleSprungtaste + 1
                End If

                ' The first visible group therefore fills level 2, because level 1 holds the jump
                ' keys.
                If AktuelleSprungebene < 198 Then AktuelleSprungebene = AktuelleSprungebene + 1

                MaxReihenposition = SprungEbeneTasteStart
                PDAEbenen(AktuelleSprungebene).EbeneName = Flexxtastenautomatisch_Artikelgruppen(GruppenIndex).Name

                ' Artikel aus dieser Kategorie definieren
                For i = 1 To MaxArtikelAnzahlLoaded
                    ' Articles are matched to the group by name, case-insensitively, in
                    ' Artikelliste order.
                    If Artikelliste(i).Artikelgruppe = Flexxtastenautomatisch_Artikelgruppen(GruppenIndex).Name Then

                        ' 18 Artikel gefüllt, nun auf >>> gehen
                        If MaxReihenposition = 18 Then
                            ' The check runs before placing, so articles use slots start to 17 and
                            ' slot 18 of the level becomes >>>. With start 1, 17 articles fit on
                            ' level 2; the 18th puts >>> at index (2 - 1) * 18 + 18 = 36 and
                            ' itself goes to slot 1 of level 3, index 37. With start 5, 13
                            ' articles fit per level.
                            IstPDATastenPos = (AktuelleSprungebene - 1) * 18 + 18
                            PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = ">>>"
                            PDAFlexXTasten(IstPDATastenPos).Funktionsart = 1
                            PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(AktuelleKategorieebene)
                            PDAFlexXTasten(IstPDATastenPos).Zielebene = AktuelleSprungebene
                            If AktuelleSprungebene < 198 Then AktuelleSprungebene = AktuelleSprungebene + 1
                            MaxReihenposition = SprungEbeneTasteStart
                            PDAEbenen(AktuelleSprungebene).EbeneName = Flexxtastenautomatisch_Artikelgruppen(GruppenIndex).Name

                        End If

                        ' Artikelpunkt erzeugen

                        IstPDATastenPos = (AktuelleSprungebene - 1) * 18 + MaxReihenposition
                        ' Article keys carry Funktionsart 0 and the article number. Their position
                        ' is the level base plus the current slot.
                        PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = Artikelliste(i).Artikelbezeichnung
                        PDAFlexXTasten(IstPDATastenPos).Funktionsart = 0
                        PDAFlexXTasten(IstPDATastenPos).Artikelnummer = Artikelliste(i).Artikelnummer
                        PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(AktuelleKategorieebene)
                        MaxReihenposition = MaxReihenposition + 1

                    End If
                Next

            End If
        Next

        ' Level 198 is named and stored as the split level in the settings. The cap in the article
        ' loop keeps the level counter from passing this number.
        PDAEbenen(198).EbeneName = "Abrechnung"
        My.Settings.PDASplittEbene = 198
        My.Settings.Save()

        ' Funktionen in der Abrechnungsebene 198
        IstPDATastenPos = (198 - 1) * 18 + SprungEbeneTasteStart
        ' The first usable slot of level 198 gets Tisch Splitten; with start 1 that is index 197 *
        ' 18 + 1 = 3547.
        PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = "Tisch Splitten"
        PDAFlexXTasten(IstPDATastenPos).Funktionsart = 2
        PDAFlexXTasten(IstPDATastenPos).Funktionsunterart = "Tisch Splitten"
        PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(3)
        IstPDATastenPos = IstPDATastenPos + 1

        ' Zahlungsarten nun eintragen in PDa Tastatur
        AktuelleKategorieebene = 0

        LadeZahlungsarten()

        Dim AktuellerZahlungsartenIndex As Integer
        AktuellerZahlungsartenIndex = 1
        For i = 1 To MaxZahlungsartenAnzahl
            ' Payment keys continue from the slot after Tisch Splitten. With start 1, slots 2 to
            ' 18 give room for 17 named methods; with start 7, only 11. Unnamed entries are
            ' skipped without using a slot.
            If Zahlungsarten(i).Bezeichnung <> "" AndAlso IstPDATastenPos <= 198 * 18 Then
                AktuelleKategorieebene = AktuelleKategorieebene + 1
                If AktuelleKategorieebene > 6 Then AktuelleKategorieebene = 1

                PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = Zahlungsarten(i).Bezeichnung
                PDAFlexXTasten(IstPDATastenPos).Funktionsart = 3
                ' Funktionsunterart prefixes the method index, padded to three digits after a
                ' literal Z. For example, i = 3 gives "Z003 " followed by the name.
                PDAFlexXTasten(IstPDATastenPos).Funktionsunterart = Format(i, "Z000 ") & Zahlungsarten(i).Bezeichnung

                PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(AktuelleKategorieebene)
                ' Positions keep counting linearly and stop at the last of the 18 slots of level
                ' 198.
                IstPDATastenPos = IstPDATastenPos + 1
            End If
        Next

        ' Funktionsebene 200
        PDAEbenen(200).EbeneName = "FlexX Funktionen"
        ' Seven function keys follow, one slot each, from the first usable slot of level 200. With
        ' start 7 they occupy slots 7 to 13, so they fit for every start value used here.
        IstPDATastenPos = (200 - 1) * 18 + SprungEbeneTasteStart

        'Preis ändern
        PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = "Preis ändern"
        PDAFlexXTasten(IstPDATastenPos).Funktionsunterart = "Preis ändern"
        PDAFlexXTasten(IstPDATastenPos).Funktionsart = 2
        PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(1)
        IstPDATastenPos = IstPDATastenPos + 1

        'Barcodescanner
        PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = "Barcodescanner"
        PDAFlexXTasten(IstPDATastenPos).Funktionsunterart = "Barcodescanner"
        PDAFlexXTasten(IstPDATastenPos).Funktionsart = 2
        PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(2)
        IstPDATastenPos = IstPDATastenPos + 1

        'Allergiker Artikelsuche
        PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = "Allergiker Artikelsuche"
        PDAFlexXTasten(IstPDATastenPos).Funktionsunterart = "Allergiker Artikelsuche"
        PDAFlexXTasten(IstPDATastenPos).Funktionsart = 2
        PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(3)
        IstPDATastenPos = IstPDATastenPos + 1

        'Ferndisplay Abruf
        PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = "Ferndisplay Abruf"
        PDAFlexXTasten(IstPDATastenPos).Funktionsunterart = "Ferndisplay Abruf"
        PDAFlexXTasten(IstPDATastenPos).Funktionsart = 2
        PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(4)
        IstPDATastenPos = IstPDATastenPos + 1

        'Normalpreis
        PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = "Normalpreis"
        PDAFlexXTasten(IstPDATastenPos).Funktionsunterart = "Normalpreis"
        PDAFlexXTasten(IstPDATastenPos).Funktionsart = 2
        PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(5)
        IstPDATastenPos = IstPDATastenPos + 1

        'Zimmerinfo
        PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = "Zimmerinfo"
        PDAFlexXTasten(IstPDATastenPos).Funktionsunterart = "Zimmerinfo"
        PDAFlexXTasten(IstPDATastenPos).Funktionsart = 2
        PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(6)
        IstPDATastenPos = IstPDATastenPos + 1

        'Abbrechen
        PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = "Abbrechen"
        PDAFlexXTasten(IstPDATastenPos).Funktionsunterart = "Abbrechen"
        PDAFlexXTasten(IstPDATastenPos).Funktionsart = 2
        PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(6)
        IstPDATastenPos = IstPDATastenPos + 1

        'Tisch Splitten
        PDAFlexXTasten(IstPDATastenPos).Tastenbeschriftung = "Tisch Splitten"
        PDAFlexXTasten(IstPDATastenPos).Funktionsunterart = "Tisch Splitten"
        PDAFlexXTasten(IstPDATastenPos).Funktionsart = 2
        PDAFlexXTasten(IstPDATastenPos).Farbe = AutomistsvorgegebeneFarbewerte(3)


        ' Standardebenen verlinken

        'Startebene
        PDAEbenen(1).LinkTaste = 1
        ' Levels 1, 198, 199 and 200 receive LinkTaste values 1 to 4. Level 199 gets no keys in
        ' this method, only the name "..".
        PDAEbenen(1).EbeneName = "Start"

        'Splittebene
        PDAEbenen(198).LinkTaste = 2

        'Zurückebene
        PDAEbenen(199).LinkTaste = 3
        PDAEbenen(199).EbeneName = ".."

        'Funktionsebene
        PDAEbenen(200).LinkTaste = 4

        ' Levels and keys are saved first, then the settings. The Load handler is then rerun with
        ' the same arguments to refresh the form.
        SpeichereTouchscreenEbenenPDA()

        SpeichereTouchscreenTastenPDA()

        My.Settings.Save()

        frm_PDAFlexXTasten_Load(sender, e)

    End Sub

    ''' <summary>
    ''' Right-click moves keys in two steps. The first click marks the key's absolute index in
    ''' Verschiebenvorgemerkt, where -1 means nothing is marked, and colors the key red; the second
    ''' click swaps the marked and clicked entries. Because the mark is an absolute index, the
    ''' second click may be on another level. Any other button cancels a pending mark.
    ''' </summary>
    Private Sub btn1_MouseDown(sender As Object, e As MouseEventArgs) Handles btn2.MouseDown, btn1.MouseDown,
            btn18.MouseDown, btn17.MouseDown, btn16.MouseDown, btn15.MouseDown, btn14.MouseDown, btn13.MouseDown, btn12.MouseDown,
            btn11.MouseDown, btn10.MouseDown, btn9.MouseDown, btn8.MouseDown, btn7.MouseDown, btn6.MouseDown, btn5.MouseDown, btn4.MouseDown, btn3.MouseDown


        If e.Button = MouseButtons.Right Then
            ' Aktion starten - Rechte Maustaste gedrückt - Tasten verschieben
            If Verschiebenvorgemerkt > -1 Then
                Dim temppdata(1) As PDATouchStructure

                ' The button's Tag is read as the slot number and added to the current level base;
                ' for example, Tag 4 on level 3 is index 2 * 18 + 4 = 40.
                temppdata(1) = PDAFlexXTasten((AktuellePDAEbene - 1) * 18 + CInt(CType(sender, Control).Tag))

                PDAFlexXTasten((AktuellePDAEbene - 1) * 18 + CInt(CType(sender, Control).Tag)) = PDAFlexXTasten(Verschiebenvorgemerkt)
                PDAFlexXTasten(Verschiebenvorgemerkt) = temppdata(1)


                ' Redrawing the level restores the normal color of the key that was marked red.
                ZeichnePDATouchTasten(AktuellePDAEbene)
                Verschiebenvorgemerkt = -1

                Me.Cursor = Cursors.Default

            Else
                Verschiebenvorgemerkt = (AktuellePDAEbene - 1) * 18 + CInt(CType(sender, Control).Tag)
                CType(sender, Control).BackColor = Color.Red
                Me.Cursor = Cursors.NoMove2D

            End If
        Else
            If Verschiebenvorgemerkt > -1 Then
                'wenn Aktion vorgemerkt - diese abbrechen!
                ZeichnePDATouchTasten(AktuellePDAEbene)
                Verschiebenvorgemerkt = -1

            End If


        End If

    End Sub


    Private Sub GroupBox_Tastendefinition_MouseMove(sender As Object, e As MouseEventArgs)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Panel_Grundeinstellungen_MouseMove(sender As Object, e As MouseEventArgs)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Persists the option. The second option is only enabled while this one is checked, and
    ''' unchecking this one also clears and stores the second, since the auto-fill reads both
    ''' checkboxes.
    ''' </summary>
    Private Sub CheckBox_PDATastenOpfern_Click(sender As Object, e As EventArgs) Handles CheckBox_PDATastenOpfern.Click
        My.Settings.PDATastenOpfern = CheckBox_PDATastenOpfern.Checked

        If CheckBox_PDATastenOpfern.Checked = True Then
            CheckBox_PDAMehrTastenOpfern.Enabled = True
        Else
            CheckBox_PDAMehrTastenOpfern.Enabled = False
            CheckBox_PDAMehrTastenOpfern.Checked = False
            My.Settings.PDAMehrTastenOpfern = False
        End If

        My.Settings.Save()
        ZeigeHybridansicht()
    End Sub

    Private Sub Farbpanel7_Paint(sender As Object, e As PaintEventArgs) Handles Farbpanel7.Paint
    End Sub


    ''' <summary>
    ''' Applies the device type from MobileIsSmart to colors, panels and the two slot options. Smart
    ''' mode forces both options off and hides them, so auto-fill then uses slots 1 to 18 for jump
    ''' keys. The other mode forces the first option on and the second off, giving start 5 and 14
    ''' jump keys. Settings are changed here but not saved; Label_DeviceType_Click saves after
    ''' calling this.
    ''' </summary>
    Public Sub SetMobileDeviceTypeOptions()


        If My.Settings.MobileIsSmart Then
            btn_menue.BackColor = Color.LimeGreen
            button_Gebuchtes.BackColor = Color.Orange
            button_SchnellEbene4.BackColor = Color.LimeGreen
            Button_Aenderungen.BackColor = Color.DodgerBlue
            button_xX.BackColor = Color.Black

            btn_menue.ForeColor = Color.White
            button_Gebuchtes.ForeColor = Color.White
            button_SchnellEbene4.ForeColor = Color.White
            Button_Aenderungen.ForeColor = Color.White
            button_xX.ForeColor = Color.White

            My.Settings.PDATastenOpfern = False
            My.Settings.PDAMehrTastenOpfern = False

            CheckBox_PDAMehrTastenOpfern.Visible = False
            CheckBox_PDAMehrTastenOpfern.Checked = False

            CheckBox_PDATastenOpfern.Visible = False
            CheckBox_PDATastenOpfern.Checked = False

            Label_DeviceType.Text = "SMART"
            Label_EbeneTeilabrechnung.Visible = False
            ComboBox_Ebenenauswahl_Teil.Visible = False
            Panel_ColorSmart.Visible = True
            Panel_ColorSmart.Left = Panel_Farben.Left
            Panel_ColorSmart.Top = Panel_Farben.Top
            Panel2.Visible = False
            Panel3.Visible = False
            Panel4.Visible = False


            ' The color-choice panels and the menu button are rounded in smart mode only.
            RoundPanel(Panel_SC_Yellowgreen)
            RoundPanel(Panel_SC_Orangered)
            RoundPanel(Panel_SC_Blue)
            RoundPanel(Panel_SC_Gold)
            RoundPanel(Panel_SC_Gray)
            RoundPanel(Panel_SC_Background)
            RoundPanel(Panel_SC_White)

            RoundButton(btn_menue, "", "")
            Panel_PDATitelHintergrund.BackColor = Color.Black
            lbl_Titel.ForeColor = Color.White
        Else
            My.Settings.PDATastenOpfern = True
            My.Settings.PDAMehrTastenOpfern = False

            CheckBox_PDAMehrTastenOpfern.Visible = True
            CheckBox_PDAMehrTastenOpfern.Checked = False

            CheckBox_PDATastenOpfern.Visible = True
            CheckBox_PDATastenOpfern.Checked = True

            Label_DeviceType.Text = "XPLORE II"
            Label_EbeneTeilabrechnung.Visible = True
            ComboBox_Ebenenauswahl_Teil.Visible = True
            Panel_ColorSmart.Visible = False
            Panel2.Visible = True
            Panel3.Visible = True
            Panel4.Visible = True

            Panel_PDATitelHintergrund.BackColor = Color.White
            lbl_Titel.ForeColor = Color.Black
        End If

        ZeigeHybridansicht()

    End Sub

    ''' <summary>
    ''' Toggles the device type, and only switching away from smart shows the restart notice.
    ''' Options are reapplied and the keys redrawn before the settings are saved.
    ''' </summary>
    Private Sub Label_DeviceType_Click(sender As Object, e As EventArgs) Handles Label_DeviceType.Click
        ' zwischen SMART und großem Mobil-Gerät wechseln

        If My.Settings.MobileIsSmart Then
            My.Settings.MobileIsSmart = False
            MessageBox.Show("Die geänderte Darstellung wird erst nach einem Neustart von TorleVia FlexX PRO korrekt angezeigt!", "Neustart erforderlich.", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            My.Settings.MobileIsSmart = True
        End If

        SetMobileDeviceTypeOptions()
        ZeichnePDATouchTasten(AktuellePDAEbene)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Each smart color panel paints itself with FarbVerlaufPanel.
    ''' </summary>
    Private Sub Panel_SC_Yellowgreen_Paint(sender As Object, e As PaintEventArgs) Handles Panel_SC_Yellowgreen.Paint

        FarbVerlaufPanel(Panel_SC_Yellowgreen, e)

    End Sub

    Private Sub Panel_SC_Orangered_Paint(sender As Object, e As PaintEventArgs) Handles Panel_SC_Orangered.Paint

        FarbVerlaufPanel(Panel_SC_Orangered, e)

    End Sub

    Private Sub Panel_SC_Blue_Paint(sender As Object, e As PaintEventArgs) Handles Panel_SC_Blue.Paint

        FarbVerlaufPanel(Panel_SC_Blue, e)

    End Sub

    Private Sub Panel_SC_Gold_Paint(sender As Object, e As PaintEventArgs) Handles Panel_SC_Gold.Paint

        FarbVerlaufPanel(Panel_SC_Gold, e)

    End Sub

    Private Sub Panel_SC_Gray_Paint(sender As Object, e As PaintEventArgs) Handles Panel_SC_Gray.Paint

        FarbVerlaufPanel(Panel_SC_Gray, e)

    End Sub

    Private Sub Panel_SC_Background_Paint(sender As Object, e As PaintEventArgs) Handles Panel_SC_Background.Paint

        FarbVerlaufPanel(Panel_SC_Background, e)

    End Sub

    Private Sub Panel_SC_White_Paint(sender As Object, e As PaintEventArgs) Handles Panel_SC_White.Paint

        FarbVerlaufPanel(Panel_SC_White, e)

    End Sub

    ''' <summary>
    ''' Key buttons get gradient painting only in smart mode; otherwise nothing is added to their
    ''' normal painting.
    ''' </summary>
    Private Sub btn1_Paint(sender As Object, e As PaintEventArgs) Handles btn_menue.Paint, btn2.Paint, btn1.Paint, btn18.Paint, btn17.Paint, btn16.Paint, btn15.Paint, btn14.Paint, btn13.Paint, btn12.Paint, btn11.Paint, btn10.Paint, btn9.Paint, btn8.Paint, btn7.Paint, btn6.Paint, btn5.Paint, btn4.Paint, btn3.Paint, button_SchnellEbene4.Paint, button_xX.Paint, button_Gebuchtes.Paint, Button_Aenderungen.Paint
        If My.Settings.MobileIsSmart Then FarbVerlauf(CType(sender, Button), e)
    End Sub

    ''' <summary>
    ''' Clicking a color panel copies its BackColor to btn_Tastenfarbe, then stores the changes for
    ''' the currently selected key.
    ''' </summary>
    Private Sub Panel_SC_Yellowgreen_Click(sender As Object, e As EventArgs) Handles Panel_SC_White.Click, Panel_SC_Background.Click, Panel_SC_Gray.Click, Panel_SC_Gold.Click, Panel_SC_Blue.Click, Panel_SC_Orangered.Click, Panel_SC_Yellowgreen.Click, Panel_SC_Black.Click

        btn_Tastenfarbe.BackColor = CType(sender, Panel).BackColor
        SpeichereAenderungenAnPDATasten(AktuellePDATaste)

    End Sub
End Class
