' Runs the touch-key editor: it builds a grid of numbered buttons in Panel_Touchtasten, paints
' them from the shared Touchtasten array, and lets the user pick a key to edit or drag one key
' onto another to swap their settings. ErstelleTouchTasten must run before BefuelleTouchTasten,
' because the fill only touches buttons whose AktiveButtonsInBuchenForm flag is set.
' LoescheTouchTasten disposes those buttons and clears the flags. Dragging is a state machine over
' MouseDown, MouseMove, MouseUp and Click, shared through TastenVerschiebenMitFinger,
' TastenVerschiebenMitFingerJetzt and TastenVerschiebenAuchGeschoben. Option Compare Text makes
' the string comparisons here case-insensitive.
Option Compare Text

Imports IDEALSoftware.VpeProfessional.Data

Partial Public Class frm_FlexXTasten
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Switches the editor fields to match the chosen key type. The four types are article key,
    ''' jump key, function key and payment key. Each branch sets label texts, enables or clears the
    ''' matching inputs, and moves focus to the field the user must fill next.
    ''' </summary>
    Private Sub ComboBox_Tastenart_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Tastenart.SelectedIndexChanged
        ' Parks the shared function/payment combo at a fixed spot, hidden and narrow, so the
        ' article and jump types never show it. The function and payment branches move it over the
        ' article-number box again.
        ComboBox_Funktionsauswahl.Left = 833
        ComboBox_Funktionsauswahl.Top = 40
        ComboBox_Funktionsauswahl.Width = 160
        ComboBox_Funktionsauswahl.Visible = False

        ' Matching ignores case because of Option Compare Text. There is no Case Else, so any
        ' other text only gets the parking step above.
        Select Case ComboBox_Tastenart.Text

            Case "Artikeltaste"
                lbl_artikel.Text = "Artikel wählen:"
                lbl_sprungebene.Text = "Zielebene:"

                ComboBox_Sprungebene.Enabled = True
                ComboBox_Zielbereich.Enabled = True

                lbl_menge.Text = "Menge:"
                ' The default quantity uses a comma decimal separator.
                TextBox_menge.Text = "1,0"
                TextBox_menge.Enabled = True
                TextBox_Artikelnummer.Text = ""
                TextBox_Artikelnummer.Enabled = True

                ComboBox_Funktionsauswahl.Text = ""
                ComboBox_Funktionsauswahl.Enabled = False


                ComboBox_ArtikelAuswahl.Enabled = True
                ' Prefills the article picker with the article number stored on the currently
                ' edited key.
                ComboBox_ArtikelAuswahl.Text = Touchtasten(Tastennummer).Artikelnummer
                TextBox_Artikelnummer.Focus()

            Case "Sprungtaste"
                lbl_artikel.Text = ""
                ComboBox_Funktionsauswahl.Text = ""
                ComboBox_Funktionsauswahl.Enabled = False

                ComboBox_ArtikelAuswahl.Enabled = False
                ComboBox_ArtikelAuswahl.Text = ""
                lbl_sprungebene.Text = "Zielebene:"
                ComboBox_Sprungebene.Enabled = True
                ComboBox_Sprungebene.Text = ""
                ComboBox_Zielbereich.Enabled = True
                ComboBox_Zielbereich.Text = ""

                lbl_menge.Text = ""
                TextBox_menge.Text = ""
                TextBox_menge.Enabled = False
                TextBox_Artikelnummer.Text = ""
                TextBox_Artikelnummer.Enabled = False

                ' Setting SelectedIndex fails with an exception unless the stored Zielebene lies
                ' between -1 and the last item index of ComboBox_Sprungebene.
                ComboBox_Sprungebene.SelectedIndex = Touchtasten(Tastennummer).Zielebene
                TextBox_Beschriftung.Focus()

            Case "Funktionstaste"
                '           or es ist eine Funktionstaste, dann bekommt der User hier eine Auswahlmöglichkeit angeboten 
                '          in der ComboBox und muss was auswählen!! 
                ComboBox_Funktionsauswahl.Left = TextBox_Artikelnummer.Left
                ' Overlays the article-number box exactly, one pixel higher and wider, because
                ' that box is disabled and blanked for this type.
                ComboBox_Funktionsauswahl.Top = TextBox_Artikelnummer.Top - 1
                ComboBox_Funktionsauswahl.Width = 280
                ComboBox_Funktionsauswahl.Visible = True
                lbl_artikel.Text = "Funktion wählen:"
                ComboBox_Funktionsauswahl.Enabled = True

                ComboBox_ArtikelAuswahl.Enabled = False
                lbl_sprungebene.Text = ""
                ComboBox_Sprungebene.Enabled = False
                ComboBox_Sprungebene.Text = ""
                ComboBox_Zielbereich.Enabled = False
                ComboBox_Zielbereich.Text = ""

                lbl_menge.Text = ""
                TextBox_menge.Text = ""
                TextBox_menge.Enabled = False
                TextBox_Artikelnummer.Text = ""
                TextBox_Artikelnummer.Enabled = False
                ' The list is cleared before it is refilled, so choosing this type again does not
                ' add duplicate entries.
                ComboBox_Funktionsauswahl.Items.Clear()

                ComboBox_Funktionsauswahl.Items.Add("Abbrechen")
                ComboBox_Funktionsauswahl.Items.Add("Fertig")
                ComboBox_Funktionsauswahl.Items.Add("Artikel verbuchen")
                ComboBox_Funktionsauswahl.Items.Add("Nächste Buchung")
                ComboBox_Funktionsauswahl.Items.Add("Tischwechsel")
                ComboBox_Funktionsauswahl.Items.Add("Buchungsdetails")
                ComboBox_Funktionsauswahl.Items.Add("Tisch Splitten")
                ComboBox_Funktionsauswahl.Items.Add("Kassenlade öffnen")
                ComboBox_Funktionsauswahl.Items.Add("Sitzplatz")
                ComboBox_Funktionsauswahl.Items.Add("Textfeld")
                ComboBox_Funktionsauswahl.Items.Add("Normalpreis")

                ComboBox_Funktionsauswahl.Items.Add("Bildschirmtastatur")
                ComboBox_Funktionsauswahl.Items.Add("Kundeninfo einfügen")
                ComboBox_Funktionsauswahl.Items.Add("Kundeninfo entfernen")
                ComboBox_Funktionsauswahl.Items.Add("Kunde mit Nummer")
                ComboBox_Funktionsauswahl.Items.Add("Kundenkarten aufladen")
                ComboBox_Funktionsauswahl.Items.Add("Kundenkarten auszahlen")
                ComboBox_Funktionsauswahl.Items.Add("Punkte einlösen")
                ComboBox_Funktionsauswahl.Items.Add("Preis ändern")
                ComboBox_Funktionsauswahl.Items.Add("Artikelsuche")
                ComboBox_Funktionsauswahl.Items.Add("Tisch übergeben")
                ComboBox_Funktionsauswahl.Items.Add("Ferndisplay Abruf")
                ComboBox_Funktionsauswahl.Items.Add("Zimmerinfo")
                ComboBox_Funktionsauswahl.Items.Add("Artikelinfo")
                ComboBox_Funktionsauswahl.Items.Add("1 Artikel plus")
                ComboBox_Funktionsauswahl.Items.Add("Allergiker Artikelsuche")
                ComboBox_Funktionsauswahl.Items.Add("Ausfolgenummern Reset")
                ComboBox_Funktionsauswahl.Items.Add("Stammgast eingeben")
                ComboBox_Funktionsauswahl.Items.Add("Externe Software starten")
                ComboBox_Funktionsauswahl.Items.Add("Interne Belege einschalten")
                ComboBox_Funktionsauswahl.Items.Add("Interne Belege ausschalten")
                ComboBox_Funktionsauswahl.Items.Add("Signierten Nullbeleg erstellen")
                ComboBox_Funktionsauswahl.Items.Add("Zwischensumme (LCD)")
                ' Appends named price levels after the fixed functions, skipping slot 0 and the
                ' last index. Example: Nummer 3 with Bezeichnung "Happy" becomes "P003 Happy".
                ' Levels with an empty name are left out.
                For i = 1 To (MaxPreisebenenAnzahl - 1)
                    If Preisebenen(i).Bezeichnung <> "" Then ComboBox_Funktionsauswahl.Items.Add("P" & Format(Preisebenen(i).Nummer, "000 ") & Preisebenen(i).Bezeichnung)
                Next
                ComboBox_Funktionsauswahl.Focus()

            Case "Zahlart"
                ComboBox_Funktionsauswahl.Left = TextBox_Artikelnummer.Left
                ComboBox_Funktionsauswahl.Top = TextBox_Artikelnummer.Top - 1
                ComboBox_Funktionsauswahl.Width = 280
                ComboBox_Funktionsauswahl.Visible = True
                lbl_artikel.Text = "Zahlart wählen:"
                ComboBox_Funktionsauswahl.Enabled = True

                ComboBox_ArtikelAuswahl.Enabled = False
                lbl_sprungebene.Text = ""
                ComboBox_Sprungebene.Enabled = False
                ComboBox_Sprungebene.Text = ""
                ComboBox_Zielbereich.Enabled = False
                ComboBox_Zielbereich.Text = ""

                lbl_menge.Text = ""
                TextBox_menge.Text = ""
                TextBox_menge.Enabled = False
                TextBox_Artikelnummer.Text = ""
                TextBox_Artikelnummer.Enabled = False
                ComboBox_Funktionsauswahl.Items.Clear()

                ' Lists payment types 1 through MaxZahlungsartenAnzahl, prefixed with their array
                ' index. Example: index 2 is formatted by "Z000 " as "Z002 " followed by the name.
                ' Entries with an empty name are skipped.
                For i = 1 To MaxZahlungsartenAnzahl
                    If Zahlungsarten(i).Bezeichnung <> "" Then ComboBox_Funktionsauswahl.Items.Add(Format(i, "Z000 ") & Zahlungsarten(i).Bezeichnung)
                Next
                ComboBox_Funktionsauswahl.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' Fills in defaults when an article is picked. It only sets the caption if none was typed yet,
    ''' and forces the key to visible and active.
    ''' </summary>
    Private Sub ComboBox_Auswahl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_ArtikelAuswahl.SelectedIndexChanged
        ' Tastennummer 0 means no key is selected (slot 0 is also the swap buffer), so nothing is
        ' changed.
        If Tastennummer = 0 Then
        Else
            If ComboBox_ArtikelAuswahl.Text <> "" Then
                ' Pos points two characters past the first "|" (InStr is 1-based). Example: "4711
                ' | Cola" has the pipe at 6, so Pos is 7, and Right takes 11 - 7 = 4 characters,
                ' giving "Cola". Without a "|", Pos is 1 and only the first character is dropped.
                Dim Pos As Integer = InStr(ComboBox_ArtikelAuswahl.Text, "|") + 1
                If TextBox_Beschriftung.Text = "" Then TextBox_Beschriftung.Text = Strings.Right(ComboBox_ArtikelAuswahl.Text, Len(ComboBox_ArtikelAuswahl.Text) - Pos)
                If CheckBox_sichtbar.Checked = False Then CheckBox_sichtbar.Checked = True
                If CheckBox_aktiv.Checked = False Then CheckBox_aktiv.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates up to MaxTastenProEbene buttons row by row for the layout variant xBereich (0, 1 or
    ''' 2). It records each button's home position and marks it active. Layout is suspended so the
    ''' whole batch is laid out once at the end.
    ''' </summary>
    Private Sub ErstelleTouchTasten(xBereich As Integer)

        Me.SuspendLayout()

        Dim xPosX As Integer = 0
        Dim xPosY As Integer = 0
        Dim xBtnHoehe As Integer = 0
        Dim xBtnBreite As Integer = 0

        ' Button size comes from the available area divided by the configured rows and columns.
        ' The Integer assignment rounds the Double result. Example: panel width 788 with ButtonsX0
        ' = 8 gives (788 - 16) / 8 = 96.5, which rounds to 96. Variant 1 takes its height from the
        ' ButtonsY0 setting. Any other xBereich leaves both sizes at 0.
        Select Case xBereich
            Case 0
                xBtnHoehe = (Me.Height - 100) / My.Settings.ButtonsY0
                xBtnBreite = (Panel_Touchtasten.Width - 16) / My.Settings.ButtonsX0
            Case 1
                xBtnHoehe = (Me.Height - 100) / My.Settings.ButtonsY0
                xBtnBreite = (Panel_Touchtasten.Width - 16) / My.Settings.ButtonsX1
            Case 2
                xBtnHoehe = Panel_Touchtasten.Height / My.Settings.ButtonsY2
                xBtnBreite = Panel_Touchtasten.Width / My.Settings.ButtonsX2
        End Select

        ' The globals are stored before the width is increased by 1, so they hold the unadjusted
        ' cell size.
        BtnHoeheGlobal = xBtnHoehe
        BtnBreiteGlobal = xBtnBreite
        ' With the extra pixel and the 4-pixel trim below, a 96 cell yields a 93-wide button at x
        ' + 2. The next cell then starts at x + 94.
        xBtnBreite += 1
        For i = 1 To MaxTastenProEbene

            ' Index 0 is never used for a button, which keeps slot 0 of Touchtasten free as
            ' scratch space for swapping.
            btnArrayArtikelButtons(i) = New Button

            ' Updated on every pass, so after the loop it holds the index of the last button
            ' created, including after an early Exit For.
            MaxVisibletouchButtons = i
            With btnArrayArtikelButtons(i)

                .FlatStyle = FlatStyle.Flat

                .BackColor = Color.White

                .Font = Touchtasten(i).Font
                ' The name is the key index as text. Every mouse handler converts it back with
                ' CInt, so it must stay numeric.
                .Name = i
                .Text = i
                .Size = New Size(xBtnBreite - 4, xBtnHoehe - 4)
                .Location = New Point(xPosX + 2, xPosY + 2)
                .Visible = True
                .Image = Nothing

                Panel_Touchtasten.Controls.Add(btnArrayArtikelButtons(i))

                ' Handlers are attached once per new button instance. LoescheTouchTasten disposes
                ' the instances, so recreating the grid never stacks handlers on one button.
                AddHandler btnArrayArtikelButtons(i).MouseEnter, AddressOf btnArrayArtikelButtons_MouseEnter
                ' dieAufgerufene Routine kümmert sich um das Setzen der 
                ' komplexen Fokussierungsanzeige
                AddHandler btnArrayArtikelButtons(i).Click, AddressOf btnArrayArtikelButtons_Click
                AddHandler btnArrayArtikelButtons(i).MouseDown, AddressOf btnArrayArtikelButtons_MouseDown
                AddHandler btnArrayArtikelButtons(i).MouseUp, AddressOf btnArrayArtikelButtons_MouseUp
                AddHandler btnArrayArtikelButtons(i).MouseMove, AddressOf btnArrayArtikelButtons_MouseMove

            End With

            ' Each button's original top-left is kept per index, separately from the control.
            ' Dragging moves the control itself.
            btnArrayNormalLinks(i) = xPosX + 2
            btnArrayNormalOben(i) = xPosY + 2

            ' Only flagged buttons are refilled by BefuelleTouchTasten or disposed by
            ' LoescheTouchTasten. Indexes after an early exit stay unflagged.
            AktiveButtonsInBuchenForm(i) = True

            xPosX += btnArrayArtikelButtons(i).Width + 1

            ' Wraps to a new row, 3 pixels lower, when the next button would cross the right edge.
            ' That edge is the panel width for variants 0 and 2 and a fixed 300 for variant 1. The
            ' loop ends once the next row would start below the usable height.
            Select Case xBereich
                Case 0
                    If (xPosX + btnArrayArtikelButtons(i).Width) > Panel_Touchtasten.Width Then
                        'Wenn daß Feld abgeschlossen ist - in x Richtung - dann x wieder auf Null und in die nächste y reihe
                        xPosX = 0
                        xPosY += (btnArrayArtikelButtons(i).Height + 3)
                    End If
                    If xPosY > (Me.Height - 100) - (xBtnHoehe + 1) + My.Settings.ButtonsY0 Then
                        Exit For
                    End If
                Case 1
                    If (xPosX + btnArrayArtikelButtons(i).Width) > 300 Then
                        'Wenn daß Feld abgeschlossen ist - in x Richtung - dann x wieder auf Null und in die nächste y reihe
                        xPosX = 0
                        xPosY += (btnArrayArtikelButtons(i).Height + 3)
                    End If
                    If xPosY > (Me.Height - 100) - (xBtnHoehe + 1) + My.Settings.ButtonsY0 Then
                        Exit For
                    End If
                Case 2
                    If (xPosX + btnArrayArtikelButtons(i).Width) > Panel_Touchtasten.Width Then
                        'Wenn daß Feld abgeschlossen ist - in x Richtung - dann x wieder auf Null und in die nächste y reihe
                        xPosX = 0
                        xPosY += (btnArrayArtikelButtons(i).Height + 3)
                    End If
                    If xPosY > Panel_Touchtasten.Height - (xBtnHoehe + 1) + My.Settings.ButtonsY2 Then
                        Exit For
                    End If
            End Select

        Next
        ' The panel is resized only after layout, so the sizes above were computed from its
        ' previous dimensions. AutoScroll lets rows beyond 387 pixels be reached.
        If xBereich = 0 Then
            Panel_Touchtasten.Width = 788
            Panel_Touchtasten.Height = 387
            Panel_Touchtasten.AutoScroll = True
        End If

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Disposes every button flagged active and clears its flag, so a following ErstelleTouchTasten
    ''' starts from an empty set.
    ''' </summary>
    Private Sub LoescheTouchTasten()

        For i = 1 To MaxTastenProEbene
            If AktiveButtonsInBuchenForm(i) = True Then
                btnArrayArtikelButtons(i).Dispose()
                AktiveButtonsInBuchenForm(i) = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies caption, font and icon from Touchtasten onto each active button, then picks its
    ''' colours.
    ''' </summary>
    Private Sub BefuelleTouchTasten()
        For i = 1 To MaxTastenProEbene
            If AktiveButtonsInBuchenForm(i) = True Then

                btnArrayArtikelButtons(i).Text = Touchtasten(i).Beschriftung
                btnArrayArtikelButtons(i).Font = Touchtasten(i).Font
                btnArrayArtikelButtons(i).Image = Touchtasten(i).Icon
                ' Hidden keys always show white. Keys with an unset (default) colour show light
                ' gray. All others show their stored colour.
                If Not Touchtasten(i).Visible Then
                    btnArrayArtikelButtons(i).BackColor = Color.White
                ElseIf Touchtasten(i).Farbe = Nothing Then
                    btnArrayArtikelButtons(i).BackColor = Color.LightGray
                Else
                    btnArrayArtikelButtons(i).BackColor = Touchtasten(i).Farbe
                End If
                ' White text is used when Farbschattierung of the back colour is below 256,
                ' otherwise black.
                If (Farbschattierung(btnArrayArtikelButtons(i).BackColor) < 256) Then
                    btnArrayArtikelButtons(i).ForeColor = Color.White
                Else
                    btnArrayArtikelButtons(i).ForeColor = Color.Black
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Drives both drag-following and drop handling. While the button is held (Jetzt still False),
    ''' it moves the source button under the finger. After MouseUp sets Jetzt, the button raising
    ''' the next MouseMove is treated as the drop target.
    ''' </summary>
    Private Sub btnArrayArtikelButtons_MouseMove(sender As Object, e As MouseEventArgs)
        Dim Button As Control = CType(sender, Control)
        ' Any move also updates the focus key, like MouseEnter does.
        TastenFokusTaste = CInt(CType(sender, Control).Name)

        ' And does not short-circuit here, but CType of a Control sender only returns Nothing when
        ' sender itself is Nothing.
        If Not (Button Is Nothing) And TastenVerschiebenMitFingerJetzt = True Then    ' = anzeige an, es wurde abgebrochen
            ' A release without real movement just selects the key under the pointer for editing.
            If TastenVerschiebenAuchGeschoben = False Then
                Tastennummer = Button.Name
                BefuelleTouchtastenInfos(Tastennummer)
            Else
                ' Swaps the settings of source and target key. Both copies go through
                ' Touchtasten(0) as a temporary slot. Only the 14 fields listed are exchanged; any
                ' other field of a key stays where it was. Dropping a key on itself leaves it
                ' unchanged.
                Quelltaste = TastenVerschiebenMitFinger
                Zieltaste = Button.Name
                ' zuerst wichtige Daten in freien Speicherraum auslagern
                Touchtasten(0).Artikelnummer = Touchtasten(Zieltaste).Artikelnummer
                Touchtasten(0).Beschriftung = Touchtasten(Zieltaste).Beschriftung
                Touchtasten(0).WertEnabled = Touchtasten(Zieltaste).WertEnabled
                Touchtasten(0).Farbe = Touchtasten(Zieltaste).Farbe
                Touchtasten(0).Font = Touchtasten(Zieltaste).Font
                Touchtasten(0).FunktionsArt = Touchtasten(Zieltaste).FunktionsArt
                Touchtasten(0).FunktionsUnterArt = Touchtasten(Zieltaste).FunktionsUnterArt
                Touchtasten(0).Icon = Touchtasten(Zieltaste).Icon
                Touchtasten(0).Menge = Touchtasten(Zieltaste).Menge
                Touchtasten(0).Visible = Touchtasten(Zieltaste).Visible
                Touchtasten(0).ZeigeNurWennManager = Touchtasten(Zieltaste).ZeigeNurWennManager
                Touchtasten(0).ZeigeNurWennSonderberechtigung2 = Touchtasten(Zieltaste).ZeigeNurWennSonderberechtigung2
                Touchtasten(0).Zielbereich = Touchtasten(Zieltaste).Zielbereich
                Touchtasten(0).Zielebene = Touchtasten(Zieltaste).Zielebene
                ' Dann die reine Verschiebeaktion
                Touchtasten(Zieltaste).Artikelnummer = Touchtasten(Quelltaste).Artikelnummer
                Touchtasten(Zieltaste).Beschriftung = Touchtasten(Quelltaste).Beschriftung
                Touchtasten(Zieltaste).WertEnabled = Touchtasten(Quelltaste).WertEnabled
                Touchtasten(Zieltaste).Farbe = Touchtasten(Quelltaste).Farbe
                Touchtasten(Zieltaste).Font = Touchtasten(Quelltaste).Font
                Touchtasten(Zieltaste).FunktionsArt = Touchtasten(Quelltaste).FunktionsArt
                Touchtasten(Zieltaste).FunktionsUnterArt = Touchtasten(Quelltaste).FunktionsUnterArt
                Touchtasten(Zieltaste).Icon = Touchtasten(Quelltaste).Icon
                Touchtasten(Zieltaste).Menge = Touchtasten(Quelltaste).Menge
                Touchtasten(Zieltaste).Visible = Touchtasten(Quelltaste).Visible
                Touchtasten(Zieltaste).ZeigeNurWennManager = Touchtasten(Quelltaste).ZeigeNurWennManager
                Touchtasten(Zieltaste).ZeigeNurWennSonderberechtigung2 = Touchtasten(Quelltaste).ZeigeNurWennSonderberechtigung2
                Touchtasten(Zieltaste).Zielbereich = Touchtasten(Quelltaste).Zielbereich
                Touchtasten(Zieltaste).Zielebene = Touchtasten(Quelltaste).Zielebene
                ' Dann die Daten aus dem freien Speicherraum wieder zurück
                Touchtasten(Quelltaste).Artikelnummer = Touchtasten(0).Artikelnummer
                Touchtasten(Quelltaste).Beschriftung = Touchtasten(0).Beschriftung
                Touchtasten(Quelltaste).WertEnabled = Touchtasten(0).WertEnabled
                Touchtasten(Quelltaste).Farbe = Touchtasten(0).Farbe
                Touchtasten(Quelltaste).Font = Touchtasten(0).Font
                Touchtasten(Quelltaste).FunktionsArt = Touchtasten(0).FunktionsArt
                Touchtasten(Quelltaste).FunktionsUnterArt = Touchtasten(0).FunktionsUnterArt
                Touchtasten(Quelltaste).Icon = Touchtasten(0).Icon
                Touchtasten(Quelltaste).Menge = Touchtasten(0).Menge
                Touchtasten(Quelltaste).Visible = Touchtasten(0).Visible
                Touchtasten(Quelltaste).ZeigeNurWennManager = Touchtasten(0).ZeigeNurWennManager
                Touchtasten(Quelltaste).ZeigeNurWennSonderberechtigung2 = Touchtasten(0).ZeigeNurWennSonderberechtigung2
                Touchtasten(Quelltaste).Zielbereich = Touchtasten(0).Zielbereich
                Touchtasten(Quelltaste).Zielebene = Touchtasten(0).Zielebene
                ' All drag state is reset after the swap, so the next MouseDown starts a new
                ' gesture.
                Quelltaste = 0
                Zieltaste = 0
                ' Repaints every button from the swapped data before the target is selected and
                ' its details are shown.
                BefuelleTouchTasten()
                TastenVerschiebenMitFingerJetzt = False
                TastenVerschiebenAuchGeschoben = False
                TastenVerschiebenMitFinger = 0
                TouchTastenGroesseWiederherstellen()
                Tastennummer = Button.Name    ' Buttonid
                BefuelleTouchtastenInfos(Tastennummer)
            End If
        Else
            ' Only a gesture started by MouseDown is tracked. Movement must first exceed 50 pixels
            ' on either axis from the press point. Example: a press at x = 400 starts dragging at
            ' x = 451, not at 440. After that, every move follows the finger because AuchGeschoben
            ' stays True.
            If TastenVerschiebenMitFinger <> 0 Then
                Dim Bewegungsspielraum As Integer = 50
                If TastenVerschiebenAuchGeschoben Or AnfangsFingerPositionX > Control.MousePosition.X + Bewegungsspielraum Or AnfangsFingerPositionX < Control.MousePosition.X - Bewegungsspielraum Or AnfangsFingerPositionY > Control.MousePosition.Y + Bewegungsspielraum Or AnfangsFingerPositionY < Control.MousePosition.Y - Bewegungsspielraum Then
                    TastenVerschiebenAuchGeschoben = True
                    Dim xbreite As Integer = CType(sender, Control).Width
                    ' Converts the screen cursor position into panel coordinates by subtracting
                    ' the form and panel offsets. The button is centred horizontally with the
                    ' cursor 20 pixels below its top, and brought to the front so it stays visible
                    ' over its neighbours.
                    CType(sender, Control).Left = Control.MousePosition.X - Me.Left - Panel_Touchtasten.Left - CInt(xbreite / 2)
                    CType(sender, Control).Top = Control.MousePosition.Y - Me.Top - Panel_Touchtasten.Top - 20
                    CType(sender, Control).BringToFront()
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Marks the gesture as released, so the next MouseMove completes it as either a selection or a
    ''' swap.
    ''' </summary>
    Private Sub btnArrayArtikelButtons_MouseUp(sender As Object, e As MouseEventArgs)
        TastenVerschiebenMitFingerJetzt = True
    End Sub
    ''' <summary>
    ''' Records the press point for the 50-pixel threshold. The source key is only taken when no
    ''' gesture is pending.
    ''' </summary>
    Private Sub btnArrayArtikelButtons_MouseDown(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            AnfangsFingerPositionX = Control.MousePosition.X
            AnfangsFingerPositionY = Control.MousePosition.Y
            If TastenVerschiebenMitFinger = 0 Then TastenVerschiebenMitFinger = CType(sender, Control).Name
        End If
    End Sub
    ''' <summary>
    ''' Tracks the key under the pointer by its numeric name.
    ''' </summary>
    Private Sub btnArrayArtikelButtons_MouseEnter(sender As Object, e As EventArgs)
        TastenFokusTaste = CInt(CType(sender, Control).Name)
    End Sub

    ''' <summary>
    ''' Selects a key for editing.
    ''' </summary>
    Private Sub btnArrayArtikelButtons_Click(sender As Object, e As EventArgs)
        ' A click cancels any pending drag state, so a plain tap is not later treated as a drop.
        TastenVerschiebenMitFinger = 0
        TastenVerschiebenMitFingerJetzt = False
        TastenVerschiebenAuchGeschoben = False
        Dim passendeButtonid As Integer = CInt(CType(sender, Control).Name)

        ' Called while Tastennummer still names the previously selected key, before the selection
        ' switches.
        SpeichereAenderungenAnTasten()


        Tastennummer = passendeButtonid

        ' A key with neither caption nor function sub-type has its function type reset to 0.
        If Touchtasten(Tastennummer).Beschriftung = "" And Touchtasten(Tastennummer).FunktionsUnterArt = "" Then
            touchtasten(Tastennummer).FunktionsArt = 0
            ' ansonsten ist der inhalt ja ok, und wird nicht verändert.....
        End If

        ' Keys without a caption get the configured default font, bold or regular according to the
        ' settings.
        If touchtasten(Tastennummer).Beschriftung = "" Then
            If My.Settings.StandardSchriftartBold = True Then
                touchtasten(Tastennummer).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse, FontStyle.Bold)
            Else
                touchtasten(Tastennummer).Font = New Font(My.Settings.StandardSchriftartName, My.Settings.StandardSchriftartGroesse, FontStyle.Regular)
            End If


        End If

        ' Shows the selected key's data in the editor fields.
        BefuelleTouchtastenInfos(Tastennummer)

        ' The copy, paste, delete and cut menu items are enabled once a key is selected.
        TasteKopierenToolStripMenuItem.Enabled = True
        TasteEinfügenToolStripMenuItem.Enabled = True
        TasteLöschenToolStripMenuItem.Enabled = True
        TasteAusschneidenToolStripMenuItem.Enabled = True
        TextBox_Artikelnummer.Focus()
    End Sub

End Class
