' Sets up the booking form and lays out its touch keys. The load handler does its work in a fixed
' order. It first refuses to open for an Afterlife licence, then restores the window and splits
' the client area into areas 0, 1 and 2. Next it fills those areas with keys and works out the
' price level, first from happy hour and then from the customer. It then settles which operator
' owns the table and loads the table's contents. ZeigeTischDatenLinksOben builds the title bar
' from the table, operator, price level and customer state set up during the load.
' BefuelleTouchTastenBereich styles one area's buttons from the keys loaded for one level. The
' remaining handlers drag and clamp the modify panel, close it, and set the course of the last
' booked item.
Option Compare Text

Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    'für Mehr Wenigerbuttons

    '--------- PANEL MOVE ------------
    Dim PanelPos As Point

    ''' <summary>
    ''' The steps run in order because later ones read what earlier ones set: the layout must come
    ''' before the keys are filled, and the price level and customer must be known before the title
    ''' is built.
    ''' </summary>
    Private Sub frm_buchen_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim xFarbeZumAbtasten As Color
        istInArtikelAktualisieren = False

        ListView_Buchungsdetails.Visible = False

        ' In Afterlife mode the table lock is released and the form closes. Exit Sub is needed
        ' because Close does not stop this method, so without it the rest of the setup would still
        ' run.
        If Afterlife = True Then
            MessageboxSelf("Mit einer Backoffice-Lizenz können Sie keine Buchungen erstellen!", "Backoffice Lizenz", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SperreTischNummer(Tischnummer, False, "")

            Close()
            Exit Sub
        End If

        ' The window is returned to the normal state first so that the saved size and position
        ' apply to a normal window rather than a maximized or minimized one.
        WindowState = FormWindowState.Normal
        Width = My.Settings.Fensterbreite
        Height = My.Settings.Fensterhoehe
        Left = My.Settings.FensterPosLeft
        Top = My.Settings.FensterPosTop

        InBuchungAbgemeldet = False
        BuchungsMaskeIstGesperrt = False

        ' Bildschirmteilung is the x position that splits area 1 on the left from areas 0 and 2.
        ' BildschirmteilungOben is the y position that splits area 2 at the top from area 0 below
        ' it.
        Bildschirmteilung = My.Settings.Bildschirmteilung
        BildschirmteilungOben = My.Settings.BildschirmteilungOben
        Panel_modifizieren.Width = 747
        Panel_modifizieren.Height = 660
        ' The setting is padded with one space on each side, so a value such as "abc" is stored as
        ' " abc ".
        SpeisenaenderungsKuerzel = " " & My.Settings.SpeisenaenderungsKuerzel & " "
        ' FormatNumber uses the current culture and two decimals. A multiplier of 1.5 shows as
        ' "+/- 1.50" in an English culture.
        lbl_MehrWenigerMultiplikator.Text = "+/- " & FormatNumber(My.Settings.MehrWenigerMultiplikator, 2)
        TastaturPuffer.Clear()
        Dim ZahlenPufferIstSchonGesetzt = False
        Dim ZahlenPuffer = -1

        Panel_Allergiker.Visible = False
        BefindetSichInnerhalbButtonClick = False
        GlobalSummeKundenkarte = 0


        ZeigeAlsNaechstesArtikelInformation = False ' damit nach Buchen und modifizieren der Preis ausgegeben wird
        EinmalNichtNachUnterTischFragen = False
        textbox_statusmeldungen.Text = ""
        KundenAnzeigeAusgabe("#", "#")
        ' Clears the customer so that none carries over from an earlier booking. A customer is
        ' loaded again below only when the table has a customer number.
        KundenInfo = Nothing
        LadeArtikelDatenbank(0, "")

        ' Table 0 shows the close button across the top-left, with the width of area 1, and hides
        ' the picture box. Any other table does the opposite.
        If Tischnummer = 0 Then
            btn_vorschauschliessen.Left = 0
            btn_vorschauschliessen.Top = 0
            btn_vorschauschliessen.Width = Panel_Bereich1.Width
            btn_vorschauschliessen.Visible = True
            pic_bonitflexX.Visible = False
        Else
            btn_vorschauschliessen.Visible = False
            pic_bonitflexX.Visible = True
        End If


        '---------- AUTOMATISCHER Wiedereinstig aus dem Parken -----------
        If AutomatischerWiedereinstiegTischnummer <> 0 Then Tischnummer = AutomatischerWiedereinstiegTischnummer
        ' The re-entry table number is used once: it is copied into Tischnummer above when
        ' nonzero, then reset here so the next load opens the table chosen in the normal way.
        AutomatischerWiedereinstiegTischnummer = 0


        ' GetBrightness returns (max+min)/2 of the RGB values on a 0 to 1 scale. A dark gray of
        ' (64,64,64) gives about 0.25, so the font colour would be white.
        Dim BackColorGradation As Double = BackColor.GetBrightness
        Dim FontFarbe As Color
        If BackColorGradation < 0.4 Then
            FontFarbe = Color.White
        Else
            FontFarbe = Color.Black
        End If


        ' Example with a 1024x768 client and splits of 300 and 100: area 0 is at (300,100) with
        ' size 724x668, area 1 is at (0,100) with size 300x668, and area 2 starts at x=300 with
        ' size 724x100.
        Panel_Bereich0.Width = ClientSize.Width - Bildschirmteilung
        Panel_Bereich0.Height = ClientSize.Height - BildschirmteilungOben
        Panel_Bereich0.Left = Bildschirmteilung
        Panel_Bereich0.Top = BildschirmteilungOben

        Panel_Bereich1.Left = 0
        Panel_Bereich1.Width = Bildschirmteilung
        Panel_Bereich1.Top = BildschirmteilungOben
        Panel_Bereich1.Height = ClientSize.Height - BildschirmteilungOben

        Panel_Bereich1.Width = Bildschirmteilung
        Panel_Bereich2.Width = ClientSize.Width - Bildschirmteilung
        Panel_Bereich2.Height = BildschirmteilungOben
        Panel_Bereich2.Left = Bildschirmteilung
        Panel_Bereich2.Height = BildschirmteilungOben

        ' The panel sizes must be final before this point, because BefuelleTouchTastenBereich
        ' divides them by the configured number of keys per row and column.
        LadeTouchscreenEbenen()


        'Startbild erstellen

        ErstelleTouchTasten(1) : BefuelleTouchTastenBereich(1, 1)
        ' Each area's buttons are created before they are filled, because filling writes only to
        ' buttons flagged in AktiveButtonsInBuchenForm. A start level outside 1 to 200 is ignored
        ' silently and leaves area 0 unfilled.
        ErstelleTouchTasten(2) : BefuelleTouchTastenBereich(2, 2)
        ErstelleTouchTasten(0) : BefuelleTouchTastenBereich(My.Settings.Standardstartebene, 0)

        ' This gives a fixed numpad size of 271x297.
        Panel_Ziffernblock.Width = 230 + 41
        Panel_Ziffernblock.Height = 224 + 73

        ' When both saved coordinates are 0, the position counts as unsaved and the numpad goes to
        ' the bottom-right corner. With a 1024x768 client that is Left 753 and Top 471, so a
        ' position saved at exactly (0,0) cannot be restored.
        If My.Settings.Ziffernblock_left = 0 And My.Settings.Ziffernblock_top = 0 Then
            Panel_Ziffernblock.Left = ClientSize.Width - Panel_Ziffernblock.Width
            Panel_Ziffernblock.Top = ClientSize.Height - Panel_Ziffernblock.Height
        Else
            Panel_Ziffernblock.Left = My.Settings.Ziffernblock_left
            Panel_Ziffernblock.Top = My.Settings.Ziffernblock_top
        End If

        Panel_Ziffernblock.Visible = My.Settings.ZiffernblockVisible

        AktuellePreisebene = 0
        ' Happy hour sets the starting level. A customer level above 0 then overrides it, and the
        ' regular-guest block below can override it again. A value of -1 is turned into 0 by
        ' ZeigeTischDatenLinksOben.
        AktuellePreisebene = IstGeradeHappyHour()

        If Tischliste(Tischnummer).Kundennummer <> "" Then
            LadeKundenDatenbank(Tischliste(Tischnummer).Kundennummer, "", "")
            If KundenInfo.Preisebene > 0 Then
                AktuellePreisebene = KundenInfo.Preisebene
            End If
        End If

        ' For a regular guest, the table's customer number is replaced by the regular-guest number
        ' and that customer is loaded. Trim removes only the outer spaces, so empty middle parts
        ' of the name leave double spaces.
        If Tischliste(Tischnummer).IstStammgast = True And Tischliste(Tischnummer).StammgastKundennummer <> "" Then
            Tischliste(Tischnummer).Kundennummer = Tischliste(Tischnummer).StammgastKundennummer
            LadeKundenDatenbank(Tischliste(Tischnummer).Kundennummer, "", "")
            Tischliste(Tischnummer).NameBildschirm = Trim(KundenInfo.Anrede & " " & KundenInfo.Titel & " " & KundenInfo.Firma & " " & KundenInfo.Vorname & " " & KundenInfo.Nachname)
            If KundenInfo.Preisebene > 0 Then
                AktuellePreisebene = KundenInfo.Preisebene
            End If
        End If

        textbox_statusmeldungen.BackColor = Color.White
        textbox_statusmeldungen.ForeColor = Color.Black


        ' If the table belongs to another operator, Revierzwang is read from the owner's record,
        ' found through the table's stored BedienerIndex, not from the current operator. When it
        ' is set, the table keeps its owner and only a red warning is shown. Otherwise, and for an
        ' unowned table, the current operator takes the table.
        If Tischliste(Tischnummer).BedienerName <> Bediener(BedienerIndex).Name And Tischliste(Tischnummer).BedienerName <> "" Then
            If Bediener(Tischliste(Tischnummer).BedienerIndex).Revierzwang = True Then
                textbox_statusmeldungen.Text = "Das ist nicht Ihr Tisch, " & Bediener(BedienerIndex).Name & "."
                textbox_statusmeldungen.BackColor = Color.Red
                textbox_statusmeldungen.ForeColor = Color.White
                If My.Settings.Revierzwangwarnung = True Then
                    MessageboxSelf("Achtung, dieser Tisch gehört einem anderen Bediener!" & vbNewLine & vbNewLine &
                                    "Tisch gehört: " & Tischliste(Tischnummer).BedienerName & vbNewLine &
                                    "Derzeit angemeldet: " & Bediener(BedienerIndex).Name, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                Tischliste(Tischnummer).BedienerIndex = BedienerIndex
                Tischliste(Tischnummer).BedienerName = Bediener(BedienerIndex).Name
            End If
        Else
            Tischliste(Tischnummer).BedienerIndex = BedienerIndex
            Tischliste(Tischnummer).BedienerName = Bediener(BedienerIndex).Name

        End If

        ' The title is built only now, after the price level and customer have been settled above.
        ZeigeTischDatenLinksOben()
        btn_focus.Focus()

        Tischwechsel = False

        If TischTeilungsFlag <> 0 Then
            TischTeilungAnzeigen(False)
        End If

        ' The loop further down scans TischArtikelListe for sub-tables after this call has run.
        LadeTischInhalt(Tischnummer, Tischliste(Tischnummer).belegt)

        ' The three columns add up to 570 pixels.
        With ListView_Modifikatoren
            .Clear()
            .Columns.Add("PLU", 100, HorizontalAlignment.Left)
            .Columns.Add("Artikel", 370, HorizontalAlignment.Left)
            .Columns.Add("Preis", 100, HorizontalAlignment.Right)
        End With

        ListviewSchmal()

        ' Entries 1 to 1000 are read, so TischArtikelListe needs indices up to 1000. The first
        ' entry with a sub-table opens the split view once, and Exit For stops it from opening
        ' again.
        For x = 1 To 1000
            If TischArtikelListe(x).Untertisch > 0 Then
                TischTeilungAnzeigen(False)
                Exit For
            End If
        Next


        ' -1 means nothing has been booked in this session yet.
        LetzteBuchungsPosition = -1
        btn_modifizieren.Text = "modifizieren"
        btn_storno.Text = "stornieren"
        ZahlenBlockFixiert = My.Settings.ZahlenBlockFixiert
        ' A numpad that is not fixed gets a single border. A fixed one has none.
        If ZahlenBlockFixiert = False Then
            Panel_Ziffernblock.BorderStyle = BorderStyle.FixedSingle
        Else
            Panel_Ziffernblock.BorderStyle = BorderStyle.None
        End If

        LadeZVTEinstellungen()

        ' In till mode 3, all ten course buttons are hidden.
        If My.Settings.Handelskassenmodus = 3 Then
            btn_Speisenfolge1.Visible = False
            btn_Speisenfolge2.Visible = False
            btn_Speisenfolge3.Visible = False
            btn_Speisenfolge4.Visible = False
            btn_Speisenfolge5.Visible = False
            btn_Speisenfolge6.Visible = False
            btn_Speisenfolge7.Visible = False
            btn_Speisenfolge8.Visible = False
            btn_Speisenfolge9.Visible = False
            btn_Speisenfolge10.Visible = False
        End If

        ' Shows the amount handed over and the change from the last payment, each with two
        ' decimals, whenever the amount handed over is nonzero.
        If Zuletzt_Gegeben <> 0 Then
            textbox_statusmeldungen.Text = "Zuletzt gegeben: " & FormatNumber(Zuletzt_Gegeben, 2) & " / Rückgeld: " & FormatNumber(Zuletzt_Rueckgeld, 2)
        End If

        ' The TSE panel is placed at (2,52) with a size of 67x41 and brought to the front only
        ' when both settings match.
        If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then
            Panel_TSESignierung.Left = 2
            Panel_TSESignierung.Width = 67
            Panel_TSESignierung.Height = 41
            Panel_TSESignierung.Top = 52
            Panel_TSESignierung.BringToFront()
        End If


        ' The menu check mirrors IconsZeigen, the same setting BefuelleTouchTastenBereich reads to
        ' decide whether keys get icon overlays.
        If My.Settings.IconsZeigen = True Then
            ToolStripMenuItem3.Checked = True
        Else
            ToolStripMenuItem3.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Builds the form title from parts separated by " | " and switches three status pictures on or
    ''' off. The table shows as number.split; table 12 with split flag 0 gives "12.0". The account
    ''' section appears only for a customer with an active card.
    ''' </summary>
    Sub ZeigeTischDatenLinksOben()
        Dim STischnummer As String
        Dim SKundenstatus As String
        Dim Puffer As String

        ' Preisebenen is indexed by this value below, so -1 is mapped to the base level 0 first.
        If AktuellePreisebene = -1 Then AktuellePreisebene = 0

        STischnummer = Tischnummer & "." & TischTeilungsFlag

        SKundenstatus = Tischliste(Tischnummer).NameBildschirm
        If SKundenstatus <> "" Then SKundenstatus = " / " & SKundenstatus
        Text = "TorleVia FlexX PRO  Tisch: " & STischnummer & SKundenstatus & " | Benutzer: " & Bediener(BedienerIndex).Name
        ' A trailing "*" marks an operator with manager rights.
        If Bediener(BedienerIndex).ManagerRecht = True Then Text = Text & "*"
        If Preisebenen(AktuellePreisebene).Bezeichnung <> "" Then
            Puffer = Preisebenen(AktuellePreisebene).Bezeichnung
            Text = Text & " | Preisebene: " & Puffer
        End If

        If Tischliste(Tischnummer).Kundenname <> "" Then
            Text = Text & " | Stammgast: " & Tischliste(Tischnummer).Kundenname
        End If

        If KundenInfo.Kundennummer <> "" And KundenInfo.KarteAktiv = True Then
            Text = Text & " | Konto: " & FormatNumber(KundenInfo.Kontostand, 2)
            If KundenInfo.Debit = True Then Text = Text & " (Debit)"
            ' The credit limit is added as plain ToString, without the two-decimal formatting used
            ' for the balance.
            If KundenInfo.Kredit = True Then Text = Text & " (" & KundenInfo.Kredithoehe.ToString & " Kredit)"

            If KundenInfo.PunkteSystemAktiv = True Then
                Text = Text & " Punkte: " & FormatNumber(KundenInfo.Punktestand, 0)
            End If
        End If

        ' Any nonzero price level shows this picture, including one set by the customer, not only
        ' one set by happy hour.
        If AktuellePreisebene <> 0 Then
            PictureBox_HappyHour.Visible = True
        Else
            PictureBox_HappyHour.Visible = False
        End If

        If KundenInfo.Kundennummer <> "" Then
            PictureBox_Stammgast.Visible = True
        Else
            PictureBox_Stammgast.Visible = False
        End If

        If KundenInfo.Kundennummer <> "" And KundenInfo.KarteAktiv = True Then
            PictureBox_Kundenkarte.Visible = True
        Else
            PictureBox_Kundenkarte.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the area (0 to 2) and level (1 to 200), computes one cell size from the area and its
    ''' configured grid, loads the level's keys, and copies each key into
    ''' TouchTastenAktuellImBereich. It then styles the active buttons of that area.
    ''' </summary>
    Sub BefuelleTouchTastenBereich(ByVal xEbene As Integer, ByVal xBereich As Integer)
        Dim ButtonBereichBreite As Integer
        Dim ButtonBereichHoehe As Integer

        'sicherheitsabfagen
        If xBereich < 0 Or xBereich > 2 Then Exit Sub
        If xEbene < 1 Or xEbene > 200 Then Exit Sub

        ' Using "/" and assigning to Integer rounds half to even. A width of 724 over 8 columns
        ' gives 90.5, which becomes 90, and a height of 668 over 6 rows gives 111. Area 1 uses
        ' area 0's height and rows, and both areas have the same height.
        Select Case xBereich
            Case 0
                ButtonBereichHoehe = Panel_Bereich0.Height / My.Settings.ButtonsY0
                ButtonBereichBreite = Panel_Bereich0.Width / My.Settings.ButtonsX0

            Case 1
                ButtonBereichHoehe = Panel_Bereich0.Height / My.Settings.ButtonsY0
                ButtonBereichBreite = Panel_Bereich1.Width / My.Settings.ButtonsX1

            Case 2

                ButtonBereichHoehe = Panel_Bereich2.Height / My.Settings.ButtonsY2
                ButtonBereichBreite = Panel_Bereich2.Width / My.Settings.ButtonsX2

        End Select

        LadeTouchscreenTasten(xEbene)

        For Tastennummer = 1 To MaxTastenProEbene
            ' Every key slot is recorded for the area, including slots whose button is not active.
            TouchTastenAktuellImBereich(xBereich, Tastennummer) = Touchtasten(Tastennummer)
            If AktiveButtonsInBuchenForm(xBereich, Tastennummer) = True Then
                With btnArrayArtikelButtons(xBereich, Tastennummer)
                    ' A key with no colour has the default empty Color and is shown light gray.
                    If Touchtasten(Tastennummer).Farbe = Nothing Then
                        .BackColor = System.Drawing.Color.LightGray
                    Else
                        .BackColor = Touchtasten(Tastennummer).Farbe
                    End If

                    .Text = Touchtasten(Tastennummer).Beschriftung

                    ' A shade value below 256 gives white text, and any other value gives black.
                    If Farbschattierung(.BackColor) < 256 Then
                        .ForeColor = System.Drawing.Color.White
                    Else
                        .ForeColor = System.Drawing.Color.Black
                    End If


                    .Enabled = Touchtasten(Tastennummer).WertEnabled
                    ' The button keeps its key number in Name and its area in Tag, so a click can
                    ' be traced back to TouchTastenAktuellImBereich(Tag, Name).
                    .Name = Tastennummer
                    .Tag = xBereich

                    'visible entweder vom Button oder wenn keine Beschriftung und kein bild, dann unsichtbar, nur fürs design
                    .Visible = Touchtasten(Tastennummer).Visible


                    ' A key with no label and no icon is hidden even when its Visible flag is
                    ' True.
                    If Touchtasten(Tastennummer).Beschriftung = "" And Touchtasten(Tastennummer).Icon Is Nothing Then
                        .Visible = False
                    End If

                    ' The small bottom-right overlay depends on FunktionsArt: 1, 3, and 2 each
                    ' have their own image, except that Textfeld keys get none. All other keys
                    ' have no overlay, and the whole overlay set is off when IconsZeigen is False.
                    If My.Settings.IconsZeigen = True Then  'ermöglicht grundsätzliches abschalten der Icons
                        If Touchtasten(Tastennummer).FunktionsArt = 1 Then
                            .Image = My.Resources.line
                            .ImageAlign = ContentAlignment.BottomRight
                            .TextImageRelation = TextImageRelation.Overlay
                        ElseIf Touchtasten(Tastennummer).FunktionsArt = 3 Then
                            .Image = My.Resources.euricon
                            .ImageAlign = ContentAlignment.BottomRight
                            .TextImageRelation = TextImageRelation.Overlay
                        ElseIf Touchtasten(Tastennummer).FunktionsArt = 2 And Touchtasten(Tastennummer).FunktionsUnterArt <> "Textfeld" Then
                            .Image = My.Resources.functionicon
                            .ImageAlign = ContentAlignment.BottomRight
                            .TextImageRelation = TextImageRelation.Overlay
                        Else
                            .Image = Nothing
                        End If
                    Else
                        .Image = Nothing
                    End If

                    .Font = Touchtasten(Tastennummer).Font
                    .BackgroundImageLayout = ImageLayout.Stretch
                    ' The key's own icon fills the button as a stretched background, separate from
                    ' the small overlay image.
                    .BackgroundImage = Touchtasten(Tastennummer).Icon

                    ' Managers are enabled here. Other operators lose keys marked
                    ' ZeigeNurWennSonderberechtigung2 unless they hold Sonderberechtigung2.
                    If Bediener(BedienerIndex).ManagerRecht = False Then
                        'kann der user auf sonderberechtigung testen
                        If Bediener(BedienerIndex).Sonderberechtigung2 = False And Touchtasten(Tastennummer).ZeigeNurWennSonderberechtigung2 = True Then
                            .Enabled = False
                        Else
                            .Enabled = True
                        End If
                    Else
                        .Enabled = True
                    End If

                    ' A Textfeld key spans two cells, white with no border and no colour change on
                    ' hover or press. With a 90-pixel cell it is 178 wide. Other keys are one cell
                    ' wide, or 86 wide when borders are turned off.
                    If Touchtasten(Tastennummer).FunktionsUnterArt = "Textfeld" And Touchtasten(Tastennummer).FunktionsArt = 2 Then
                        .BackColor = Color.White
                        .FlatAppearance.BorderSize = 0
                        .Width = ButtonBereichBreite * 2 - 2
                        .TextAlign = ContentAlignment.BottomLeft
                        .FlatAppearance.MouseOverBackColor = Color.White
                        .FlatAppearance.MouseDownBackColor = Color.White
                    Else
                        .Width = ButtonBereichBreite
                        .TextAlign = ContentAlignment.MiddleCenter
                        If My.Settings.KeineRahmenAufTouchTasten = True Then
                            .FlatAppearance.BorderSize = 0
                            .Width = ButtonBereichBreite - 4
                        Else
                            .FlatAppearance.BorderSize = 1
                        End If
                    End If

                    ' This last assignment decides Enabled. It combines WertEnabled with the
                    ' result of the permission check.
                    If Touchtasten(Tastennummer).WertEnabled = False Or (Bediener(BedienerIndex).ManagerRecht = False And Bediener(BedienerIndex).Sonderberechtigung2 = False And Touchtasten(Tastennummer).ZeigeNurWennSonderberechtigung2 = True) Then
                        .Enabled = False
                    Else
                        .Enabled = True
                    End If
                End With
            End If
        Next
    End Sub


    Private Sub Panel_modifizieren_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel_modifizieren.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Stores where the panel was grabbed, measured inside the panel.
            PanelPos = e.Location
        End If

    End Sub

    Private Sub Panel_modifizieren_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel_modifizieren.MouseMove
        With Panel_modifizieren
            .BringToFront()

            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' e.Location is relative to the panel, so the panel moves by the distance from the
                ' grab point. Grabbed at (20,10) with the mouse now at (35,18), the panel moves by
                ' (15,8).
                .Location = .Location + e.Location - PanelPos
            End If
        End With

    End Sub

    ''' <summary>
    ''' Clamps the panel into the client area after a drag, then stores its position in the
    ''' settings. With a 1024-wide client and a 747-wide panel, Left is capped at 277.
    ''' </summary>
    Private Sub Panel_modifizieren_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel_modifizieren.MouseUp
        If Panel_modifizieren.Left < 0 Then Panel_modifizieren.Left = 0
        If Panel_modifizieren.Top < 0 Then Panel_modifizieren.Top = 0
        If Panel_modifizieren.Left > ClientSize.Width - Panel_modifizieren.Width Then Panel_modifizieren.Left = ClientSize.Width - Panel_modifizieren.Width
        If Panel_modifizieren.Top > ClientSize.Height - Panel_modifizieren.Height Then Panel_modifizieren.Top = ClientSize.Height - Panel_modifizieren.Height
        My.Settings.Modifizieren_left = Panel_modifizieren.Left
        My.Settings.Modifizieren_top = Panel_modifizieren.Top
    End Sub

    ''' <summary>
    ''' Closes the modify panel, shows the item list again and hides the on-screen keyboard.
    ''' </summary>
    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles btn_abbrechen.Click
        Panel_modifizieren.Visible = False
        ZeigeArtikelListe()
        VerbergeOnScreenTastatur()
    End Sub

    Private Sub btn_Speisenfolge1_Click(sender As System.Object, e As System.EventArgs) Handles btn_Speisenfolge1.Click,
                                                                                               btn_Speisenfolge2.Click,
                                                                                               btn_Speisenfolge3.Click,
                                                                                               btn_Speisenfolge4.Click,
                                                                                               btn_Speisenfolge5.Click,
                                                                                               btn_Speisenfolge6.Click,
                                                                                               btn_Speisenfolge7.Click,
                                                                                               btn_Speisenfolge8.Click,
                                                                                               btn_Speisenfolge9.Click,
                                                                                               btn_Speisenfolge10.Click
        ' The clicked button's Tag is read late-bound and used as the index into Speisenfolgen.
        ' The course is written to the position in LetzteBuchungsPosition, so a booking must have
        ' set that position first. The panel is then refreshed and focus goes back to btn_focus.
        TischArtikelListe(LetzteBuchungsPosition).Speisenfolge = Speisenfolgen(sender.tag)
        ZeigeSpeisenFolgenInModifizierenPanel(LetzteBuchungsPosition)
        btn_focus.Focus()
    End Sub
End Class
