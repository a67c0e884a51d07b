' Edits the touch keys and key levels of a handheld device layout. Loading fills the colour
' swatches, loads keys and levels, selects level 1 and fills the article list. Choosing a level
' redraws its keys and selects key 1. The key-type combo then sets which editor controls are
' active, and most edits are passed to SpeichereAenderungenAnPDATasten with the key index in
' AktuellePDATaste. Option Compare Text makes every string `=`, `<>` and `Select Case` in this
' file case-insensitive, including article lookups and the "keine" check.
Option Compare Text


Partial Public Class frm_PDAFlexXTasten
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Farbpanel7 and Farbpanel8 are among the twelve swatches handled by Farbpanel_General_Click.
    ''' </summary>
    Friend WithEvents Farbpanel8 As System.Windows.Forms.Panel
    Friend WithEvents Farbpanel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_DeviceType As System.Windows.Forms.Label
    Friend WithEvents Panel_ColorSmart As System.Windows.Forms.Panel
    Friend WithEvents Panel_SC_White As System.Windows.Forms.Panel
    Friend WithEvents Panel_SC_Background As System.Windows.Forms.Panel
    Friend WithEvents Panel_SC_Gray As System.Windows.Forms.Panel
    Friend WithEvents Panel_SC_Gold As System.Windows.Forms.Panel
    Friend WithEvents Panel_SC_Blue As System.Windows.Forms.Panel
    Friend WithEvents Panel_SC_Orangered As System.Windows.Forms.Panel
    Friend WithEvents Panel_SC_Yellowgreen As System.Windows.Forms.Panel
    Friend WithEvents Panel_SC_Black As System.Windows.Forms.Panel

    Private Sub btn_schließen_Click(sender As Object, e As System.EventArgs) Handles btn_schließen.Click
        ' Verschiebenvorgemerkt is reset to -1 here, by the menu button and by the clear-level
        ' button.
        Verschiebenvorgemerkt = -1
        Me.Close()
    End Sub
    Private Sub btn_menue_Click(sender As Object, e As System.EventArgs) Handles btn_menue.Click
        Verschiebenvorgemerkt = -1
        If Panel_menue.Visible = True Then
            Panel_menue.Visible = False
        Else : Panel_menue.Left = 65
            Panel_menue.Top = 114
            Panel_menue.Visible = True
            Panel_menue.BringToFront()
        End If
    End Sub
    Private Sub btn_ebene1_Click(sender As Object, e As System.EventArgs) Handles btn_ebene1.Click
        Panel_menue.Visible = False
        ' An empty Tag means the shortcut has no level, so the current level is left alone.
        If btn_ebene1.Tag.ToString <> "" Then
            AktuellePDAEbene = btn_ebene1.Tag
            ' The combo is zero-based and levels are one-based, so Tag 3 selects index 2. That
            ' fires ComboBox_Ebenenauswahl_SelectedIndexChanged, which sets the level back to 3
            ' and redraws the keys.
            ComboBox_Ebenenauswahl.SelectedIndex = AktuellePDAEbene - 1
        End If

    End Sub
    Private Sub btn_ebene2_Click(sender As Object, e As System.EventArgs) Handles btn_ebene2.Click
        Panel_menue.Visible = False
        If btn_ebene2.Tag.ToString <> "" Then
            AktuellePDAEbene = btn_ebene2.Tag
            ComboBox_Ebenenauswahl.SelectedIndex = AktuellePDAEbene - 1
        End If
    End Sub
    Private Sub btn_ebene3_Click(sender As Object, e As System.EventArgs) Handles btn_ebene3.Click
        Panel_menue.Visible = False
        If btn_ebene3.Tag.ToString <> "" Then
            AktuellePDAEbene = btn_ebene3.Tag
            ComboBox_Ebenenauswahl.SelectedIndex = AktuellePDAEbene - 1
        End If
    End Sub
    Private Sub btn_ebene4_Click(sender As Object, e As System.EventArgs) Handles btn_ebene4.Click
        Panel_menue.Visible = False
        If btn_ebene4.Tag.ToString <> "" Then
            AktuellePDAEbene = btn_ebene4.Tag
            ComboBox_Ebenenauswahl.SelectedIndex = AktuellePDAEbene - 1
        End If
    End Sub

    Private Sub btn_verlassen_Click(sender As Object, e As System.EventArgs) Handles btn_verlassen.Click
        Panel_menue.Visible = False
    End Sub


    Private Sub ComboBox_Tastenart_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox_Tastenart.SelectedIndexChanged

        ' Each key type enables only the inputs it uses and clears the others. The default
        ' quantity "1,0" uses a comma as its decimal separator.
        Select Case ComboBox_Tastenart.Text
            Case "Artikeltaste"
                Me.lbl_artikel.Text = "Artikel wählen:"
                Me.lbl_sprungebene.Text = "Zielebene:"
                Me.ComboBox_Sprungebene.Enabled = True
                Me.lbl_menge.Text = "Menge:"
                Me.TextBox_menge.Text = "1,0"
                Me.TextBox_menge.Enabled = True
                Me.TextBox_Artikelnummer.Text = ""
                Me.TextBox_Artikelnummer.Enabled = True
                ComboBox_Funktionsauswahl.Text = ""
                ComboBox_Funktionsauswahl.Enabled = False
                ComboBox_ArtikelAuswahl.Enabled = True
                ComboBox_ArtikelAuswahl.Text = Touchtasten(AktuellePDATaste).Artikelnummer
                TextBox_Artikelnummer.Focus()
            Case "Sprungtaste"
                Me.lbl_artikel.Text = ""
                Me.ComboBox_Funktionsauswahl.Text = ""
                ComboBox_Funktionsauswahl.Enabled = False
                ComboBox_ArtikelAuswahl.Enabled = False
                Me.ComboBox_ArtikelAuswahl.Text = ""
                Me.lbl_sprungebene.Text = "Zielebene:"
                Me.ComboBox_Sprungebene.Enabled = True
                ComboBox_Sprungebene.Text = ""
                Me.lbl_menge.Text = ""
                Me.TextBox_menge.Text = ""
                Me.TextBox_menge.Enabled = False
                Me.TextBox_Artikelnummer.Text = ""
                Me.TextBox_Artikelnummer.Enabled = False
                ' The jump combo is indexed directly by the key's Zielebene, so Zielebene 0
                ' selects the first entry.
                ComboBox_Sprungebene.SelectedIndex = Touchtasten(AktuellePDATaste).Zielebene
                TextBox_Beschriftung.Focus()
            Case "Funktionstaste"
                Me.lbl_artikel.Text = "Funktion wählen:"
                ComboBox_Funktionsauswahl.Enabled = True
                ComboBox_ArtikelAuswahl.Enabled = False
                Me.lbl_sprungebene.Text = ""
                Me.ComboBox_Sprungebene.Enabled = False
                ComboBox_Sprungebene.Text = ""
                Me.lbl_menge.Text = ""
                Me.TextBox_menge.Text = ""
                Me.TextBox_menge.Enabled = False
                Me.TextBox_Artikelnummer.Text = ""
                Me.TextBox_Artikelnummer.Enabled = False
                ' The list is rebuilt on each switch: 20 fixed functions, then one entry per named
                ' price level. Price level Nummer 2 named "Happy Hour" becomes "P002 Happy Hour".
                ComboBox_Funktionsauswahl.Items.Clear()
                ComboBox_Funktionsauswahl.Items.Add("Abbrechen")
                ComboBox_Funktionsauswahl.Items.Add("Fertig")
                ComboBox_Funktionsauswahl.Items.Add("Artikel verbuchen")
                ComboBox_Funktionsauswahl.Items.Add("Nächste Buchung")
                ComboBox_Funktionsauswahl.Items.Add("Tischwechsel")
                ComboBox_Funktionsauswahl.Items.Add("Tisch Splitten")
                ComboBox_Funktionsauswahl.Items.Add("Sitzplatz")
                ComboBox_Funktionsauswahl.Items.Add("Textfeld")
                ComboBox_Funktionsauswahl.Items.Add("Normalpreis")
                ComboBox_Funktionsauswahl.Items.Add("Bildschirmtastatur")
                ComboBox_Funktionsauswahl.Items.Add("Preis ändern")
                ComboBox_Funktionsauswahl.Items.Add("1 Artikel Plus")
                ComboBox_Funktionsauswahl.Items.Add("Artikelsuche")
                ComboBox_Funktionsauswahl.Items.Add("Ferndisplay Abruf")
                ComboBox_Funktionsauswahl.Items.Add("Zimmerinfo")
                ComboBox_Funktionsauswahl.Items.Add("Gerätestatus")
                ComboBox_Funktionsauswahl.Items.Add("Artikelinfo")
                ComboBox_Funktionsauswahl.Items.Add("Allergiker Artikelsuche")
                ComboBox_Funktionsauswahl.Items.Add("Barcodescanner")
                ComboBox_Funktionsauswahl.Items.Add("Tisch umsetzen")

                ' Price levels run from 1 to MaxPreisebenenAnzahl - 1, while payment types below
                ' run up to MaxZahlungsartenAnzahl inclusive. Unnamed slots are skipped in both
                ' lists.
                For I = 1 To MaxPreisebenenAnzahl - 1
                    If Preisebenen(I).Bezeichnung <> "" Then ComboBox_Funktionsauswahl.Items.Add("P" & Format(Preisebenen(I).Nummer, "000 ") & Preisebenen(I).Bezeichnung)
                Next

                ComboBox_ArtikelAuswahl.Focus()

            Case "Zahlart"
                Me.lbl_artikel.Text = "Zahlart wählen:"
                ComboBox_Funktionsauswahl.Enabled = True
                ComboBox_ArtikelAuswahl.Enabled = False
                Me.lbl_sprungebene.Text = ""
                Me.ComboBox_Sprungebene.Enabled = False
                ComboBox_Sprungebene.Text = ""
                Me.lbl_menge.Text = ""
                Me.TextBox_menge.Text = ""
                Me.TextBox_menge.Enabled = False
                Me.TextBox_Artikelnummer.Text = ""
                Me.TextBox_Artikelnummer.Enabled = False
                ComboBox_Funktionsauswahl.Items.Clear()

                For I = 1 To MaxZahlungsartenAnzahl
                    ' "Z" is a literal in the format string, so payment type 3 named "Karte"
                    ' becomes "Z003 Karte". That 5-character prefix is what
                    ' ComboBox_Funktionsauswahl_SelectedIndexChanged strips off.
                    If Zahlungsarten(I).Bezeichnung <> "" Then ComboBox_Funktionsauswahl.Items.Add(Format(I, "Z000 ") & Zahlungsarten(I).Bezeichnung)
                Next
                ComboBox_Funktionsauswahl.Focus()
        End Select

    End Sub

    Private Sub ComboBox_Funktionsauswahl_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox_Funktionsauswahl.SelectedIndexChanged
        ' Key index 0 means no key is selected, so nothing is changed.
        If AktuellePDATaste = 0 Then Exit Sub

        If TextBox_Beschriftung.Text = "" Then TextBox_Beschriftung.Text = ComboBox_Funktionsauswahl.Text
        ' The caption's 5th character is tested, not the selection's. With "Z003 Karte", an empty
        ' caption first becomes "Z003 Karte", its 5th character is a space, and it is cut to
        ' "Karte". Any caption with a space in that position is replaced in the same way. This
        ' handler does not save.
        If ComboBox_Funktionsauswahl.Text.Length >= 6 Then
            If Mid(TextBox_Beschriftung.Text, 5, 1) = " " Then
                TextBox_Beschriftung.Text = Microsoft.VisualBasic.Right(ComboBox_Funktionsauswahl.Text, ComboBox_Funktionsauswahl.Text.Length - 5)
            End If
        End If
    End Sub

    Private Sub TextBox_Artikelnummer_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Artikelnummer.KeyUp
        ' An empty box ends the handler before the Enter check, so Enter on an empty box does
        ' nothing.
        If TextBox_Artikelnummer.Text = "" Then Exit Sub

        If e.KeyCode = Keys.Enter Then

            ' Linear search that stops at the first article whose number or description matches
            ' the typed text, ignoring case. The combo gets the same "number | description" text
            ' used in its item list, and the save button's click handler is then run.
            For I = 1 To MaxArtikelAnzahlLoaded
                If TextBox_Artikelnummer.Text = Artikelliste(I).Artikelnummer Or TextBox_Artikelnummer.Text = Artikelliste(I).Artikelbezeichnung Then
                    TextBox_Beschriftung.Text = Artikelliste(I).Artikelbezeichnung
                    ComboBox_ArtikelAuswahl.Text = Artikelliste(I).Artikelnummer & " | " & Artikelliste(I).Artikelbezeichnung
                    btn_speichern.PerformClick()
                    Exit For
                End If
            Next
            ' The box is cleared whether or not an article matched.
            TextBox_Artikelnummer.Text = ""
        End If
    End Sub

    Private Sub TextBox_Artikelnummer_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_Artikelnummer.TextChanged

    End Sub

    Private Sub ComboBox_ArtikelAuswahl_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox_ArtikelAuswahl.SelectedIndexChanged
        If AktuellePDATaste = 0 Then Exit Sub

        If ComboBox_ArtikelAuswahl.Text <> "" Then
            Dim telegramm1 As String = ComboBox_ArtikelAuswahl.Text
            ' Splits an entry such as "4711 | Cola": "|" is at 6, so ipos is 7. The caption
            ' becomes the last 11 - 7 = 4 characters, "Cola". The combo keeps the first 5
            ' characters, trimmed to "4711". The saved key then holds only the number.
            Dim ipos As Integer = Microsoft.VisualBasic.InStr(ComboBox_ArtikelAuswahl.Text, "|", CompareMethod.Text) + 1
            TextBox_Beschriftung.Text = Microsoft.VisualBasic.Right(ComboBox_ArtikelAuswahl.Text, Microsoft.VisualBasic.Len(ComboBox_ArtikelAuswahl.Text) - ipos)
            ComboBox_ArtikelAuswahl.Text = Trim(Microsoft.VisualBasic.Left(telegramm1, ipos - 2))
            SpeichereAenderungenAnPDATasten(AktuellePDATaste)
        End If
    End Sub

    Private Sub TextBox_Beschriftung_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Beschriftung.KeyUp

        ' Saves on every key release, so each typed character is stored at once.
        SpeichereAenderungenAnPDATasten(AktuellePDATaste)
    End Sub

    Private Sub TextBox_Beschriftung_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_Beschriftung.TextChanged

    End Sub

    Private Sub TextBox_menge_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox_menge.KeyUp
        ' The quantity is saved only when Enter is pressed, unlike the caption.
        If e.KeyCode = Keys.Enter Then SpeichereAenderungenAnPDATasten(AktuellePDATaste)
    End Sub

    Private Sub TextBox_menge_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_menge.TextChanged

    End Sub

    Private Sub ComboBox_Sprungebene_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox_Sprungebene.SelectedIndexChanged
        ' Fills an empty caption from the level name by dropping its 4-character number prefix, so
        ' "005 Getränke" gives "Getränke". Entries starting with "001" are skipped.
        If TextBox_Beschriftung.Text = "" And ComboBox_Sprungebene.Text <> "" And Microsoft.VisualBasic.Left(ComboBox_Sprungebene.Text, 3) <> "001" Then TextBox_Beschriftung.Text = Microsoft.VisualBasic.Right(ComboBox_Sprungebene.Text, ComboBox_Sprungebene.Text.Length - 4)
    End Sub

    Private Sub btn_ebeneloeschen_Click(sender As Object, e As EventArgs) Handles btn_ebeneloeschen.Click
        Verschiebenvorgemerkt = -1
        ' Index -1 leaves the jump combo empty, so the caption rule in
        ' ComboBox_Sprungebene_SelectedIndexChanged does not fire before the save.
        ComboBox_Sprungebene.SelectedIndex = -1
        SpeichereAenderungenAnPDATasten(AktuellePDATaste)
    End Sub

    Private Sub Farbpanel_General_Click(sender As Object, e As EventArgs) Handles _
Farbpanel1.Click, Farbpanel6.Click, Farbpanel5.Click, Farbpanel3.Click, Farbpanel2.Click, Farbpanel4.Click, Farbpanel10.Click, Farbpanel12.Click, Farbpanel11.Click, Farbpanel9.Click, Farbpanel8.Click, Farbpanel7.Click

        ' The colour button's BackColor holds the chosen key colour, and both colour handlers set
        ' it before saving.
        btn_Tastenfarbe.BackColor = CType(sender, Panel).BackColor
        SpeichereAenderungenAnPDATasten(AktuellePDATaste)
    End Sub

    Private Sub btn_Tastenfarbe_Click(sender As System.Object, e As System.EventArgs) Handles btn_Tastenfarbe.Click
        ColorDialog1.Color = btn_Tastenfarbe.BackColor
        ' The dialog result is ignored. The dialog was preloaded with the current colour, so
        ' Cancel saves that colour again unchanged.
        ColorDialog1.ShowDialog()
        btn_Tastenfarbe.BackColor = ColorDialog1.Color
        SpeichereAenderungenAnPDATasten(AktuellePDATaste)

    End Sub

    Private Sub frm_PDAFlexXTasten_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' Cancelling stops the default help processing, and the form's own help is shown by form
        ' name instead.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub frm_PDAFlexXTasten_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim scount As Object
        scount = 0
        Dim myfarbschema() As String
        ' The chosen scheme string is split on commas. Only its first six entries are used, each
        ' without its first two characters, and only Farbpanel1 to Farbpanel6 are coloured here.
        myfarbschema = Split(myColorSchemes(My.Settings.StandardFarbSchema), ",")
        Farbpanel1.BackColor = HEXtoColor(myfarbschema(0).Substring(2))
        Farbpanel2.BackColor = HEXtoColor(myfarbschema(1).Substring(2))
        Farbpanel3.BackColor = HEXtoColor(myfarbschema(2).Substring(2))
        Farbpanel4.BackColor = HEXtoColor(myfarbschema(3).Substring(2))
        Farbpanel5.BackColor = HEXtoColor(myfarbschema(4).Substring(2))
        Farbpanel6.BackColor = HEXtoColor(myfarbschema(5).Substring(2))
        LadeTouchscreenTastenPDA()
        LadeTouchscreenEbenenPDA()
        CheckBox_PDAFertig.Checked = My.Settings.ZeigePDAFertig
        ' This runs before the level combo text is set to "001 " plus level 1's name, the same
        ' "NNN name" form used when a level is renamed.
        AktualisierePDAEbenenDefinition()
        ComboBox_Ebenenauswahl.Text = "001 " & PDAEbenen(1).EbeneName
        AktuellePDAEbene = 1

        CheckBox_PDAMehrTastenOpfern.Checked = My.Settings.PDAMehrTastenOpfern
        CheckBox_PDATastenOpfern.Checked = My.Settings.PDATastenOpfern

        ' Multi-key sacrifice is available only while single-key sacrifice is on. Otherwise it is
        ' disabled and forced off, even if saved as on.
        If CheckBox_PDATastenOpfern.Checked = True Then
            CheckBox_PDAMehrTastenOpfern.Enabled = True
        Else
            CheckBox_PDAMehrTastenOpfern.Enabled = False
            CheckBox_PDAMehrTastenOpfern.Checked = False
        End If


        ZeigeHybridansicht()
        ComboBox_ArtikelAuswahl.Items.Clear()
        ' Items use "number | description", the form parsed by
        ' ComboBox_ArtikelAuswahl_SelectedIndexChanged.
        For I = 1 To MaxArtikelAnzahlLoaded
            ComboBox_ArtikelAuswahl.Items.Add(Artikelliste(I).Artikelnummer & " | " & Artikelliste(I).Artikelbezeichnung)
        Next

        SetMobileDeviceTypeOptions()

    End Sub

    Private Sub ComboBox_Ebenenauswahl_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox_Ebenenauswahl.KeyUp
        AktualisierePDAEbenenDefinition()
    End Sub

    Private Sub ComboBox_Ebenenauswahl_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox_Ebenenauswahl.SelectedIndexChanged
        ' The combo index is zero-based and levels start at 1. After the redraw, key 1 is always
        ' the selected key.
        AktuellePDAEbene = ComboBox_Ebenenauswahl.SelectedIndex + 1
        TextBox_EbenenName.Text = PDAEbenen(AktuellePDAEbene).EbeneName
        ComboBox_LinkTaste.SelectedIndex = PDAEbenen(AktuellePDAEbene).LinkTaste
        ZeichnePDATouchTasten(AktuellePDAEbene)
        AktuellePDATaste = 1
        BefuellePDATouchtastenInfos(AktuellePDATaste)
    End Sub

    Private Sub ComboBox_LinkTaste_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox_LinkTaste.KeyUp

    End Sub

    Private Sub ComboBox_LinkTaste_LostFocus(sender As Object, e As System.EventArgs) Handles ComboBox_LinkTaste.LostFocus
        ' Before the number is given to the current level, it is removed from every level 1 to 200
        ' that already has it by setting that level's LinkTaste to 0. The "keine" check keeps CInt
        ' away from that text.
        If ComboBox_LinkTaste.Text <> "keine" Then
            For I = 1 To 200
                If PDAEbenen(I).LinkTaste = CInt(ComboBox_LinkTaste.Text) Then PDAEbenen(I).LinkTaste = 0
            Next
        End If
        ' The current level stores the selected index, not the parsed text.
        PDAEbenen(AktuellePDAEbene).LinkTaste = ComboBox_LinkTaste.SelectedIndex
        AktualisierePDAEbenenDefinition()
    End Sub

    Private Sub ComboBox_LinkTaste_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBox_LinkTaste.SelectedIndexChanged

    End Sub

    Private Sub TextBox_EbenenName_LostFocus(sender As Object, e As System.EventArgs) Handles TextBox_EbenenName.LostFocus
        PDAEbenen(AktuellePDAEbene).EbeneName = TextBox_EbenenName.Text
        AktualisierePDAEbenenDefinition()
        ' The name is stored, the level definition refreshed and the levels saved before the combo
        ' text is rebuilt. Level 7 named "Bar" shows as "007 Bar".
        SpeichereTouchscreenEbenenPDA()
        ComboBox_Ebenenauswahl.Text = AktuellePDAEbene.ToString("000") & " " & PDAEbenen(AktuellePDAEbene).EbeneName
    End Sub

    Private Sub TextBox_EbenenName_TextChanged(sender As Object, e As System.EventArgs) Handles TextBox_EbenenName.TextChanged

    End Sub

End Class
