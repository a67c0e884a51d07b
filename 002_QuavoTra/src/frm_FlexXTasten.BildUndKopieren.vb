' Event handlers for the touch-key editor form: picking a function, colour and font for the
' selected key, resetting fonts or clearing every key on the current level, attaching an image to
' a key, and copying, cutting, pasting or deleting keys. Each edit targets the entry of the shared
' Touchtasten array chosen by Tastennummer or TastenFokusTaste, then calls the form's save and
' refill routines. Image import shows a white cover panel with a centred import panel over the
' form, and Button_BildUebernehmen or Button_BildVerwerfen closes it again. Copy must run before
' paste, because paste reads slot 1 of TouchtastenCopyPasteSpeicher without checking it. Option
' Compare Text makes every "=" string comparison in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.IO

Partial Public Class frm_FlexXTasten
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing happens while no key is selected (Tastennummer 0). An empty label takes the chosen
    ''' function text. Selections shorter than 6 characters end the handler here, which keeps the
    ''' Right() call below from getting a length under 1.
    ''' </summary>
    Private Sub ComboBox_Funktionsauswahl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Funktionsauswahl.SelectedIndexChanged
        'Optionale Parameter für die Funktionen
        If Tastennummer = 0 Then Exit Sub
        If (TextBox_Beschriftung.Text = "") Then TextBox_Beschriftung.Text = ComboBox_Funktionsauswahl.Text
        If (ComboBox_Funktionsauswahl.Text.Length < 6) Then Exit Sub
        ' When the label's fifth character is a space, the label becomes the function text without
        ' its first five characters. For example, a 12-character selection keeps its last 7
        ' characters.
        If Mid(TextBox_Beschriftung.Text, 5, 1) = " " Then TextBox_Beschriftung.Text = Microsoft.VisualBasic.Right(ComboBox_Funktionsauswahl.Text, ComboBox_Funktionsauswahl.Text.Length - 5)
        If (ComboBox_Funktionsauswahl.Text = "Kunde mit Nummer") Then
            ' The globals are cleared before the customer dialog opens, so a dialog that sets
            ' nothing leaves an empty label and number rather than those of an earlier customer.
            GlobalKundennummer = ""
            GlobalKundenname = ""
            frm_gast.ShowDialog()
            TextBox_Beschriftung.Text = GlobalKundenname
            LetzteTastenKundennummer = GlobalKundennummer
        End If
        If ComboBox_Funktionsauswahl.Text = "Externe Software starten" Then
            ' Launching external software needs a program path, so the article combo box is
            ' unlocked and filled with a default path that the user can overwrite.
            ComboBox_ArtikelAuswahl.Enabled = True
            ComboBox_ArtikelAuswahl.Text = "c:/quavotra/tastatur.exe"
        End If
    End Sub

    ''' <summary>
    ''' Shared by all nine colour swatches: the clicked swatch's colour is copied into
    ''' Panel_TempFarbPanel before SpeichereAenderungenAnTasten runs.
    ''' </summary>
    Private Sub Farbpanel_General_Click(sender As Object, e As EventArgs) Handles Farbpanel9.Click, Farbpanel8.Click, Farbpanel7.Click, Farbpanel6.Click, Farbpanel5.Click, Farbpanel4.Click, Farbpanel3.Click, Farbpanel2.Click, Farbpanel1.Click
        Panel_TempFarbPanel.BackColor = DirectCast(sender, Panel).BackColor
        SpeichereAenderungenAnTasten()
    End Sub

    Private Sub btn_Schriftart_Click(sender As Object, e As EventArgs) Handles btn_Schriftart.Click
        ' The dialog starts from the button's current font. The ShowDialog result is not checked,
        ' so after Cancel the dialog returns that starting font and the button keeps it, but the
        ' save and refill below still run.
        FontDialog1.Font = btn_Schriftart.Font
        FontDialog1.ShowEffects = True
        FontDialog1.AllowScriptChange = False
        FontDialog1.AllowVectorFonts = False
        ' Any exception from showing the dialog or from applying its font is reported as an
        ' unusable TrueType font, and then no save happens.
        Try
            FontDialog1.ShowDialog()
            btn_Schriftart.Font = FontDialog1.Font
            SpeichereAenderungenAnTasten()
            BefuelleTouchTasten()
        Catch
            MsgBox("Diese Truetype Schriftart kann nicht verwendet werden!")
        End Try
    End Sub

    Private Sub TextBox_Artikelnummer_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Artikelnummer.KeyUp
        'Enter
        If TextBox_Artikelnummer.Text = "" Then Exit Sub
        ' On Enter, the typed text is matched against the article number or the article name of
        ' entries 1 to MaxArtikelAnzahlLoaded. The match is case-insensitive under Option Compare
        ' Text. The first match fills the label and the combo text ("number | name") and triggers
        ' btn_speichern.
        If e.KeyCode = Keys.Enter Then
            Dim i As Integer
            For i = 1 To MaxArtikelAnzahlLoaded
                If TextBox_Artikelnummer.Text = Artikelliste(i).Artikelnummer Or
                   TextBox_Artikelnummer.Text = Artikelliste(i).Artikelbezeichnung Then
                    TextBox_Beschriftung.Text = Artikelliste(i).Artikelbezeichnung
                    ComboBox_ArtikelAuswahl.Text = Artikelliste(i).Artikelnummer & " | " & Artikelliste(i).Artikelbezeichnung
                    btn_speichern.PerformClick()
                    Exit For
                End If
            Next
            ' The input box is cleared whether or not an article matched, so it is ready for the
            ' next scan or entry.
            TextBox_Artikelnummer.Text = ""
        End If
    End Sub

    Private Sub btn_ResetSchriftarten_Click(sender As Object, e As EventArgs) Handles btn_ResetSchriftarten.Click
        'Alle Tasten dieser Ebene auf die Standardschriftart zurücksetzen
        Dim DialogResultNormal As DialogResult

        'Sicherheitsabfrage
        DialogResultNormal = MessageboxSelf("Möchten Sie wirklich alle Tasten dieser Touchebene zurücksetzen?" & vbCrLf & vbCrLf & "Damit werden alle Tasten auf die aktuelle Standard-Schriftart '" & My.Settings.StandardSchriftartName & "' " & My.Settings.StandardSchriftartGroesse.ToString & " eingestellt.",
                                            "Schriftart zurücksetzen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If DialogResultNormal = DialogResult.No Then Exit Sub

        ' Only keys marked active in AktiveButtonsInBuchenForm are reset. Both the on-screen
        ' button and the stored key definition get their own new Font, in bold or regular
        ' according to the saved setting.
        For i = 1 To MaxTastenProEbene
            If AktiveButtonsInBuchenForm(i) = True Then
                If My.Settings.StandardSchriftartBold = True Then
                    btnArrayArtikelButtons(i).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse, FontStyle.Bold)
                    Touchtasten(i).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse, FontStyle.Bold)
                Else
                    btnArrayArtikelButtons(i).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse, FontStyle.Regular)
                    Touchtasten(i).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse, FontStyle.Regular)
                End If
            End If
        Next
        ' The keys are refilled and then the current level is saved, so the reset fonts persist.
        BefuelleTouchTasten()
        SpeichereTouchscreenTasten(AktuelleEbene)
    End Sub

    Private Sub CheckBox_sichtbar_MouseUp(sender As Object, e As MouseEventArgs) Handles CheckBox_sichtbar.MouseUp
        ' This is a MouseUp handler, so only mouse clicks copy the checkbox state into the current
        ' key. A keyboard toggle does not reach this code.
        Touchtasten(Tastennummer).Visible = CheckBox_sichtbar.Checked
        BefuelleTouchTasten()
    End Sub

    Private Sub btn_icon_Click(sender As Object, e As EventArgs) Handles btn_icon.Click
        'Vorhandenes Bild löschen?
        If PictureBox_Preview.Image IsNot Nothing Then
            Dim DialogResultNormal As DialogResult
            'Sicherheitsabfrage
            DialogResultNormal = MessageboxSelf("Es ist bereits ein Bild hinterlegt. Wenn Sie weitermachen, wird das hinterlegte Bild unwiderruflich gelöscht." & vbCrLf & vbCrLf & "Möchten Sie fortfahren?",
                                                "Bild vorhanden", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If DialogResultNormal = DialogResult.No Then Exit Sub
        End If
        ' The "-" marker tells ImportiereTouchTastenBild to offer the article's standard photo
        ' instead of opening a file dialog straight away.
        ImportiereTouchTastenBild("-")
    End Sub

    Private Sub Panel_Touchtasten_MouseMove(sender As Object, e As MouseEventArgs) Handles listview_ebenen.MouseMove, Panel_Touchtasten.MouseMove, Me.MouseMove
        ' A move with no mouse button held while TastenVerschiebenMitFinger is non-zero means a
        ' finger drag ended without a matching release event. The buttons are put back first, and
        ' only then are the drag flags cleared.
        If e.Button = MouseButtons.None And TastenVerschiebenMitFinger <> 0 Then
            TouchTastenGroesseWiederherstellen()

            'Schleife beenden
            TastenVerschiebenMitFingerJetzt = False
            TastenVerschiebenAuchGeschoben = False
            TastenVerschiebenMitFinger = 0
        End If
    End Sub

    Private Sub Panel_Touchtasten_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel_Touchtasten.MouseUp
    End Sub

    Private Sub Panel_Touchtasten_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Touchtasten.Paint
    End Sub

    Private Sub TextBox_Beschriftung_LostFocus(sender As Object, e As EventArgs) Handles TextBox_Beschriftung.LostFocus
        ' Leaving the label box is when typed label text is saved, because TextChanged does
        ' nothing.
        SpeichereAenderungenAnTasten()
    End Sub

    Private Sub TextBox_Beschriftung_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Beschriftung.TextChanged
    End Sub

    Private Sub TextBox_menge_TextChanged(sender As Object, e As EventArgs) Handles TextBox_menge.TextChanged
    End Sub

    Private Sub CheckBox_nurManager_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_nurManager.CheckedChanged
    End Sub

    Private Sub CheckBox_Ebene28_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub btn_AlleTastenLoeschen_Click(sender As Object, e As EventArgs) Handles btn_AlleTastenLoeschen.Click
        'Sicherheitsabfrage
        Dim DialogResultNormal As DialogResult
        DialogResultNormal = MessageboxSelf("Möchten Sie wirklich alle Tasten dieser Touchebene löschen?",
                                                "Alle Tasten löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)


        ' Answering No leaves every key unchanged.
        If DialogResultNormal = DialogResult.No Then Exit Sub

        'Struct Reinitialisisieren
        ReDim Touchtasten(MaxTastenProEbene + 1)

        For i = 1 To MaxTastenProEbene
            Touchtasten(i).Farbe = Color.LightGray
            Touchtasten(i).Visible = True
            Touchtasten(i).WertEnabled = True
            ' -1 in Zielebene and Zielbereich marks a key with no target level or area.
            Touchtasten(i).Zielebene = -1
            Touchtasten(i).Zielbereich = -1
            Touchtasten(i).Beschriftung = ""
            Touchtasten(i).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse, FontStyle.Regular)
            Touchtasten(i).Icon = Nothing
        Next
        Panel_TempFarbPanel.BackColor = Color.LightGray    'Letzte Farbe setzen = Default LightGray

        ' The cleared keys and the level data are saved, the level is reloaded from that saved
        ' state, and then its standard area is shown.
        SpeichereTouchscreenTasten(AktuelleEbene)
        SpeichereTouchscreenEbenen()
        LadeTouchscreenTasten(AktuelleEbene)

        ShowBereich(Touchebenen(AktuelleEbene).Standardbereich)

        'FokusTaste zurücksetzen
        Tastennummer = 1
    End Sub

    ''' <summary>
    ''' Puts every active button back at its stored position and restores its font, image and
    ''' colour, undoing changes made while keys were being dragged.
    ''' </summary>
    Private Sub TouchTastenGroesseWiederherstellen()
        'Größe und Farbe wiederherstellen
        For i = 1 To MaxTastenProEbene
            If AktiveButtonsInBuchenForm(i) Then
                ' AutoScrollPosition is zero or negative once the panel has scrolled. A stored
                ' left of 300 with the panel scrolled 120 pixels right gives X = 300 + (-120) =
                ' 180, which is the correct on-screen spot.
                btnArrayArtikelButtons(i).Location = New Point(btnArrayNormalLinks(i) + Panel_Touchtasten.AutoScrollPosition.X, btnArrayNormalOben(i) + Panel_Touchtasten.AutoScrollPosition.Y)
                btnArrayArtikelButtons(i).Font = Touchtasten(i).Font
                btnArrayArtikelButtons(i).Image = Touchtasten(i).Icon
                If Touchtasten(i).Visible Then
                    ' "= Nothing" compares against Color.Empty, so a key with no colour set is
                    ' drawn LightGray. Hidden keys keep whatever BackColor they have.
                    If Touchtasten(i).Farbe = Nothing Then
                        btnArrayArtikelButtons(i).BackColor = Color.LightGray
                    Else
                        btnArrayArtikelButtons(i).BackColor = Touchtasten(i).Farbe
                    End If
                End If
            End If
        Next
        ' The focus moves to the preview button so that no dragged key stays focused.
        btn_vorschau.Focus()
    End Sub

    Private Sub GroupBox_Tastendefinition_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub ComboBox_Zielbereich_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_Zielbereich.KeyUp
        ' Fires on key releases, except navigation, confirm and modifier keys.
        If IstAuswahlTaste(e.KeyCode) Then Exit Sub
        MsgBox("Bitte nur auswählen, nicht manuell eingeben!")
    End Sub

    Private Sub btn_Standardschriftart_Click(sender As Object, e As EventArgs) Handles btn_Standardschriftart.Click
        FontDialog1.Font = btn_Standardschriftart.Font
        FontDialog1.ShowEffects = True
        FontDialog1.AllowScriptChange = False
        FontDialog1.AllowVectorFonts = False
        Try
            FontDialog1.ShowDialog()
            ' The chosen font becomes the default and is also applied to the key-font button. It
            ' is stored in the settings and saved at once.
            btn_Standardschriftart.Font = FontDialog1.Font
            btn_Schriftart.Font = FontDialog1.Font
            My.Settings.StandardSchriftartName = FontDialog1.Font.Name
            ' CInt rounds the point size to an integer, using banker's rounding (10.5 gives 10,
            ' 11.5 gives 12). Of all the style flags, only Bold is kept.
            My.Settings.StandardSchriftartGroesse = CInt(FontDialog1.Font.Size)
            My.Settings.StandardSchriftartBold = FontDialog1.Font.Bold
            My.Settings.Save()
            btn_Standardschriftart.Text = "Standard: " & My.Settings.StandardSchriftartName & " " & My.Settings.StandardSchriftartGroesse.ToString
        Catch
            MsgBox("Diese Truetype Schriftart kann nicht verwendet werden!")
        End Try
    End Sub

    Private Sub btn_automatischbefuellen_Click(sender As Object, e As EventArgs) Handles btn_automatischbefuellen.Click
        FRM_FlexXTastenAutomatisch.ShowDialog()
        ' This form closes once the auto-fill dialog returns, so its FormClosing handler runs
        ' next.
        Me.Close()
    End Sub

    Private Sub frm_FlexXTasten_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        'Hier auf das Klicken des Hilfe-Buttons reagieren
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_FlexXTasten_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While NochmalStart is set, closing skips saving the current level's keys and the level
        ' data.
        If NochmalStart = False Then
            SpeichereTouchscreenTasten(AktuelleEbene)
            SpeichereTouchscreenEbenen()
        End If
    End Sub

    Private Sub DieseEbeneAlsStartebeneFürDenBereich1FestlegenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DieseEbeneAlsStartebeneFürDenBereich1FestlegenToolStripMenuItem.Click
        My.Settings.Standardstartebene = AktuelleEbene
        ZeigeEbenenInListview()
    End Sub

    Private Sub StandardStartebenenZurücksetzenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StandardStartebenenZurücksetzenToolStripMenuItem.Click
        ' Resets the start level to level 3, then redraws the list so the change shows.
        My.Settings.Standardstartebene = 3
        ZeigeEbenenInListview()
    End Sub

    Private Sub ListeDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListeDruckenToolStripMenuItem.Click
        ' Prints the level list as an A4 page under the title "Alle Touchebenen".
        DruckeListeA4Universal(listview_ebenen, "Alle Touchebenen", "", 0.04, 9)
    End Sub

    Private Sub ListeAlsCSVSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListeAlsCSVSpeichernToolStripMenuItem.Click
        Dim fsaveFileDialog1 As New SaveFileDialog()
        fsaveFileDialog1.Filter = "CSV files (*.CSV)|*.csv"
        fsaveFileDialog1.FilterIndex = 1
        fsaveFileDialog1.RestoreDirectory = True
        If fsaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The saved file is opened with the program associated with it only when the export
            ' reports success.
            If ExportListViewToCSV(fsaveFileDialog1.FileName, listview_ebenen) Then
                System.Diagnostics.Process.Start(fsaveFileDialog1.FileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dateiname selects the mode. A path loads that image. "" opens a file dialog when the key has
    ''' no preview image. "-" loads the article's standard photo when there is one and no preview
    ''' exists. With a preview present, both "" and "-" only show the import overlay.
    ''' </summary>
    Public Sub ImportiereTouchTastenBild(Dateiname As String)

        Dim NeuesBild As Image
        Dim callb As IntPtr
        Dim Artikelnummer As String

        ' Both picture boxes are emptied without Dispose, because disposing fails there, as the
        ' existing comments say.
        If PictureBox_Original.Image IsNot Nothing Then
            PictureBox_Original.Image = Nothing 'Bild freigeben, da Dispose bei Checkstate fehlschlägt
        End If

        If PictureBox_Touchtaste.Image IsNot Nothing Then
            PictureBox_Touchtaste.Image = Nothing 'Bild freigeben, da Dispose bei Checkstate fehlschlägt
        End If

        'Button "Standardartikelbild" nur freischreiben, wenn es für die Taste einen Artikel definiert
        Artikelnummer = Touchtasten(Tastennummer).Artikelnummer
        ' The standard-photo button is enabled only when the key has an article number and the
        ' file Produktfotos\<number>.jpg exists in the data directory.
        If Artikelnummer = "" Then
            Button_StandardArtikelbild.Enabled = False
        Else
            'Prüfen, ob Bild vorhanden ist
            Dim Bilddatei As String
            Bilddatei = Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", Artikelnummer & ".jpg")
            If File.Exists(Bilddatei) Then
                Button_StandardArtikelbild.Enabled = True
            Else
                Button_StandardArtikelbild.Enabled = False
            End If
        End If

        Label_BildAbmessungen.Text = ""

        'White background here
        Panel_weiss.Left = 0
        Panel_weiss.Top = 0
        Panel_weiss.Width = Width
        Panel_weiss.Height = Height

        Panel_weiss.BringToFront()
        Panel_weiss.Visible = True

        'Picbox here
        Panel_BildEinfuegen.Left = (Width - Panel_BildEinfuegen.Width) / 2 'Centered 
        Panel_BildEinfuegen.Top = 180

        Panel_BildEinfuegen.BringToFront()
        Panel_BildEinfuegen.Visible = True

        If PictureBox_Original.Image IsNot Nothing Then
            PictureBox_Original.Image.Dispose()
            PictureBox_Original.Image = Nothing
        End If

        If Dateiname = "" And PictureBox_Preview.Image Is Nothing Then  'Zurück, kein Bild
            ' With no file and no preview, the file dialog opens. After a pick, it calls this
            ' method again with the chosen path.
            Button_NeuesBildvonDatei_Click(Nothing, Nothing)
        ElseIf Dateiname = "-" And PictureBox_Preview.Image Is Nothing Then  'Kein neues Bild
            PictureBox_Touchtaste.Image = PictureBox_Preview.Image  'Altes Bild kopieren, falls vorhanden

            ' The standard-photo handler calls this method again with the .jpg path, so the key
            ' gets the article photo with no file dialog.
            If Button_StandardArtikelbild.Enabled Then  'Prüfen, ob Bild vorhanden ist
                Button_StandardArtikelbild_Click(Nothing, Nothing)
            End If
        ElseIf Dateiname = "" Or Dateiname = "-" Then
            ' An existing preview plus a marker leaves the current image in place with the overlay
            ' shown, and the user decides with the accept or discard buttons.
            Exit Sub
        Else 'Neues Bild

            ' The file is loaded twice. NeuesBild only serves to make the two thumbnails and is
            ' then disposed, while a second instance stays in PictureBox_Original for its
            ' dimensions.
            NeuesBild = System.Drawing.Image.FromFile(Dateiname)
            callb = New IntPtr

            PictureBox_Original.Image = System.Drawing.Image.FromFile(Dateiname)
            ' Both thumbnails are scaled to exactly BtnBreiteGlobal by BtnHoeheGlobal without
            ' keeping the aspect ratio. An 800*600 photo on a 120*80 key becomes 120*80. callb is
            ' an IntPtr.Zero passed as callback data, with no abort callback.
            PictureBox_Preview.Image = NeuesBild.GetThumbnailImage(BtnBreiteGlobal, BtnHoeheGlobal, Nothing, callb)
            PictureBox_Touchtaste.Image = NeuesBild.GetThumbnailImage(BtnBreiteGlobal, BtnHoeheGlobal, Nothing, callb)
            NeuesBild.Dispose()

            Label_BildAbmessungen.Text = "Bildabmessungen:" & vbCrLf & "Original: " & PictureBox_Original.Image.Width.ToString & "*" & PictureBox_Original.Image.Height.ToString & vbCrLf & "Taste: " & PictureBox_Touchtaste.Image.Width.ToString & "*" & PictureBox_Touchtaste.Image.Height.ToString
        End If
    End Sub

    Private Sub Button_NeuesBildvonDatei_Click(sender As Object, e As EventArgs) Handles Button_NeuesBildvonDatei.Click
        ' Cancelling the dialog removes the key's icon and preview. Either way, the pending move
        ' or copy source and target are cleared, and then the key is saved and redrawn.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ImportiereTouchTastenBild(OpenFileDialog1.FileName)
        Else
            Touchtasten(Tastennummer).Icon = Nothing
            PictureBox_Preview.Image = Nothing
        End If
        Quelltaste = 0
        Zieltaste = 0
        SpeichereAenderungenAnTasten()
        BefuelleTouchTasten()
    End Sub

    Private Sub Button_StandardArtikelbild_Click(sender As Object, e As EventArgs) Handles Button_StandardArtikelbild.Click
        Dim Artikelnummer As String
        Dim Bilddatei As String

        'Prüfen, ob Bild vorhanden ist
        Artikelnummer = Touchtasten(Tastennummer).Artikelnummer
        Bilddatei = Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", Artikelnummer & ".jpg")

        ' When the photo file is missing, the key loses its icon instead of keeping an old one.
        If File.Exists(Bilddatei) Then
            ImportiereTouchTastenBild(Bilddatei)
        Else
            Touchtasten(Tastennummer).Icon = Nothing
            PictureBox_Preview.Image = Nothing
        End If
        Quelltaste = 0
        Zieltaste = 0
        SpeichereAenderungenAnTasten()
        BefuelleTouchTasten()
    End Sub

    Private Sub PictureBox_Close_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button_BildVerwerfen_Click(sender As Object, e As EventArgs) Handles Button_BildVerwerfen.Click
        ' Discarding removes the image, saves, redraws and then closes the overlay.
        Touchtasten(Tastennummer).Icon = Nothing
        PictureBox_Preview.Image = Nothing

        Quelltaste = 0
        Zieltaste = 0
        SpeichereAenderungenAnTasten()
        BefuelleTouchTasten()

        Panel_BildEinfuegen.Visible = False
        Panel_weiss.Visible = False
    End Sub

    Private Sub Button_BildUebernehmen_Click(sender As Object, e As EventArgs) Handles Button_BildUebernehmen.Click
        ' Accepting only closes the overlay and writes nothing itself.
        Panel_BildEinfuegen.Visible = False
        Panel_weiss.Visible = False
    End Sub

    Private Sub TasteKopierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TasteKopierenToolStripMenuItem.Click
        ' The key under the context menu (TastenFokusTaste) is the copy source. ReDim replaces any
        ' earlier copy, so the buffer always holds exactly one key, in slot 1.
        Quelltaste = TastenFokusTaste

        ReDim TouchtastenCopyPasteSpeicher(1)

        TouchtastenCopyPasteSpeicher(1).Artikelnummer = Touchtasten(Quelltaste).Artikelnummer
        TouchtastenCopyPasteSpeicher(1).Beschriftung = Touchtasten(Quelltaste).Beschriftung
        TouchtastenCopyPasteSpeicher(1).WertEnabled = Touchtasten(Quelltaste).WertEnabled
        TouchtastenCopyPasteSpeicher(1).Farbe = Touchtasten(Quelltaste).Farbe
        ' Font and Icon are reference types, so the buffer shares these objects with the source
        ' key instead of holding independent copies.
        TouchtastenCopyPasteSpeicher(1).Font = Touchtasten(Quelltaste).Font
        TouchtastenCopyPasteSpeicher(1).FunktionsArt = Touchtasten(Quelltaste).FunktionsArt
        TouchtastenCopyPasteSpeicher(1).FunktionsUnterArt = Touchtasten(Quelltaste).FunktionsUnterArt
        TouchtastenCopyPasteSpeicher(1).Icon = Touchtasten(Quelltaste).Icon
        TouchtastenCopyPasteSpeicher(1).Menge = Touchtasten(Quelltaste).Menge
        TouchtastenCopyPasteSpeicher(1).Visible = Touchtasten(Quelltaste).Visible
        TouchtastenCopyPasteSpeicher(1).ZeigeNurWennManager = Touchtasten(Quelltaste).ZeigeNurWennManager
        TouchtastenCopyPasteSpeicher(1).ZeigeNurWennSonderberechtigung2 = Touchtasten(Quelltaste).ZeigeNurWennSonderberechtigung2
        TouchtastenCopyPasteSpeicher(1).Zielbereich = Touchtasten(Quelltaste).Zielbereich
        TouchtastenCopyPasteSpeicher(1).Zielebene = Touchtasten(Quelltaste).Zielebene

        TastenVerschiebenAuchGeschoben = True

        ' After a copy or paste, all four menu items are disabled until code elsewhere enables
        ' them again.
        TasteKopierenToolStripMenuItem.Enabled = False
        TasteEinfügenToolStripMenuItem.Enabled = False
        TasteLöschenToolStripMenuItem.Enabled = False
        TasteAusschneidenToolStripMenuItem.Enabled = False
    End Sub

    Private Sub TasteEinfügenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TasteEinfügenToolStripMenuItem.Click
        ' The key under the context menu is overwritten field by field with the buffered key. Slot
        ' 1 exists only after a copy has run.
        Zieltaste = TastenFokusTaste

        Touchtasten(Zieltaste).Artikelnummer = TouchtastenCopyPasteSpeicher(1).Artikelnummer
        Touchtasten(Zieltaste).Beschriftung = TouchtastenCopyPasteSpeicher(1).Beschriftung
        Touchtasten(Zieltaste).WertEnabled = TouchtastenCopyPasteSpeicher(1).WertEnabled
        Touchtasten(Zieltaste).Farbe = TouchtastenCopyPasteSpeicher(1).Farbe
        Touchtasten(Zieltaste).Font = TouchtastenCopyPasteSpeicher(1).Font
        Touchtasten(Zieltaste).FunktionsArt = TouchtastenCopyPasteSpeicher(1).FunktionsArt
        Touchtasten(Zieltaste).FunktionsUnterArt = TouchtastenCopyPasteSpeicher(1).FunktionsUnterArt
        Touchtasten(Zieltaste).Icon = TouchtastenCopyPasteSpeicher(1).Icon
        Touchtasten(Zieltaste).Menge = TouchtastenCopyPasteSpeicher(1).Menge
        Touchtasten(Zieltaste).Visible = TouchtastenCopyPasteSpeicher(1).Visible
        Touchtasten(Zieltaste).ZeigeNurWennManager = TouchtastenCopyPasteSpeicher(1).ZeigeNurWennManager
        Touchtasten(Zieltaste).ZeigeNurWennSonderberechtigung2 = TouchtastenCopyPasteSpeicher(1).ZeigeNurWennSonderberechtigung2
        Touchtasten(Zieltaste).Zielbereich = TouchtastenCopyPasteSpeicher(1).Zielbereich
        Touchtasten(Zieltaste).Zielebene = TouchtastenCopyPasteSpeicher(1).Zielebene

        Quelltaste = 0
        Zieltaste = 0
        ' The whole level is saved, the detail fields are refilled for Tastennummer (which may not
        ' be the pasted key), and then every key is redrawn.
        SpeichereTouchscreenTasten(AktuelleEbene)
        BefuelleTouchtastenInfos(Tastennummer)
        BefuelleTouchTasten()

        TastenVerschiebenAuchGeschoben = True

        TasteKopierenToolStripMenuItem.Enabled = False
        TasteEinfügenToolStripMenuItem.Enabled = False
        TasteLöschenToolStripMenuItem.Enabled = False
        TasteAusschneidenToolStripMenuItem.Enabled = False
    End Sub

    Private Sub TasteLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TasteLöschenToolStripMenuItem.Click
        ' Deleting reuses the delete button's handler, so both ways of deleting behave the same.
        btn_loeschen_Click(sender, e)
        TasteKopierenToolStripMenuItem.Enabled = False
        TasteEinfügenToolStripMenuItem.Enabled = False
        TasteLöschenToolStripMenuItem.Enabled = False
        TasteAusschneidenToolStripMenuItem.Enabled = False
    End Sub

    Private Sub ContextMenuStrip_CopyPaste_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip_CopyPaste.Opening
    End Sub

    Private Sub TasteAusschneidenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TasteAusschneidenToolStripMenuItem.Click
        ' Copying first captures the key before the delete handler runs, which is what turns copy
        ' plus delete into a cut.
        TasteKopierenToolStripMenuItem_Click(sender, e)
        TasteLöschenToolStripMenuItem_Click(sender, e)
    End Sub

End Class
