' Handles clicks on the configurable touch keys of the booking form and dispatches on the key
' definition's FunktionsArt: 0 books an article (or shows article info), 1 clears the number pad,
' 2 runs a named special function, and 3 settles or info-prints the table with a payment method.
' The key definition comes from TouchTastenAktuellImBereich, indexed by the button's Tag (level)
' and Name (key number). Shared form state ties the steps together:
' BefindetSichInnerhalbButtonClick blocks nested clicks, BuchungsMaskeIstGesperrt blocks clicks
' during payment, and LetzteBuchungsPosition links modifier articles to the line booked before
' them. When the settings EFSTA_active and EFSTA_Land = 2 are on, finishing or paying first sends
' an ABORT or ORDER record and only then saves and processes the table. After the dispatch, a key
' with a Zielebene above -1 switches the visible key area. Option Compare Text makes every string
' = and Select Case comparison here case-insensitive.
Option Compare Text

Imports DPUruNet
Imports System.Data.SqlClient
Imports ER_bondruck
Imports System.IO
Imports System.IO.Ports
Imports System.Drawing.Printing

Imports Newtonsoft.Json
Imports System.Runtime.InteropServices

Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler shared by all touch key buttons. The sender's Name selects the key and its Tag
    ''' selects the level. Each rejection below shows a message and returns early. From the point
    ''' where the busy flag is set, every early return clears it again.
    ''' </summary>
    Private Sub btnArrayArtikelButtons_Click(sender As Object, e As EventArgs)

        ' The quick selection panel is hidden first, so even a rejected click closes it.
        Panel_Schnellauswahl.Visible = False

        ' Re-entrancy guard. Modal dialogs and Application.DoEvents further down keep pumping
        ' messages, so a second touch can reach this handler while the first one is still running.
        ' The nested call leaves without touching the flag, because the outer call owns it and
        ' clears it.
        If BefindetSichInnerhalbButtonClick = True Then
            textbox_statusmeldungen.Text = "nene"
            Exit Sub
        End If

        ' Set while a payment is being processed. Any click arriving in that time is dropped here,
        ' again without clearing a flag it does not own.
        If BuchungsMaskeIstGesperrt Then
            textbox_statusmeldungen.Text = "doppelt?"
            Exit Sub
        End If

        ' From here on, every Exit Sub below resets this flag first, and the common tail of the
        ' method resets it as well.
        BefindetSichInnerhalbButtonClick = True

        ' Closes the split, split background and modify panels, so any key press returns to the
        ' main booking layout.
        Panel_Splitt.Visible = False
        Panel_HinterSplitt.Visible = False
        Panel_modifizieren.Visible = False

        ' Tastennummer is a form-level field that keeps the key name after this handler. The Tag
        ' is converted implicitly to Integer, so each button's Tag must hold its level number.
        Tastennummer = CType(sender, Control).Name
        Dim Ebene As Integer = CType(sender, Control).Tag


        ' Manager-only keys. And evaluates both operands, so the key definition and the operator
        ' are both read even when the first condition is false.
        If TouchTastenAktuellImBereich(Ebene, Tastennummer).ZeigeNurWennManager = True And Bediener(BedienerIndex).ManagerRecht = False Then
            MessageboxSelf("Die Verwendung dieser Taste ist Ihnen nicht gestattet!", "Fehlendes Manager Recht", MessageBoxButtons.OK, MessageBoxIcon.Error)
            BefindetSichInnerhalbButtonClick = False
            Exit Sub
        End If

        ' Unlike the payment-method checks further down, manager right does not bypass this one: a
        ' manager without Sonderberechtigung2 is still rejected.
        If TouchTastenAktuellImBereich(Ebene, Tastennummer).ZeigeNurWennSonderberechtigung2 = True And Bediener(BedienerIndex).Sonderberechtigung2 = False Then
            MessageboxSelf("Die Verwendung dieser Taste ist Ihnen nicht gestattet!", "Fehlende Sonderberechtigung 2", MessageBoxButtons.OK, MessageBoxIcon.Error)
            BefindetSichInnerhalbButtonClick = False
            Exit Sub
        End If

        '### doppelabfrage #######
        If Strings.Right(TouchTastenAktuellImBereich(Ebene, Tastennummer).Beschriftung, 2) = "##" Then
            ' A label ending in "##" forces a quantity to be typed first. Empty input, a lone "-",
            ' "0," or "0" all count as no quantity; for example "2" or "0,5" pass. On rejection
            ' the number pad is shown so the quantity can be entered.
            If ZiffernBlockInhalt = "" Or ZiffernBlockInhalt = "-" Or ZiffernBlockInhalt = "0," Or ZiffernBlockInhalt = "0" Then
                MessageboxSelf("Dieser Artikel kann nur nach Eingabe einer Mengenangabe gebucht werden!" & vbCrLf & vbCrLf & "(## am Ende der Touchtaste erzwingt Mengenangabe)", "Mengenangabe erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Panel_Ziffernblock.Visible = True
                BefindetSichInnerhalbButtonClick = False
                Exit Sub
            End If
        End If

        ' Each FunktionsArt value outside 0 to 3 runs no branch and goes straight to the key-area
        ' switch at the end.
        Select Case TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsArt
            Case 0 'Artikel Buchen

                ' Article-info mode is armed by the "Artikelinfo" special key further down. The
                ' next article key then only shows information, books nothing, and disarms the
                ' mode.
                If ZeigeAlsNaechstesArtikelInformation Then
                    Dim suchartikel As String = TouchTastenAktuellImBereich(Ebene, Tastennummer).Artikelnummer
                    Dim tempartikelnummr As Integer = 0
                    ' Linear search from index 1 by article number. If no entry matches,
                    ' tempartikelnummr stays 0 and slot 0 of Artikelliste is displayed.
                    For artcounter2 = 1 To MaxArtikelAnzahlEver
                        If Artikelliste(artcounter2).Artikelnummer = suchartikel Then
                            tempartikelnummr = artcounter2
                            Exit For
                        End If
                    Next artcounter2
                    ' Anzeige mit Allergeninfo:

                    Dim AllergeneInfoes As String = "Allergene: " & Artikelliste(tempartikelnummr).AllergeneInfo & vbCrLf & vbCrLf
                    ' The info text is built as allergens, extra text, price and tax rate.
                    ' FormatNumber with 2 decimals turns a Preis1 of 4.5 into 4.50, using the
                    ' current culture's decimal separator, followed by the currency abbreviation
                    ' from the settings.
                    AllergeneInfoes += Artikelliste(tempartikelnummr).Zusatztext & vbCrLf & vbCrLf
                    AllergeneInfoes += "Preis: " & FormatNumber(Artikelliste(tempartikelnummr).Preis1, 2) & " " & My.MySettings.Default.Waehrungskuerzel & vbCrLf
                    AllergeneInfoes += "Steuersatz: " & FormatNumber(Artikelliste(tempartikelnummr).Steuer1, 2) & "%"

                    ' Stock levels of the three stores go only into the message box, not onto the
                    ' customer display.
                    Dim lagerstaende As String = vbCrLf & "Lagerstand (Lager 1/2/3): " & FormatNumber(Artikelliste(tempartikelnummr).Lager1, 2) & " / " & FormatNumber(Artikelliste(tempartikelnummr).Lager2, 2) & " / " & FormatNumber(Artikelliste(tempartikelnummr).Lager3, 2)

                    ' The customer display is filled only when its form is visible. The photo is
                    ' looked up as <Artikelnummer>.jpg in the Produktfotos folder of the data
                    ' directory; if it is missing, the built-in placeholder image is used.
                    If frm_Dualdisplay.Visible Then
                        frm_Dualdisplay.Panel_Artikelinfo.Visible = True
                        frm_Dualdisplay.lbl_Artikelbezeichnung.Text = Artikelliste(tempartikelnummr).Artikelbezeichnung
                        frm_Dualdisplay.lbl_artikelinformationen.Text = AllergeneInfoes

                        If File.Exists(Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", Artikelliste(tempartikelnummr).Artikelnummer & ".jpg")) Then
                            Dim bild As Image = Image.FromFile(Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", Artikelliste(tempartikelnummr).Artikelnummer & ".jpg"))
                            ResizePicture(frm_Dualdisplay.pic_Artikelbild, bild)
                        Else
                            frm_Dualdisplay.pic_Artikelbild.Image = My.Resources.foto
                        End If

                    End If

                    ' The message box is modal, so the customer display keeps showing the article
                    ' until the operator confirms. After that the mode is reset and the panel is
                    ' hidden again.
                    MessageboxSelf("Artikelinformation zu " & Artikelliste(tempartikelnummr).Artikelbezeichnung & ": " & vbCrLf & vbCrLf & AllergeneInfoes & lagerstaende, "Artikelinformation", MessageBoxButtons.OK, MessageBoxIcon.None)
                    ZeigeAlsNaechstesArtikelInformation = False
                    textbox_statusmeldungen.Text = ""
                    BefindetSichInnerhalbButtonClick = False
                    frm_Dualdisplay.Panel_Artikelinfo.Visible = False
                    Exit Sub
                End If
                ' Articles are booked only when a table is selected. With table 0 the branch skips
                ' straight to hiding the booking details.
                If Not Tischnummer = 0 Then

                    ' Vorwahlmenge is the quantity preset on the number pad. Without manager
                    ' right, 100 is still accepted and 101 is rejected. The pad is cleared so the
                    ' oversized value cannot be reused.
                    If Vorwahlmenge > 100 And Bediener(BedienerIndex).ManagerRecht = False Then
                        MessageboxSelf("Benutzer ohne Manager-Recht können aus Sicherheitsgründen maximal 100 Artikel auf einmal buchen!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ZeigeZiffernBlockInhalt("DEL")
                        BefindetSichInnerhalbButtonClick = False
                        Exit Sub
                    End If
                    ' Article number and quantity come from the key definition. For scale articles
                    ' the quantity can be replaced by the weighed value below.
                    Dim zubuchendeartikelnummer As String = TouchTastenAktuellImBereich(Ebene, Tastennummer).Artikelnummer
                    Dim zubuchendeartikelmenge As Double = TouchTastenAktuellImBereich(Ebene, Tastennummer).Menge

                    ' Artikel in der Artikelliste suchen:
                    Dim ToBeModifiedPosition As Integer = -1
                    Dim tempartikelnummr As Integer = 0
                    ' If the found article is a modifier, it is meant to modify the previously
                    ' booked line, so that line's index becomes the target. Otherwise
                    ' ToBeModifiedPosition stays -1, which means a new line.
                    For artcounter = 1 To MaxArtikelAnzahlEver
                        If Artikelliste(artcounter).Artikelnummer = zubuchendeartikelnummer Then
                            tempartikelnummr = artcounter
                            If Artikelliste(artcounter).Modifikator Then ToBeModifiedPosition = LetzteBuchungsPosition
                            Exit For
                        End If
                    Next artcounter

                    ' Reset on every booking, so only a scale article booked right now carries the
                    ' per-unit text.
                    WaagenZusatztext = ""

                    ' A scale article without a preset quantity opens the quantity dialog, which
                    ' shows the price per unit. The dialog returns its value in
                    ' VariablerPreisPreis. Zero means cancelled: the pad is cleared and nothing is
                    ' booked. With a preset quantity the dialog is skipped.
                    If Artikelliste(tempartikelnummr).Waagenartikel = True And Vorwahlmenge = 0 Then
                        FRM_Mengeneingabe.lbl_Artikel.Text = Artikelliste(tempartikelnummr).Artikelbezeichnung

                        FRM_Mengeneingabe.Label_PreisProEinheit.Text = FormatNumber(Artikelliste(tempartikelnummr).Preis1, 2) & " " & My.MySettings.Default.Waehrungskuerzel & " pro " & Artikelliste(tempartikelnummr).Gebinde
                        FRM_Mengeneingabe.ShowDialog()
                        If Not VariablerPreisPreis = 0 Then
                            zubuchendeartikelmenge = VariablerPreisPreis

                            ' Adds the per-unit price as text only when a unit is defined. For
                            ' example, Gebinde "kg" and Preis1 12.9 give "(pro kg: 12.90)", with
                            ' the current culture's separator.
                            If Not Artikelliste(tempartikelnummr).Gebinde = "" Then WaagenZusatztext = "(pro " & Artikelliste(tempartikelnummr).Gebinde & ": " & FormatNumber(Artikelliste(tempartikelnummr).Preis1, 2) & ")"
                        Else
                            ZeigeZiffernBlockInhalt("DEL")
                            BefindetSichInnerhalbButtonClick = False
                            Exit Sub
                        End If
                    End If
                    '----- Standard ----
                    If zubuchendeartikelnummer = "" Then
                        ' A key without an article number can never modify anything. Both
                        ' positions are cleared, so the checks that follow are skipped.
                        LetzteBuchungsPosition = -1
                        ToBeModifiedPosition = -1
                    End If
                    If Not LetzteBuchungsPosition = -1 Then
                        ' A line whose already-booked quantity has reached its quantity cannot
                        ' take a modifier any more. For example, Menge 2 with MengeSchonGebucht 2
                        ' is rejected, while MengeSchonGebucht 1 is allowed. The check applies
                        ' only when a modifier is being attached.
                        If TischArtikelListe(LetzteBuchungsPosition).MengeSchonGebucht >= TischArtikelListe(LetzteBuchungsPosition).Menge And Not ToBeModifiedPosition = -1 Then
                            MessageboxSelf("Dieser Artikel wurde bereits verbucht. Eine Modifikation dazu ist nicht möglich.", "Bereits verbucht", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            BefindetSichInnerhalbButtonClick = False
                            Exit Sub
                        End If
                    End If
                    If Not ToBeModifiedPosition = -1 Then
                        ' Marks the base line as modified before the modifier itself is booked.
                        TischArtikelListe(LetzteBuchungsPosition).Modifyer = True
                    End If

                    'negative Buchung ohne Storno Recht
                    If Bediener(BedienerIndex).StornoRecht = False And Bediener(BedienerIndex).ManagerRecht = False And Vorwahlmenge < 0 Then
                        ' A negative preset quantity, such as -2, needs storno or manager right.
                        ' The pad is cleared on rejection.
                        MessageboxSelf("Sie haben keine Rechte um mehrere Artikel minus zu buchen. Verwenden Sie entweder 'Abbrechen' oder die Einzelstornofunktion oder lassen Sie einem Stornoberechtigten diesen Vorgang durchführen!", "Keine Rechte", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ZeigeZiffernBlockInhalt("DEL")
                        BefindetSichInnerhalbButtonClick = False
                        Exit Sub
                    End If

                    ' This setting narrows negative bookings further to managers only. An operator
                    ' with storno right but without manager right passes the previous check and is
                    ' stopped here.
                    If My.MySettings.Default.KeineNegativMengen = True And Bediener(BedienerIndex).ManagerRecht = False And Vorwahlmenge < 0 Then
                        MessageboxSelf("Nur Manager dürfen laut Systemeinstellungen Minuspositionen bonieren!", "Rechte nicht ausreichend", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ZeigeZiffernBlockInhalt("DEL")
                        BefindetSichInnerhalbButtonClick = False
                        Exit Sub
                    End If

                    ' BucheArtikel returns the index of the booked line, or -1 when nothing was
                    ' booked. In that case the handler stops before any follow-up article or demo
                    ' handling runs.
                    AktuelleBuchungsPosition = BucheArtikel(zubuchendeartikelnummer, zubuchendeartikelmenge, ToBeModifiedPosition, "", 0)
                    If AktuelleBuchungsPosition = -1 Then
                        BefindetSichInnerhalbButtonClick = False
                        Exit Sub
                    End If
                    '#############################################################################################################
                    '### DEMO
                    '###
                    DemoTastenZaehler += 1

                    ' DemoTastenZaehler counts successful bookings. In demo mode, the 13th and
                    ' 31st booking disable the pressed key, unless its label already contains
                    ' "DEMO". The key loses its article number, and both the stored definition and
                    ' the visible button turn grey with a new label. At 31 the count restarts from
                    ' zero.
                    If (DemoTastenZaehler = 13 Or DemoTastenZaehler = 31) And DemoModus = True Then
                        If InStr(TouchTastenAktuellImBereich(Ebene, Tastennummer).Beschriftung, "DEMO") = 0 Then
                            TouchTastenAktuellImBereich(Ebene, Tastennummer).Artikelnummer = ""
                            TouchTastenAktuellImBereich(Ebene, Tastennummer).Beschriftung = "DEMO deaktiviert"
                            TouchTastenAktuellImBereich(Ebene, Tastennummer).Farbe = Color.DarkGray
                            CType(sender, Control).BackColor = Color.DarkGray
                            CType(sender, Control).Text = "DEMO deaktiviert"
                            If DemoTastenZaehler = 31 Then
                                DemoTastenZaehler = 0
                            End If

                            ' LetzteBuchungsPosition is only updated after this block. Here it
                            ' still refers to the line that was last before this booking, and that
                            ' line gets the "DEMO " prefix and one extra unit.
                            If Not LetzteBuchungsPosition = -1 Then
                                TischArtikelListe(LetzteBuchungsPosition).Bezeichnung = "DEMO " & TischArtikelListe(LetzteBuchungsPosition).Bezeichnung
                            End If
                            If Not LetzteBuchungsPosition = -1 Then TischArtikelListe(LetzteBuchungsPosition).Menge += 1
                        End If
                    End If
                    '################################################3 DEMO Ende ##############################################

                    'Folgeartikel erstellen:
                    If Folgeartikelnichtbuchen = False Then
                        ' A follow-up article is booked with the last booked quantity unless
                        ' Folgeartikelnichtbuchen suppresses it. Both values are reset right
                        ' after, so the suppression applies to one booking only.
                        If Not LetzterFolgeArtikel = "" Then
                            BucheFolgeArtikel(LetzterFolgeArtikel, ZuletztGebuchteArtikelMenge)
                        End If
                    End If
                    ZuletztGebuchteArtikelMenge = 0
                    Folgeartikelnichtbuchen = False

                    ' Only a new line becomes the last position. A modifier leaves it unchanged,
                    ' so several modifiers in a row all attach to the same base line.
                    If ToBeModifiedPosition = -1 Then
                        LetzteBuchungsPosition = AktuelleBuchungsPosition
                    End If


                    ' Once a normal info article has been modified, nothing stays selected (-1).
                    ' The next modifier article then cannot attach to it. The modify and storno
                    ' buttons follow this selection.
                    If TischArtikelListe(LetzteBuchungsPosition).Modifyer = True And TischArtikelListe(LetzteBuchungsPosition).IstNormalInfoartikel = True Then
                        LetzteBuchungsPosition = -1
                    End If
                    ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)

                    ' Redraws the booked list and clears the key buffer and the number pad.
                    ' Without clearing the pad, the preset quantity would carry over to the next
                    ' key press.
                    ZeigeArtikelListe()
                    TastaturPuffer.Clear()

                    ZeigeZiffernBlockInhalt("DEL")

                    ' With this setting, the price level is recalculated from the happy-hour rules
                    ' after every booked article, and the header shows the result.
                    If My.MySettings.Default.ImmerNurEinArtikel = True Then

                        AktuellePreisebene = IstGeradeHappyHour()
                        ZeigeTischDatenLinksOben()
                    End If
                End If
                ' Runs even without a table, so an article key always closes the booking details
                ' view.
                If ListView_Buchungsdetails.Visible = True Then
                    ListView_Buchungsdetails.Visible = False
                End If

            Case 1 'Mengen / Funktions Buchen

                ' Clears the typed quantity and the status line. Any navigation such a key
                ' performs comes from the Zielebene switch at the end of the method.
                ZiffernBlockInhalt = ""
                textbox_statusmeldungen.Text = ""
                If ListView_Buchungsdetails.Visible = True Then
                    ListView_Buchungsdetails.Visible = False
                End If

            Case 2 ' Spezial Funktion

                ' A special key without a selected table only closes the form. Execution still
                ' continues to the common tail afterwards.
                If Tischnummer = 0 Then
                    Close()
                Else
                    ZiffernBlockInhalt = ""
                    ' The sub-function is matched by its configured text, and the match ignores
                    ' case. The first Case that matches wins.
                    Select Case TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt

                        Case "Interne Belege einschalten"
                            ' Toggles internal receipt printing. The setting is saved and
                            ' exported, and the change is logged with the sub-function text.
                            My.MySettings.Default.Belegdruck = True
                            My.MySettings.Default.Save()
                            ExportSettings("")
                            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, Tischnummer, TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt, "", 0)

                        Case "Interne Belege ausschalten"
                            My.MySettings.Default.Belegdruck = False
                            My.MySettings.Default.Save()
                            ExportSettings("")
                            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, Tischnummer, TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt, "", 0)

                        ' The on-screen keyboard is shown only while the input box is open. The
                        ' entered name is passed through EntferneSonderzeichen before it is kept
                        ' on the table.
                        Case "Stammgast eingeben"
                            ZeigeOnScreenTastatur()
                            Tischliste(Tischnummer).Kundenname = InputboxSelf("Bitte geben Sie den Namen des Stammgastes ein:", "Stammgast eingeben", Tischliste(Tischnummer).Kundenname, False)
                            Tischliste(Tischnummer).Kundenname = EntferneSonderzeichen(Tischliste(Tischnummer).Kundenname)
                            VerbergeOnScreenTastatur()
                            ZeigeTischDatenLinksOben()


                        Case "Allergiker Artikelsuche"
                            ' The allergen panel has a fixed size of 900x643 and is centred. On a
                            ' 1280x1024 client area, Left = 380/2 = 190, and Top = 381/2 = 190.5,
                            ' which the implicit Integer conversion rounds to even, giving 190.
                            Panel_Allergiker.Width = 900
                            Panel_Allergiker.Height = 643
                            Panel_Allergiker.Left = (Me.ClientSize.Width - Panel_Allergiker.Width) / 2
                            Panel_Allergiker.Top = (Me.ClientSize.Height - Panel_Allergiker.Height) / 2

                            'Füllen der Texte in Combo Boxes:
                            ComboBox_Allergen1.Items.Clear()
                            ' The four combo boxes are emptied and get "--" as text and first
                            ' item. Then each Allergene entry from 1 to 20 is added, except empty
                            ' ones and "keine" (in any case).
                            ComboBox_Allergen2.Items.Clear()
                            ComboBox_Allergen3.Items.Clear()
                            ComboBox_Allergen4.Items.Clear()
                            ComboBox_Allergen1.Text = "--"
                            ComboBox_Allergen2.Text = "--"
                            ComboBox_Allergen3.Text = "--"
                            ComboBox_Allergen4.Text = "--"
                            ComboBox_Allergen1.Items.Add("--")
                            ComboBox_Allergen2.Items.Add("--")
                            ComboBox_Allergen3.Items.Add("--")
                            ComboBox_Allergen4.Items.Add("--")
                            For counter = 1 To 20
                                If Not Allergene(counter) = "" And Not Allergene(counter) = "keine" Then
                                    ComboBox_Allergen1.Items.Add(Allergene(counter))
                                    ComboBox_Allergen2.Items.Add(Allergene(counter))
                                    ComboBox_Allergen3.Items.Add(Allergene(counter))
                                    ComboBox_Allergen4.Items.Add(Allergene(counter))
                                End If

                            Next counter

                            ' The matching article list is filled before the panel becomes
                            ' visible.
                            ZeigeAllergikerArtikel()
                            Panel_Allergiker.Visible = True

                        Case "Tisch übergeben"

                            ' After the handover dialog, the current operator is written as the
                            ' table's owner. The button stays disabled and the cursor waits while
                            ' content, status and new articles are saved and processed. The
                            ' handover is logged before the form closes.
                            frm_tischuebergabe.ShowDialog()
                            Tischliste(Tischnummer).BedienerName = Bediener(BedienerIndex).Name
                            Tischliste(Tischnummer).BedienerIndex = BedienerIndex
                            ZeigeTischDatenLinksOben()
                            sender.enabled = False
                            Cursor = Cursors.WaitCursor
                            textbox_statusmeldungen.Text = "verarbeite Buchung ..."

                            SpeichereTischInhalt(Tischnummer)
                            SpeichereTischDatenInTStatus(Tischnummer, False)
                            NeueArtikelVerarbeiten(Tischnummer)

                            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, Tischnummer, TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt, "", 0)
                            sender.enabled = True
                            Cursor = Cursors.Default
                            Close()

                        Case "Artikelinfo"
                            ' Arms the one-shot info mode that the next article key consumes.
                            ZeigeAlsNaechstesArtikelInformation = True
                            textbox_statusmeldungen.Text = "Artikeltaste für Info anklicken!"

                        Case "Ferndisplay Abruf"
                            ' Without the extension module, only a warning is shown; the dialog
                            ' still opens afterwards.
                            If Not My.MySettings.Default.FerndisplayAktivierung Then
                                MessageboxSelf("Bitte erwerben Sie das Erweiterungsmodul um diese Funktion vollständig nutzen zu können!", "Modul nicht aktiv!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                            frm_Ferndisplay.ShowDialog()
                        Case "Abbrechen"
                            ' Unlocks the table and closes the form without saving. It also blocks
                            ' the automatic return to this table.
                            SperreTischNummer(Tischnummer, False, "")
                            KeinAutomatischerWiedereinstieg = True
                            Close()
                        Case "Zimmerinfo"
                            ' The room dialog opens only when a hotel sync path is configured;
                            ' otherwise the key does nothing.
                            If Not My.MySettings.Default.HotelsoftwareSyncPfad = "" Then
                                frm_AufZimmer.ShowDialog()
                            End If
                        Case "Buchungsdetails"
                            ' Reuses the menu item's click handler, with this button as sender.
                            ToolStripMenuItem5_Click(sender, e)
                        Case "1 Artikel plus"
                            ' The preset quantity is forced to 1 before ArtikelPlus1Stueck runs.
                            Vorwahlmenge = 1
                            ArtikelPlus1Stueck()

                        Case "Fertig", "Nächste Buchung", "Tischwechsel"
                            ' Finishing, moving on to the next booking, and changing tables share
                            ' one path. The button is disabled and the table content is saved
                            ' first. The table status is saved and new articles are processed
                            ' either through the signing branch or through the standard branch.
                            sender.enabled = False
                            Cursor = Cursors.WaitCursor
                            textbox_statusmeldungen.Text = "verarbeite Buchung ..."

                            SpeichereTischInhalt(Tischnummer)

                            If My.MySettings.Default.EFSTA_active = True And My.MySettings.Default.EFSTA_Land = 2 Then
                                Dim vorhanden As Boolean = False
                                For zaehler = 1 To 5
                                    ' Only the first five lines are inspected. A line counts as
                                    ' present when it has a description, a nonzero quantity or a
                                    ' nonzero price. If none of them do, an ABORT is sent;
                                    ' otherwise the whole table goes out as an ORDER.
                                    If Not TischArtikelListe(zaehler).Bezeichnung = "" Or Not TischArtikelListe(zaehler).Menge = 0 Or Not TischArtikelListe(zaehler).Preis = 0 Then
                                        vorhanden = True
                                        Exit For
                                    End If
                                Next zaehler

                                If vorhanden = False Then 'kein bzw. nur 1 oder schon signierten Artikel = ABORT senden

                                    If Tischliste(Tischnummer).Erstellungsdatum < Now.AddYears(10) Then Tischliste(Tischnummer).Erstellungsdatum = DateTime.MinValue

                                    ' ReDim replaces the request array with a fresh one with
                                    ' indices 0 and 1, and only element 1 is filled: operator
                                    ' index and name, table number as text, and NFS set to ABORT.
                                    ReDim EFSTA_D_ESR(1)
                                    EFSTA_D_ESR(1).T = 0
                                    EFSTA_D_ESR(1).DT = ""
                                    EFSTA_D_ESR(1).DN = ""
                                    EFSTA_D_ESR(1).Opr = BedienerIndex
                                    EFSTA_D_ESR(1).OprN = Bediener(BedienerIndex).Name
                                    EFSTA_D_ESR(1).TP = Tischnummer.ToString
                                    EFSTA_D_ESR(1).NFS = "ABORT"
                                    EFSTA_D_ESR(1).D = Tischliste(Tischnummer).Erstellungsdatum
                                    EFSTA_D_ESR(1).TID = "" '	= Tisch-ID

                                    ' DoEvents lets the signing panel paint before the blocking
                                    ' send call. It also lets queued clicks in, which the busy
                                    ' flag then rejects.
                                    Panel_TSESignierung.Visible = True
                                    Application.DoEvents()

                                    ' The abort is sent for the table's stored booking ID.
                                    SendeEFSTADAbbruch(Tischliste(Tischnummer).Buchungs_ID)

                                    Panel_TSESignierung.Visible = False
                                    Application.DoEvents()

                                    ' Tisch zurücksetzen

                                    Tischliste(Tischnummer).BedienerIndex = 0
                                    ' Owner, booking ID and creation date are cleared, so the next
                                    ' booking on this table starts without them. This branch saves
                                    ' the status but does not process new articles.
                                    Tischliste(Tischnummer).BedienerName = ""
                                    Tischliste(Tischnummer).Buchungs_ID = ""
                                    Tischliste(Tischnummer).Erstellungsdatum = DateTime.MinValue

                                    SpeichereTischDatenInTStatus(Tischnummer, False)

                                Else ' nicht abgebrochen worden, also normalen Tisch signieren:

                                    Panel_TSESignierung.Visible = True
                                    Application.DoEvents()

                                    ' A creation date more than two years in the past is treated
                                    ' as unset, so the date from the signing response fills it in
                                    ' below.
                                    If Tischliste(Tischnummer).Erstellungsdatum < Now.AddYears(-2) Then Tischliste(Tischnummer).Erstellungsdatum = DateTime.MinValue

                                    ReDim EFSTA_D_ESR(1)
                                    EFSTA_D_ESR(1).T = 0
                                    EFSTA_D_ESR(1).DT = ""
                                    EFSTA_D_ESR(1).DN = ""
                                    EFSTA_D_ESR(1).Opr = BedienerIndex
                                    EFSTA_D_ESR(1).OprN = Bediener(BedienerIndex).Name
                                    EFSTA_D_ESR(1).TP = Tischnummer.ToString           '	 = Tischnummer
                                    EFSTA_D_ESR(1).NFS = "ORDER"                   '	  = Neue Bestellung
                                    EFSTA_D_ESR(1).D = Tischliste(Tischnummer).Erstellungsdatum
                                    EFSTA_D_ESR(1).TID = "" '	= Tisch-ID

                                    ' The position array has one slot per possible table line.
                                    ' Slot 0 and lines without a description are left at their
                                    ' defaults.
                                    ReDim EFSTA_D_PosA(MaxArtikelAufTischEver)

                                    For Artikelindex As Integer = 1 To MaxArtikelAufTischEver
                                        If Not TischArtikelListe(Artikelindex).Bezeichnung = "" Then
                                            ' Voucher lines are sent with PTY "Vou"; every other
                                            ' line gets empty PTY and VouID.
                                            If TischArtikelListe(Artikelindex).Gutschein Then
                                                EFSTA_D_PosA(Artikelindex).PTY = "Vou"
                                                EFSTA_D_PosA(Artikelindex).VouID = "siehe DSC"
                                            Else
                                                EFSTA_D_PosA(Artikelindex).PTY = ""
                                                EFSTA_D_PosA(Artikelindex).VouID = ""
                                            End If

                                            EFSTA_D_PosA(Artikelindex).PN = Artikelindex
                                            EFSTA_D_PosA(Artikelindex).Dsc = EntferneSonderzeichen(TischArtikelListe(Artikelindex).Bezeichnung)
                                            ' The line's tax rate is matched against the
                                            ' configured rates: Steuersatz(2) gives A, (1) gives
                                            ' B, (3) and (4) give E, and anything else gives G. If
                                            ' two configured rates are equal, the earlier Case
                                            ' wins; for example, if (1) and (2) are both 10, a 10
                                            ' line gets A.
                                            Select Case TischArtikelListe(Artikelindex).Steuer
                                                Case Steuersatz(2)
                                                    EFSTA_D_PosA(Artikelindex).TaxG = "A"
                                                Case Steuersatz(1)
                                                    EFSTA_D_PosA(Artikelindex).TaxG = "B"
                                                Case Steuersatz(3)
                                                    EFSTA_D_PosA(Artikelindex).TaxG = "E"
                                                Case Steuersatz(4)
                                                    EFSTA_D_PosA(Artikelindex).TaxG = "E"
                                                Case Else
                                                    EFSTA_D_PosA(Artikelindex).TaxG = "G"
                                            End Select
                                            ' The amount is price times quantity. For example,
                                            ' 3.80 × 2 = 7.60; a negative quantity gives a
                                            ' negative amount.
                                            EFSTA_D_PosA(Artikelindex).Amt = TischArtikelListe(Artikelindex).Preis * TischArtikelListe(Artikelindex).Menge
                                            EFSTA_D_PosA(Artikelindex).Qty = TischArtikelListe(Artikelindex).Menge
                                            EFSTA_D_PosA(Artikelindex).QtyU = ""
                                            EFSTA_D_PosA(Artikelindex).Pri = TischArtikelListe(Artikelindex).Preis
                                            EFSTA_D_PosA(Artikelindex).INU = ""
                                            EFSTA_D_PosA(Artikelindex).ID = ""
                                            EFSTA_D_PosA(Artikelindex).Cat = TischArtikelListe(Artikelindex).Artikelgruppe
                                            EFSTA_D_PosA(Artikelindex).CatN = ""
                                            EFSTA_D_PosA(Artikelindex).Inhouse = ""
                                        End If
                                    Next Artikelindex

                                    ' Customer and payment arrays are sent with just one empty
                                    ' element each.
                                    ReDim EFSTA_D_Ctm(1)
                                    ReDim EFSTA_D_PayA(1)

                                    ' SendeRechnung_EFSTAD sends the arrays prepared above and
                                    ' leaves its response in EFSTA_D_TRA(1).
                                    SendeRechnung_EFSTAD()

                                    ' An error is shown and logged only when the response carries
                                    ' a user message and its warning does not contain "#DATE_NV".
                                    ' The hint text is chosen by substrings of the warning. If
                                    ' both hint conditions match, the second one overwrites the
                                    ' first.
                                    If Not EFSTA_D_TRA(1).UserMessage = "" And Not EFSTA_D_TRA(1).Warning.Contains("#DATE_NV") Then
                                        Dim zusatzinfo As String = ""
                                        If EFSTA_D_TRA(1).Warning.Contains("#TSE_NF") Or EFSTA_D_TRA(1).Warning.Contains("UNLOADED") Then zusatzinfo = "Vermutlicher Fehler: USB TSE ist nicht angesteckt oder wird nicht erkannt. 1. Lösung: USB TSE anstecken und Software nach 1 Minute neu starten. 2. Lösung: Computer neu starten."
                                        If EFSTA_D_TRA(1).Warning.Contains("OPENING") Or EFSTA_D_TRA(1).Warning.Contains("OFFLINE") Or EFSTA_D_TRA(1).Warning.Contains("CONNREFUSED") Or EFSTA_D_TRA(1).Warning.Contains("#TSE_DN_11") Then zusatzinfo = "Vermutlicher Fehler: USB TSE wird gerade initialisiert (nach dem neu Anstecken) oder der PC wurde erst kürzlich hochgefahren. Lösung: Warten Sie 30 Sekunden und starten danach die Software neu."
                                        MessageboxSelf("Warning: " & EFSTA_D_TRA(1).Warning & vbCrLf & "UserMessage:" & EFSTA_D_TRA(1).UserMessage & vbCrLf & "ErrorCode: " & EFSTA_D_TRA(1).ErrorCode & vbCrLf & vbCrLf & zusatzinfo, "TSE-Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        ErrorLog("TSE ausgefallen: " & EFSTA_D_TRA(1).Warning & " | " & EFSTA_D_TRA(1).UserMessage & " | " & EFSTA_D_TRA(1).ErrorCode, False)
                                    End If

                                    ' A creation date that is still unset is taken from the
                                    ' response. DateTime.Parse uses the current culture and throws
                                    ' FormatException on text it cannot read.
                                    If Tischliste(Tischnummer).Erstellungsdatum = DateTime.MinValue Then
                                        Tischliste(Tischnummer).Erstellungsdatum = DateTime.Parse(EFSTA_D_TRA(1).D)
                                    End If

                                    Panel_TSESignierung.Visible = False
                                    Application.DoEvents()

                                    ' After signing, the table follows the same save-and-process
                                    ' order as the standard branch.
                                    SpeichereTischDatenInTStatus(Tischnummer, False)
                                    NeueArtikelVerarbeiten(Tischnummer)
                                End If

                            Else 'Standard

                                SpeichereTischDatenInTStatus(Tischnummer, False)
                                NeueArtikelVerarbeiten(Tischnummer)

                            End If

                            ' Only "Nächste Buchung" and "Tischwechsel" raise the table-change
                            ' flag; "Fertig" leaves it as it is.
                            If TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt = "Nächste Buchung" Or TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt = "Tischwechsel" Then
                                Tischwechsel = True
                            End If
                            sender.enabled = True
                            Cursor = Cursors.Default
                            ' Blocks automatic re-entry into this table after the form closes.
                            KeinAutomatischerWiedereinstieg = True
                            Close()

                        Case "Artikel verbuchen"

                            ' With signing active, this key does nothing: Exit Select leaves only
                            ' the inner Select, and the header refresh and key-area switch still
                            ' run.
                            If My.MySettings.Default.EFSTA_active = True And My.MySettings.Default.EFSTA_Land = 2 Then
                                Exit Select
                            End If

                            sender.enabled = False
                            Cursor = Cursors.WaitCursor
                            textbox_statusmeldungen.Text = "verarbeite Buchung ..."
                            ' The status is saved with True, then the content, and then new
                            ' articles are processed. Finally the table is reloaded, so the list
                            ' shows the state after processing. No line stays selected afterwards.
                            SpeichereTischDatenInTStatus(Tischnummer, True)

                            SpeichereTischInhalt(Tischnummer)

                            NeueArtikelVerarbeiten(Tischnummer)
                            LadeTischInhalt(Tischnummer, Tischliste(Tischnummer).belegt)

                            AktuelleBuchungsPosition = -1
                            LetzteBuchungsPosition = -1
                            ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
                            ZeigeArtikelListe()
                            sender.enabled = True
                            Cursor = Cursors.Default
                            textbox_statusmeldungen.Text = ""

                        Case "Preis ändern"
                            sender.enabled = False 'sonst glitched es, wenns modal ist, funktioniert jedoch
                            PreisAendern()
                            ' The change is logged after PreisAendern returns, with no check of
                            ' what the price dialog did.
                            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, Tischnummer, TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt, "", 0)
                            sender.enabled = True
                        Case "Ausfolgenummern Reset"
                            ' The question shows the current issue number. Only on Yes is the
                            ' reset logged and the number set to 1.
                            Dim druckerresult = MessageboxSelf("Möchten Sie die Ausfolgenummer wirklich von " & My.MySettings.Default.Ausgabenummer.ToString & " auf 1 zurücksetzen?", "Ausfolgenummer zurücksetzen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If druckerresult = DialogResult.Yes Then
                                SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, Tischnummer, TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt, "", 0)
                                My.MySettings.Default.Ausgabenummer = 1
                            End If
                        Case "Artikelsuche"
                            ' GlobalSuchArtikel is cleared before the dialog opens, so an empty
                            ' value afterwards means nothing was chosen. A chosen article is
                            ' booked as a new line with quantity 1.
                            GlobalSuchArtikel = ""
                            frm_ArtikelSuche.ShowDialog()
                            If Not GlobalSuchArtikel = "" Then
                                AktuelleBuchungsPosition = BucheArtikel(GlobalSuchArtikel, 1, -1, "", 0)
                                LetzteBuchungsPosition = AktuelleBuchungsPosition
                            End If
                            ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
                            ZeigeArtikelListe()
                        Case "Tisch Splitten"

                            Dim zusatzberechtigung As Boolean = False

                            For artcounter As Integer = 1 To 200
                                If Not TischArtikelListe(artcounter).Menge = 0 Then
                                    zusatzberechtigung = True
                                    Exit For
                                End If
                            Next artcounter

                            If zusatzberechtigung = False Then
                                textbox_statusmeldungen.Text = "Keine Artikel zum Splitten vorhanden!"
                                Exit Select
                            End If

                            ' Payment methods marked for the split view fill buttons 1 to 5 in
                            ' list order. A sixth or later marked method still raises the counter
                            ' but gets no button. The Tag keeps the plain name, and the Text adds
                            ' a leading space.
                            Dim zeigezahlartshohl = 1

                            For zahlartencounter = 1 To MaxZahlungsartenAnzahl

                                If Zahlungsarten(zahlartencounter).ZeigeInSplittFunktion = True Then
                                    Select Case zeigezahlartshohl
                                        Case 1
                                            Button_SplittZahlart1.Visible = True
                                            Button_SplittZahlart1.Text = " " & Zahlungsarten(zahlartencounter).Bezeichnung
                                            Button_SplittZahlart1.Tag = Zahlungsarten(zahlartencounter).Bezeichnung
                                        Case 2
                                            Button_SplittZahlart2.Visible = True
                                            Button_SplittZahlart2.Text = " " & Zahlungsarten(zahlartencounter).Bezeichnung
                                            Button_SplittZahlart2.Tag = Zahlungsarten(zahlartencounter).Bezeichnung
                                        Case 3
                                            Button_SplittZahlart3.Visible = True
                                            Button_SplittZahlart3.Text = " " & Zahlungsarten(zahlartencounter).Bezeichnung
                                            Button_SplittZahlart3.Tag = Zahlungsarten(zahlartencounter).Bezeichnung
                                        Case 4
                                            Button_SplittZahlart4.Visible = True
                                            Button_SplittZahlart4.Text = " " & Zahlungsarten(zahlartencounter).Bezeichnung
                                            Button_SplittZahlart4.Tag = Zahlungsarten(zahlartencounter).Bezeichnung
                                        Case 5
                                            Button_SplittZahlart5.Visible = True
                                            Button_SplittZahlart5.Text = " " & Zahlungsarten(zahlartencounter).Bezeichnung
                                            Button_SplittZahlart5.Tag = Zahlungsarten(zahlartencounter).Bezeichnung
                                    End Select
                                    zeigezahlartshohl += 1
                                End If
                            Next zahlartencounter

                            ' The number pad is hidden and all three key areas are disabled. A
                            ' full-size background panel covers the form, and the fixed 977x740
                            ' split panel is centred on top of it.
                            Panel_Ziffernblock.Visible = False
                            Panel_Bereich0.Enabled = False
                            Panel_Bereich1.Enabled = False
                            Panel_Bereich2.Enabled = False

                            Panel_HinterSplitt.Left = 0
                            Panel_HinterSplitt.Top = 0
                            Panel_HinterSplitt.Width = Me.ClientSize.Width
                            Panel_HinterSplitt.Height = Me.ClientSize.Height
                            Panel_HinterSplitt.BringToFront()
                            Panel_HinterSplitt.Visible = True
                            btn_AufZielTischVerschieben.Text = " auf Zieltisch verschieben"

                            Me.Panel_Splitt.Width = 977
                            Me.Panel_Splitt.Height = 740
                            Me.Panel_Splitt.BorderStyle = BorderStyle.None

                            Me.Panel_Splitt.Left = (Me.ClientSize.Width - Me.Panel_Splitt.Width) / 2
                            Me.Panel_Splitt.Top = (Me.ClientSize.Height - Me.Panel_Splitt.Height) / 2
                            Me.Panel_Splitt.BringToFront()
                            Me.TextBox_MengeZielTisch.Text = ""
                            Me.Panel_Splitt.Visible = True
                            Me.ListView_Buchung.Visible = False

                            ' Fills the split view after the panel is visible.
                            ZeigeSplittAnzeige(0, 1)


                        Case "Kundeninfo einfügen", "Gastinfo einfügen"
                            Me.Cursor = Cursors.WaitCursor

                            ' The customer is handed to the dialog through globals and read back
                            ' afterwards. GlobalKundennummer is cleared after that. An active card
                            ' with a price level above 0 adapts the prices and switches the active
                            ' level.
                            GlobalKundennummer = Tischliste(Tischnummer).Kundennummer
                            GlobalKundenname = Tischliste(Tischnummer).Kundenname

                            frm_gast.ShowDialog()

                            Tischliste(Tischnummer).Kundenname = GlobalKundenname
                            Tischliste(Tischnummer).Kundennummer = GlobalKundennummer
                            GlobalKundennummer = ""
                            If KundenInfo.KarteAktiv And KundenInfo.Preisebene > 0 Then
                                MuessenPreiseAnGastAngepasstWerden()
                                AktuellePreisebene = KundenInfo.Preisebene
                            End If
                            ZeigeTischDatenLinksOben()
                            ' A customer memo is shown over the area of key panel 0. Clicking the
                            ' text box closes it again.
                            If KundenInfo.Transaktionen_memo <> "" Then
                                RichTextBox_kundemmemo.Left = Panel_Bereich0.Left
                                RichTextBox_kundemmemo.Top = Panel_Bereich0.Top
                                RichTextBox_kundemmemo.Width = Panel_Bereich0.Width
                                RichTextBox_kundemmemo.Height = Panel_Bereich0.Height
                                RichTextBox_kundemmemo.Text = "Kundenmemo für " & Trim(KundenInfo.Vorname & " " & KundenInfo.Nachname & " " & KundenInfo.Firma) & vbCrLf & "[zum schließen auf die Textbox klicken]" & vbCrLf & vbCrLf & KundenInfo.Transaktionen_memo
                                RichTextBox_kundemmemo.Visible = True
                            End If

                            Me.Cursor = Cursors.Default


                        Case "Kundeninfo entfernen", "Gastinfo entfernen"

                            Dim Ergebnis As DialogResult
                            Dim zurücksetzen As Boolean = True

                            ' Looks for a line whose price differs from a nonzero normal price.
                            ' Only if one exists and the card is active is the operator asked to
                            ' reset prices. In every other case prices are left unchanged.
                            Dim haspreisreduktionen As Boolean = False
                            For counter = 1 To MaxArtikelAufTischEver
                                If Not TischArtikelListe(counter).Normalpreis = TischArtikelListe(counter).Preis And Not TischArtikelListe(counter).Normalpreis = 0 Then
                                    haspreisreduktionen = True
                                    Exit For
                                End If
                            Next

                            If haspreisreduktionen = True And KundenInfo.KarteAktiv = True Then
                                Ergebnis = MessageboxSelf("Durch entfernen der Kundenzuordnung werden auch individuelle Kundenpreise und vorher manuell geänderte Artikelpreise wieder auf 'Normalpreis' gesetzt." & vbCrLf & vbCrLf & "Möchten Sie wirklich alle Preisreduktionen 'normalisieren'?" & vbCrLf & vbCrLf & "(Artikel mit variablem Verkaufspreis werden nicht geändert)", "Kundenkonditionen und somit individuelle Preise entfernen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                If Ergebnis = DialogResult.No Then
                                    zurücksetzen = False
                                End If
                            Else
                                zurücksetzen = False
                            End If


                            ' The customer is removed from the table. The price level is
                            ' recomputed from the happy-hour rules; the 0 assigned just before is
                            ' overwritten right away.
                            Tischliste(Tischnummer).Kundenname = ""
                            Tischliste(Tischnummer).Kundennummer = ""

                            AktuellePreisebene = 0
                            AktuellePreisebene = IstGeradeHappyHour()

                            ' Preisebene -1 and the empty customer number are set before
                            ' MuessenPreiseAnGastAngepasstWerden runs, so the price reset no
                            ' longer sees a customer level.
                            KundenInfo.Preisebene = -1
                            ZeigeTischDatenLinksOben()
                            KundenInfo.Kundennummer = ""

                            If zurücksetzen Then MuessenPreiseAnGastAngepasstWerden()


                        Case "Kunde mit Nummer"
                            Me.Cursor = Cursors.WaitCursor

                            ' The key's Artikelnummer field holds the customer number to load. The
                            ' display name joins five fields with spaces, and Trim removes leading
                            ' and trailing spaces. An empty field in the middle still leaves a
                            ' double space.
                            LadeKundenDatenbank(TouchTastenAktuellImBereich(Ebene, Tastennummer).Artikelnummer, "", "")
                            Tischliste(Tischnummer).Kundennummer = KundenInfo.Kundennummer
                            Tischliste(Tischnummer).Kundenname = Trim(KundenInfo.Anrede & " " & KundenInfo.Titel & " " & KundenInfo.Firma & " " & KundenInfo.Vorname & " " & KundenInfo.Nachname)
                            ZeigeTischDatenLinksOben()

                            If KundenInfo.KarteAktiv And KundenInfo.Preisebene > 0 Then
                                MuessenPreiseAnGastAngepasstWerden()
                                AktuellePreisebene = KundenInfo.Preisebene
                            End If
                            Me.Cursor = Cursors.Default
                        Case "Externe Software starten"
                            Me.Cursor = Cursors.WaitCursor
                            ' The key's Artikelnummer holds a command line in the form
                            ' program[arguments] and is used only when it is longer than 5
                            ' characters. For "tool.exe[-a]", "[" is at position 9, so the right 3
                            ' characters "-a]" lose their last character and become "-a", and the
                            ' program is the left 8 characters, "tool.exe".
                            If Len(TouchTastenAktuellImBereich(Ebene, Tastennummer).Artikelnummer) > 5 Then
                                Dim kom = InStr(TouchTastenAktuellImBereich(Ebene, Tastennummer).Artikelnummer, "[")
                                Dim Parameter As String = ""
                                Dim Programm As String = ""
                                If kom = 0 Then
                                    Programm = TouchTastenAktuellImBereich(Ebene, Tastennummer).Artikelnummer
                                Else
                                    Parameter = Strings.Right(TouchTastenAktuellImBereich(Ebene, Tastennummer).Artikelnummer, Len(TouchTastenAktuellImBereich(Ebene, Tastennummer).Artikelnummer) - kom)
                                    Parameter = Strings.Left(Parameter, Len(Parameter) - 1)
                                    Programm = Strings.Left(TouchTastenAktuellImBereich(Ebene, Tastennummer).Artikelnummer, kom - 1)
                                End If
                                ' Under On Error Resume Next, a failing start is ignored without
                                ' any message. On Error GoTo 0 restores normal error handling
                                ' afterwards.
                                On Error Resume Next
                                Dim p As New System.Diagnostics.ProcessStartInfo
                                p.FileName = Programm
                                If Not Trim(Parameter) = "" Then p.Arguments = Parameter
                                System.Diagnostics.Process.Start(p)
                                On Error GoTo 0
                            End If
                            Me.Cursor = Cursors.Default

                        Case "Kundenkarten aufladen"
                            If Not KundenInfo.Kundennummer = "" And KundenInfo.KarteAktiv = True Then
                                ' The price dialog gets its preset values through shared
                                ' variables. Any result other than -33333 is booked as a top-up
                                ' through BucheKundenKartenAufladung with True.
                                VariablerPreisPreis = -3333
                                VariablerPreisNormalPreis = 10
                                VariablerPreisBezeichnung = "Summe für Kundenkarte laden"
                                variablerPreisZusatztext = ""

                                frm_Preiseingabe.ShowDialog()
                                If Not VariablerPreisPreis = -33333 Then
                                    AktuelleBuchungsPosition = BucheKundenKartenAufladung(VariablerPreisPreis, True)
                                    LetzteBuchungsPosition = AktuelleBuchungsPosition
                                    ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
                                    ZeigeArtikelListe()
                                End If


                                '#####################################################
                                'jetzt wieder den Anfangsbereich herstellen
                                If My.MySettings.Default.AufladenEbene <> 0 Then BefuelleTouchTastenBereich(My.MySettings.Default.AufladenEbene, My.MySettings.Default.AufladenBereich)
                                '###########################################
                            Else
                                MessageboxSelf("Bitte wählen Sie zuerst einen Kunden mit aktivierter Kundenkarte!", "Keine Kundenkarte aktiv", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If


                        Case "Kundenkarten auszahlen"
                            ' The payout books the whole balance as a negative amount; a balance
                            ' of 25 becomes -25 with False. It requires a selected customer, an
                            ' active card and a positive balance.
                            If Not KundenInfo.Kundennummer = "" And KundenInfo.KarteAktiv = True And KundenInfo.Kontostand > 0 Then

                                AktuelleBuchungsPosition = BucheKundenKartenAufladung(KundenInfo.Kontostand * -1, False)
                                LetzteBuchungsPosition = AktuelleBuchungsPosition
                                ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
                                ZeigeArtikelListe()

                                '#####################################################
                                'jetzt wieder den Anfangsbereich herstellen
                                If My.MySettings.Default.AufladenEbene <> 0 Then BefuelleTouchTastenBereich(My.MySettings.Default.AufladenEbene, My.MySettings.Default.AufladenBereich)
                                '###########################################
                            Else
                                MessageboxSelf("Bitte wählen Sie zuerst einen Kunden mit aktivierter Kundenkarte und Guthaben!", "Keine Kundenkarte aktiv", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        Case "Punkte einlösen"
                            ' Requires a customer, an active card, a positive point balance and
                            ' both conversion factors nonzero. The input box suggests the full
                            ' balance.
                            If Not KundenInfo.Kundennummer = "" And KundenInfo.KarteAktiv = True And KundenInfo.Punktestand > 0 And Not KundenInfo.EinEuroProXPunkte = 0 And Not KundenInfo.EinPunktProXEuro = 0 Then
                                ZeigeOnScreenTastatur()
                                Dim eingabe As String = InputboxSelf("Wieviel Punkte von " & FormatNumber(KundenInfo.Punktestand, 0) & " Punkten möchten Sie einlösen?", "Punkte einlösen", KundenInfo.Punktestand.ToString, False)
                                VerbergeOnScreenTastatur()

                                ' Non-numeric input is silently ignored. A number above the
                                ' balance is rejected. The booked line's extra text shows
                                ' Punktestand as read after PunkteEinloesen has run.
                                If IsNumeric(eingabe) Then
                                    Dim anzahl As Double = CDbl(eingabe)
                                    If KundenInfo.Punktestand < anzahl Then
                                        MessageboxSelf("Es sind zu wenig Punkte zur Einlösung vorhanden!", "Keine Punkte vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Else
                                        AktuelleBuchungsPosition = PunkteEinloesen(anzahl)
                                        LetzteBuchungsPosition = AktuelleBuchungsPosition
                                        ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
                                        TischArtikelListe(LetzteBuchungsPosition).Zusatztext = "(von insg. " & FormatNumber(KundenInfo.Punktestand, 0) & " " & "Punkten)"
                                        ZeigeArtikelListe()

                                        '#####################################################
                                        'jetzt wieder den Anfangsbereich herstellen
                                        If My.MySettings.Default.AufladenEbene <> 0 Then BefuelleTouchTastenBereich(My.MySettings.Default.AufladenEbene, My.MySettings.Default.AufladenBereich)
                                        '###########################################

                                    End If
                                End If
                            Else
                                MessageboxSelf("Kunde nicht gewählt, Kundenkarte nicht aktiv, keine Punkte oder keine Definition 'Euro <> Punkte' vorhanden!", "Fehlende Parameter", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End If


                        Case "Kassenlade öffnen"
                            OeffneKassenlade()

                        Case "Signierten Nullbeleg erstellen"
                            ' Without EFSTA_active, the handler returns at once, skipping the
                            ' header refresh and key-area switch. Otherwise the zero receipt is
                            ' created through the back-office form and logged.
                            If Not My.MySettings.Default.EFSTA_active Then
                                MessageboxSelf("EFSTA Funktion nicht aktiv.", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                BefindetSichInnerhalbButtonClick = False
                                Exit Sub
                            End If
                            frm_backoffice.ErstelleEFSTANullBeleg()
                            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, Tischnummer, TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt, "", 0)

                        Case "Sitzplatz"
                            ' Shows the seat split with False.
                            TischTeilungAnzeigen(False)

                        Case "Textfeld"

                        Case "Normalpreis"
                            ' Switches back to price level 0; the header refresh below shows the
                            ' change.
                            AktuellePreisebene = 0

                        Case "Bildschirmtastatur"
                            ZeigeOnScreenTastatur()

                        Case "Zwischensumme (LCD)"
                            ' The customer display line is "EUR" plus the total right-aligned in
                            ' 17 characters. The formatted sum is prefixed with spaces and its
                            ' rightmost 17 characters are kept; for example, 12.5 becomes 12
                            ' spaces followed by "12.50", with the culture's separator.
                            KundenAnzeigeAusgabe("Zwischensumme", "EUR" & Strings.Right("                               " & FormatNumber(BuchenFormGesamtSumme, 2), 17))

                        Case Else
                            ' Any other sub-function starting with "P" or "p" is a price-level
                            ' key. Characters 2 to 4 give the level, so "P3" gives 3 and "P12"
                            ' gives 12. Named cases starting with P, such as "Preis ändern", were
                            ' already matched above and never get here. A non-numeric rest fails
                            ' in the implicit Integer conversion.
                            If Microsoft.VisualBasic.Left(TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt, 1) = "P" Then 'Preisebene Button
                                Dim berechtigt As Boolean
                                Dim PreisebenenNummer As Integer = Mid(TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt, 2, 3)
                                berechtigt = PreisebenenBerechtigt(BedienerIndex, PreisebenenNummer)
                                If berechtigt = False Then
                                    MessageboxSelf("Sie haben keine Berechtigung diese Preisebene aufzurufen!", "Fehlende Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Select
                                End If
                                AktuellePreisebene = PreisebenenNummer

                            End If
                    End Select
                    ' The header is refreshed after every special function, including those that
                    ' have already closed the form.
                    ZeigeTischDatenLinksOben()
                End If


            Case 3 'Zahlungsfunktion
                ' Payment needs at least one visible line in the booking list.
                If ListView_Buchung.Items.Count = 0 Then
                    MessageboxSelf("Keine Artikel zum Abrechnen auf diesem Tisch/Sitzplatz!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    BefindetSichInnerhalbButtonClick = False
                    Exit Sub
                End If

                sender.enabled = False 'sonst hatt mann Zugriffszystemausfall usw, derPC bring Buchung, es schließt aber nicht und geht nicht zu

                ' The sub-function text encodes the payment method: characters 2 to 4 are its
                ' index and everything after character 5 is its name. For example, "X003 Karte"
                ' gives index 3 and name "Karte".
                Dim EinAusgabeName As String = Strings.Right(TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt, Len(TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt) - 5)
                Dim EinAusgabeArt As Integer = Mid(TouchTastenAktuellImBereich(Ebene, Tastennummer).FunktionsUnterArt, 2, 3)

                ' Only the name is looked up, case-insensitively, in the payment list. If it is
                ' found in any slot, the index from the key text is kept. If it is not found, "BAR
                ' Rechnung" with index 3 is used and the substitution is logged.
                Dim zahlartvorhanden As Boolean = False
                For zahlartencounter = 1 To MaxZahlungsartenAnzahl
                    If Zahlungsarten(zahlartencounter).Bezeichnung = EinAusgabeName Then
                        zahlartvorhanden = True
                    End If
                Next zahlartencounter
                If zahlartvorhanden = False Then
                    MessageboxSelf("Die Zahlart '" & EinAusgabeName & "' wurde in den Zahlarteneinstellungen geändert oder gelöscht und ist somit nicht mehr verfügbar." & vbCrLf & "Es wird 'BAR Rechnung' als Zahlart verwendet!", "Fehler in den Zahlarten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ErrorLog(EinAusgabeName & " nicht mehr verfügbar - BAR Rechnung wurde verwendet", False)
                    EinAusgabeName = "BAR Rechnung"
                    EinAusgabeArt = 3
                End If

                Dim InsuffizientBerechtigt = False
                ' Permission levels of the payment method: 0 allows everyone, 1 only managers, and
                ' 2 to 4 managers or the holders of Sonderberechtigung1 to 3. Any other value
                ' allows everyone.
                Select Case Zahlungsarten(EinAusgabeArt).Berechtigung
                    Case 0 'für allle berechtigt
                    Case 1
                        If Bediener(BedienerIndex).ManagerRecht = False Then InsuffizientBerechtigt = True
                    Case 2
                        If Bediener(BedienerIndex).ManagerRecht = False And Bediener(BedienerIndex).Sonderberechtigung1 = False Then InsuffizientBerechtigt = True
                    Case 3
                        If Bediener(BedienerIndex).ManagerRecht = False And Bediener(BedienerIndex).Sonderberechtigung2 = False Then InsuffizientBerechtigt = True
                    Case 4
                        If Bediener(BedienerIndex).ManagerRecht = False And Bediener(BedienerIndex).Sonderberechtigung3 = False Then InsuffizientBerechtigt = True
                End Select
                If InsuffizientBerechtigt = True Then
                    MessageboxSelf("Sie sind nicht berechtigt diese Zahlart zu verwenden!", "Keine Rechte", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    BefindetSichInnerhalbButtonClick = False
                    sender.enabled = True
                    Exit Sub
                End If


                If Not Tischnummer = 0 Then

                    Dim TeiltischNummer As Integer = -1
                    ' For a table split into seats, the operator chooses between the whole table
                    ' and the current seat, unless the question is suppressed once.
                    ' DialogRueckgabe -1 saves and unlocks the table, stores it for automatic
                    ' re-entry and closes. A result of 1 pays only the current seat. Any other
                    ' result pays the whole table, with TeiltischNummer left at -1.
                    If Tischliste(Tischnummer).MultiTisch = True And EinmalNichtNachUnterTischFragen = False Then
                        frm_AuswahlAoderB.lbl_Titel.Text = "Ganzer Tisch oder nur Platz?"
                        frm_AuswahlAoderB.lbl_Untertitel.Text = "'" & EinAusgabeName & "' über den ganzen Tisch oder nur für den aktuell Platz?"
                        frm_AuswahlAoderB.btn_0.Text = EinAusgabeName & vbCrLf & "Gesamter Tisch"
                        frm_AuswahlAoderB.btn_1.Text = EinAusgabeName & vbCrLf & "nur Platz " & TischTeilungsFlag.ToString
                        frm_AuswahlAoderB.ShowDialog()
                        If DialogRueckgabe = -1 Then
                            SpeichereTischInhalt(Tischnummer)
                            SpeichereTischDatenInTStatus(Tischnummer, True)
                            NeueArtikelVerarbeiten(Tischnummer)
                            SperreTischNummer(Tischnummer, False, "")
                            AutomatischerWiedereinstiegTischnummer = Tischnummer
                            Close()
                            BefindetSichInnerhalbButtonClick = False
                            sender.enabled = True
                            Exit Sub
                        End If
                        If DialogRueckgabe = 1 Then
                            TeiltischNummer = TischTeilungsFlag
                        End If

                    Else
                        ' Without the question, the current seat flag is used, and the one-time
                        ' suppression is consumed.
                        TeiltischNummer = TischTeilungsFlag
                        EinmalNichtNachUnterTischFragen = False 'Variable weitergeben, dann reset
                    End If


                    ' The lock is set before the slow save, signing and settlement steps, so
                    ' clicks arriving in that time are rejected at the entry of this handler.
                    BuchungsMaskeIstGesperrt = True 'Schon bei Bedienung das dann alles gesperrt wird
                    Me.Cursor = Cursors.WaitCursor
                    ZiffernBlockInhalt = ""
                    textbox_statusmeldungen.Text = ""
                    SpeichereTischInhalt(Tischnummer)

                    ' Same ABORT or ORDER signing as when finishing the table. It runs before
                    ' settlement, so the table is saved and processed first.
                    If My.MySettings.Default.EFSTA_active = True And My.MySettings.Default.EFSTA_Land = 2 Then

                        Dim vorhanden As Boolean = False
                        For zaehler = 1 To 5
                            If Not TischArtikelListe(zaehler).Bezeichnung = "" Or Not TischArtikelListe(zaehler).Menge = 0 Or Not TischArtikelListe(zaehler).Preis = 0 Then
                                vorhanden = True
                                Exit For
                            End If
                        Next zaehler

                        If vorhanden = False Then 'kein bzw. nur 1 oder schon signierten Artikel = ABORT senden

                            ' Fills the ABORT request exactly as on the finishing path, in element
                            ' 1 of a freshly dimensioned array.
                            If Tischliste(Tischnummer).Erstellungsdatum < Now.AddYears(10) Then Tischliste(Tischnummer).Erstellungsdatum = DateTime.MinValue

                            ReDim EFSTA_D_ESR(1)
                            EFSTA_D_ESR(1).T = 0
                            EFSTA_D_ESR(1).DT = ""
                            EFSTA_D_ESR(1).DN = ""
                            EFSTA_D_ESR(1).Opr = BedienerIndex
                            EFSTA_D_ESR(1).OprN = Bediener(BedienerIndex).Name
                            EFSTA_D_ESR(1).TP = Tischnummer.ToString
                            EFSTA_D_ESR(1).NFS = "ABORT"
                            EFSTA_D_ESR(1).D = Tischliste(Tischnummer).Erstellungsdatum
                            EFSTA_D_ESR(1).TID = "" '	= Tisch-ID

                            Panel_TSESignierung.Visible = True
                            Application.DoEvents()
                            SendeEFSTADAbbruch(Tischliste(Tischnummer).Buchungs_ID)
                            Panel_TSESignierung.Visible = False
                            Application.DoEvents()

                            ' Tisch zurücksetzen

                            Tischliste(Tischnummer).BedienerIndex = 0
                            Tischliste(Tischnummer).BedienerName = ""
                            Tischliste(Tischnummer).Buchungs_ID = ""
                            Tischliste(Tischnummer).Erstellungsdatum = DateTime.MinValue

                            SpeichereTischDatenInTStatus(Tischnummer, False)

                        Else ' nicht abgebrochen worden, also normalen Tisch signieren:

                            Panel_TSESignierung.Visible = True
                            Application.DoEvents()

                            ' Creation dates older than two years count as unset here too, so the
                            ' signing response supplies the date.
                            If Tischliste(Tischnummer).Erstellungsdatum < Now.AddYears(-2) Then Tischliste(Tischnummer).Erstellungsdatum = DateTime.MinValue

                            ReDim EFSTA_D_ESR(1)
                            EFSTA_D_ESR(1).T = 0
                            EFSTA_D_ESR(1).DT = ""
                            EFSTA_D_ESR(1).DN = ""
                            EFSTA_D_ESR(1).Opr = BedienerIndex
                            EFSTA_D_ESR(1).OprN = Bediener(BedienerIndex).Name
                            EFSTA_D_ESR(1).TP = Tischnummer.ToString           '	 = Tischnummer
                            EFSTA_D_ESR(1).NFS = "ORDER"                   '	  = Neue Bestellung
                            EFSTA_D_ESR(1).D = Tischliste(Tischnummer).Erstellungsdatum
                            EFSTA_D_ESR(1).TID = "" '	= Tisch-ID

                            ReDim EFSTA_D_PosA(MaxArtikelAufTischEver)

                            ' Builds one position per described line, with the same voucher flags,
                            ' tax-group mapping and price × quantity amount as on the finishing
                            ' path.
                            For Artikelindex As Integer = 1 To MaxArtikelAufTischEver
                                If Not TischArtikelListe(Artikelindex).Bezeichnung = "" Then
                                    If TischArtikelListe(Artikelindex).Gutschein Then
                                        EFSTA_D_PosA(Artikelindex).PTY = "Vou"
                                        EFSTA_D_PosA(Artikelindex).VouID = "siehe DSC"
                                    Else
                                        EFSTA_D_PosA(Artikelindex).PTY = ""
                                        EFSTA_D_PosA(Artikelindex).VouID = ""
                                    End If

                                    EFSTA_D_PosA(Artikelindex).PN = Artikelindex
                                    EFSTA_D_PosA(Artikelindex).Dsc = EntferneSonderzeichen(TischArtikelListe(Artikelindex).Bezeichnung)
                                    Select Case TischArtikelListe(Artikelindex).Steuer
                                        Case Steuersatz(2)
                                            EFSTA_D_PosA(Artikelindex).TaxG = "A"
                                        Case Steuersatz(1)
                                            EFSTA_D_PosA(Artikelindex).TaxG = "B"
                                        Case Steuersatz(3)
                                            EFSTA_D_PosA(Artikelindex).TaxG = "E"
                                        Case Steuersatz(4)
                                            EFSTA_D_PosA(Artikelindex).TaxG = "E"
                                        Case Else
                                            EFSTA_D_PosA(Artikelindex).TaxG = "G"
                                    End Select
                                    EFSTA_D_PosA(Artikelindex).Amt = TischArtikelListe(Artikelindex).Preis * TischArtikelListe(Artikelindex).Menge
                                    EFSTA_D_PosA(Artikelindex).Qty = TischArtikelListe(Artikelindex).Menge
                                    EFSTA_D_PosA(Artikelindex).QtyU = ""
                                    EFSTA_D_PosA(Artikelindex).Pri = TischArtikelListe(Artikelindex).Preis
                                    EFSTA_D_PosA(Artikelindex).INU = ""
                                    EFSTA_D_PosA(Artikelindex).ID = ""
                                    EFSTA_D_PosA(Artikelindex).Cat = TischArtikelListe(Artikelindex).Artikelgruppe
                                    EFSTA_D_PosA(Artikelindex).CatN = ""
                                    EFSTA_D_PosA(Artikelindex).Inhouse = ""
                                End If
                            Next Artikelindex

                            ReDim EFSTA_D_Ctm(1)
                            ReDim EFSTA_D_PayA(1)

                            SendeRechnung_EFSTAD()

                            ' The same message and log rules as on the finishing path apply to the
                            ' payment response.
                            If Not EFSTA_D_TRA(1).UserMessage = "" And Not EFSTA_D_TRA(1).Warning.Contains("#DATE_NV") Then
                                Dim zusatzinfo As String = ""
                                If EFSTA_D_TRA(1).Warning.Contains("#TSE_NF") Or EFSTA_D_TRA(1).Warning.Contains("UNLOADED") Then zusatzinfo = "Vermutlicher Fehler: USB TSE ist nicht angesteckt oder wird nicht erkannt. 1. Lösung: USB TSE anstecken und Software nach 1 Minute neu starten. 2. Lösung: Computer neu starten."
                                If EFSTA_D_TRA(1).Warning.Contains("OPENING") Or EFSTA_D_TRA(1).Warning.Contains("OFFLINE") Or EFSTA_D_TRA(1).Warning.Contains("CONNREFUSED") Or EFSTA_D_TRA(1).Warning.Contains("#TSE_DN_11") Then zusatzinfo = "Vermutlicher Fehler: USB TSE wird gerade initialisiert (nach dem neu Anstecken) oder der PC wurde erst kürzlich hochgefahren. Lösung: Warten Sie 30 Sekunden und starten danach die Software neu."
                                MessageboxSelf("Warning: " & EFSTA_D_TRA(1).Warning & vbCrLf & "UserMessage:" & EFSTA_D_TRA(1).UserMessage & vbCrLf & "ErrorCode: " & EFSTA_D_TRA(1).ErrorCode & vbCrLf & vbCrLf & zusatzinfo, "TSE-Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                ErrorLog("TSE ausgefallen: " & EFSTA_D_TRA(1).Warning & " | " & EFSTA_D_TRA(1).UserMessage & " | " & EFSTA_D_TRA(1).ErrorCode, False)
                            End If

                            ' Fills a still-unset creation date from the response, parsed in the
                            ' current culture.
                            If Tischliste(Tischnummer).Erstellungsdatum = DateTime.MinValue Then
                                Tischliste(Tischnummer).Erstellungsdatum = DateTime.Parse(EFSTA_D_TRA(1).D)
                            End If

                            Panel_TSESignierung.Visible = False
                            Application.DoEvents()

                            SpeichereTischDatenInTStatus(Tischnummer, False)
                            NeueArtikelVerarbeiten(Tischnummer)
                        End If

                    Else 'Standard

                        SpeichereTischDatenInTStatus(Tischnummer, False)
                        NeueArtikelVerarbeiten(Tischnummer)

                    End If

                    ' Payment methods marked for info printing only print an info receipt and do
                    ' not settle the table.
                    If Zahlungsarten(EinAusgabeArt).Infoprint = True Then 'Infodruck

                        Infodruck(EinAusgabeArt, Tischnummer, TeiltischNummer)

                        ' Depending on the setting, the form stays open with nothing selected and
                        ' the table locked again (True), or it closes and the table is unlocked.
                        If My.MySettings.Default.NachInfodruckAussteigen = False Then
                            AktuelleBuchungsPosition = -1
                            LetzteBuchungsPosition = -1
                            ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
                            ZeigeArtikelListe()
                            SperreTischNummer(Tischnummer, True, "")
                        Else
                            BuchungsMaskeIstGesperrt = False
                            Cursor = Cursors.Default
                            Close()
                            SperreTischNummer(Tischnummer, False, "")
                            BefindetSichInnerhalbButtonClick = False
                            sender.enabled = True
                            Exit Sub
                        End If
                    Else
                        ' Settlement closes the form. The payment lock and the busy flag are
                        ' released before returning.
                        Abrechnung(EinAusgabeArt, Tischnummer, TeiltischNummer)
                        BuchungsMaskeIstGesperrt = False
                        Cursor = Cursors.Default
                        Close()
                        BefindetSichInnerhalbButtonClick = False
                        sender.enabled = True
                        Exit Sub
                    End If

                    ' Reached only after an info print that keeps the form open; the payment lock
                    ' and the button are released here.
                    BuchungsMaskeIstGesperrt = False
                    sender.enabled = True
                    Cursor = Cursors.Default
                End If


        End Select

        ' A Zielebene of -1 keeps the current keys. Otherwise the level is passed one higher
        ' together with the target area, so Zielebene 0 loads level 1. This also runs after Close
        ' has been called.
        If TouchTastenAktuellImBereich(Ebene, Tastennummer).Zielebene > -1 Then
            BefuelleTouchTastenBereich(TouchTastenAktuellImBereich(Ebene, Tastennummer).Zielebene + 1, TouchTastenAktuellImBereich(Ebene, Tastennummer).Zielbereich)
        End If

        ' Moves focus away from the pressed touch button, then clears the one-time seat
        ' suppression and the busy flag for the next click.
        btn_focus.Focus()
        EinmalNichtNachUnterTischFragen = False
        BefindetSichInnerhalbButtonClick = False

    End Sub
End Class
