' Lays out one receipt for a narrow receipt printer on a VPE report by stacking boxes top to
' bottom. Each block writes at the module-level cursor RenderHoehe, then adds the height just
' rendered (Report.nHeight) plus some spacing, and the page height is finally set to the cursor so
' the page is exactly as long as its content. The printer entry and the form are looked up by name
' in global arrays, and the form's flags decide which blocks appear: header, customer address,
' items, totals, tax breakdown, payment details, loyalty balance, barcode, footer texts and fiscal
' data. While items are printed, their sub-items are grouped beneath them, and the same loop
' builds the invoice total and the per-rate tax collection used further down. Option Compare Text
' makes every string comparison with = case-insensitive, including the printer and form name
' lookups.
Option Compare Text

Imports DPUruNet
Imports IDEALSoftware.VpeProfessional

Partial Module mdl_vpe

    ''' <summary>
    ''' Besides its parameters, this routine reads and changes shared state: RenderHoehe,
    ''' SteuersatzSammlung, KundenInfo, the selected form entry, and the payment type at
    ''' Zahlungsarten(GlobalerZahlungsartIndex). It also reads Rechnungskopie, NachdruckInfo,
    ''' DruckDaten and the fiscal globals. LinkerOffset and ObererOffset shift every drawn object.
    ''' Drucker selects the clamp margins, and only the first 12 characters of Formular are used to
    ''' pick the form. The AngezeigtTemp flags and the Zusatztext values inside
    ''' Rechnungsdaten.DruckArtikel are overwritten during the run.
    ''' </summary>
    Sub GeneriereRechnungsdruckBON(ByVal Report As VpeControl, ByVal Formular As String, ByVal LinkerOffset As Double, ByVal ObererOffset As Double, ByVal Rechnungsdaten As DruckStructure, ByVal Drucker As String)
        Dim Formularindex As Integer = 0
        ' RenderHoehe is shared across calls and serves as the vertical cursor for every block
        ' below, so it must start at 0 for each receipt; otherwise the new layout would begin
        ' where the previous receipt ended.
        RenderHoehe = 0
        ' A pen size of 0 draws WriteBox frames invisibly. The room number and pickup number boxes
        ' raise it briefly to get a visible frame and then set it back to 0.
        Report.PenSize = 0
        Report.SetPrintOffset(LinkerOffset, ObererOffset)
        Dim DruckerhardwareIndex As Integer

        'Richtigen Drucker finden
        For y As Integer = 0 To 255
            ' The match ignores case because of Option Compare Text. If no entry in 0 to 255
            ' matches, the loop finishes without assigning, DruckerhardwareIndex keeps its default
            ' 0, and the clamp margins of entry 0 are used.
            If DruckerHardware(y).Druckername = Drucker Then
                DruckerhardwareIndex = y
                Exit For
            End If
        Next

        'Klemmleiste berücksichtigen


        Dim Klemmleisteoben As Double = DruckerHardware(DruckerhardwareIndex).KlemmleisteOben
        ' The top clamp margin is reserved before anything is drawn, so the first printed line is
        ' not lost under the printer's clamp.
        RenderHoehe += Klemmleisteoben
        RenderHoehe += 0.1

        'Formular suchen
        For f As Integer = 1 To 30
            ' Only the first 12 characters of Formular are compared, so a longer name still
            ' matches a form whose Bezeichnung equals its 12-character prefix. Forms are searched
            ' from 1 to 30 only, which keeps 0 free as the "not found" value.
            If DruckFormular(f).Bezeichnung = Microsoft.VisualBasic.Left(Formular, 12) Then
                Formularindex = f
                Exit For
            End If
        Next

        ' When no form matched, only a message is shown. No content is drawn and PageHeight is not
        ' set.
        If Formularindex = 0 Then
            MsgBox("Der Druckroutine wurde kein gültiges Formular übergeben")
        Else
            'Parameter für die Terminalzahlung (ZVT)

            If ZVTKonfigDaten(1).Kassedruck = 1 And Zahlungsarten(GlobalerZahlungsartIndex).Zahlungsterminal = "ZVT-Protokoll" Then
                ' The flag is set on the shared form entry, not on a local copy, and nothing in
                ' this routine clears it. It stays True for later receipts using this form and
                ' enables the card-data block near the end.
                DruckFormular(Formularindex).Zahlungsterminal = True

                ' The warning appears only outside the layout editor window and only when this
                ' payment type prints fewer than 2 copies, because a single copy leaves the
                ' customer without a card slip.
                If Zahlungsarten(GlobalerZahlungsartIndex).Exemplare < 2 And Not frm_Rechnungslayout.Visible Then
                    MessageboxSelf("Aktivieren Sie bei Kartenzahlung mit Belegdruck an der Kasse mehr als einen Beleg um auch einen Kundenbeleg zu erhalten!", "mind. 2 Belege empfohlen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

            'Logo-Druck ####################################################################################################################
            If Not DruckFormular(Formularindex).Logo = "" Then
                ' Logogroesse chooses the horizontal span: 0 uses 0 to 7.2, 1 uses 1 to 6.2, and 2
                ' uses 2 to 5.2. The logo is therefore centred at widths 7.2, 5.2 or 3.2. Any
                ' other value draws no picture. VFREE lets the height follow the picture.
                Select Case DruckFormular(Formularindex).Logogroesse
                    Case 0
                        Report.Picture(0, RenderHoehe, 7.2, VPEControl.VFREE, DruckFormular(Formularindex).Logo)
                    Case 1
                        Report.Picture(1, RenderHoehe, 6.2, VPEControl.VFREE, DruckFormular(Formularindex).Logo)
                    Case 2
                        Report.Picture(2, RenderHoehe, 5.2, VPEControl.VFREE, DruckFormular(Formularindex).Logo)
                End Select
                ' With VFREE as the bottom, nHeight reports the height that was actually rendered.
                ' Adding it moves the cursor below the logo; the same pattern follows every block
                ' below.
                RenderHoehe += Report.nHeight
                RenderHoehe += 0.2
            End If

            'KOPFTEXT
            If DruckFormular(Formularindex).Kopftext = True Then
                ' The header uses its own font. The middle-section font set afterwards becomes the
                ' base for everything that follows.
                With DruckFormular(Formularindex).SchriftartKopf
                    Report.SetFont(.Name, .Size)
                    Report.TextBold = .Bold
                    Report.TextItalic = .Italic
                End With
                Report.TextAlignment = TextAlignment.Center
                ' RTFTexteFuerRechnungen holds the configurable text blocks by slot: 0 is the
                ' header, 1 the footer, 2 the room-booking text, 3 the hospitality text, and 4 and
                ' 5 the two info texts.
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, RTFTexteFuerRechnungen(0))
                RenderHoehe += Report.nHeight
                RenderHoehe += 0.2
            End If

            'Alle anderen Items
            With DruckFormular(Formularindex).SchriftartMittelteil
                ' The base font is reapplied here because the header may have changed font, bold
                ' and italic.
                Report.SetFont(.Name, .Size)
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = TextAlignment.Left

            'Kundenadresse ausgeben
            If DruckFormular(Formularindex).Kundenadresse Then
                ' An address is printed only for receipts that carry a customer number. Anonymous
                ' sales skip the whole block.
                If Not Rechnungsdaten.Kundennummer = "" Then
                    ' This load fills the global KundenInfo. The loyalty and balance block further
                    ' down also reads KundenInfo, but it is refreshed only here, so on other paths
                    ' that block sees whatever was loaded last.
                    LadeKundenDatenbank(Rechnungsdaten.Kundennummer, "", "")
                    Report.TextAlignment = TextAlignment.Left
                    RenderHoehe += 0.4
                    Report.TextUnderline = True
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Rechnungsempfänger:")
                    Report.TextUnderline = False
                    RenderHoehe += Report.nHeight
                    Dim Rechnungsaddresse As String
                    With KundenInfo


                        ' The nested Trim calls remove the gaps left by empty name parts. For
                        ' example, Anrede "Herr", an empty Titel and Vorname, and Nachname
                        ' "Muster" give the inner Trim "Muster" and the line "Herr Muster". Empty
                        ' company or street lines still produce blank lines.
                        Rechnungsaddresse = .Firma & vbNewLine & Trim(.Anrede & " " & Trim(.Titel & " " & .Vorname & " " & .Nachname)) & vbNewLine & .Adresse & vbNewLine & .Plz & " " & .Ort & vbNewLine & .Land

                        If My.Settings.TelefonAufA4 Then
                            ' Phone numbers, UID and email are joined on one line with single
                            ' spaces. Trim removes only outer blanks, so empty middle fields still
                            ' leave double spaces.
                            Rechnungsaddresse &= vbNewLine & Trim(.Telefon1 & " " & .Telefon2 & " " & .UID & " " & .Email)
                        End If


                        If My.Settings.Kundenfreifeld Then
                            Rechnungsaddresse &= vbNewLine & Trim(.Freifeld)
                        End If

                    End With

                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, Rechnungsaddresse)
                    RenderHoehe += Report.nHeight
                    RenderHoehe += 0.4
                End If
            End If

            'KOPIE
            If Rechnungskopie Then
                With DruckFormular(Formularindex).SchriftartMittelteil
                    ' The duplicate marker always uses size 20 in the middle-section font's face.
                    ' The block after it restores the configured size so the remaining lines are
                    ' unaffected.
                    Report.SetFont(.Name, 20)
                    Report.TextBold = .Bold
                    Report.TextItalic = .Italic
                End With
                RenderHoehe += 0.4
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "DUPLIKAT")
                RenderHoehe += Report.nHeight + 0.4
                'zurücksetzen
                With DruckFormular(Formularindex).SchriftartMittelteil
                    Report.SetFont(.Name, .Size)
                    Report.TextBold = .Bold
                    Report.TextItalic = .Italic
                End With
            End If


            'Zimmerbuchung ausgeben
            If Not Rechnungsdaten.ZimmerBuchungsNummer = "" And Not (Zahlungsarten(GlobalerZahlungsartIndex).Infoprint = True) Then
                ' Room-booking details are skipped for info-print payment types even when a
                ' booking number is present.
                RenderHoehe += 0.6
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Zimmerbuchung: " & Rechnungsdaten.ZimmerGast & " (" & Rechnungsdaten.ZimmerBuchungsNummer & ")")
                RenderHoehe += Report.nHeight + 0.2
                With DruckFormular(Formularindex).SchriftartKopf
                    Report.SetFont(.Name, .Size)
                    Report.TextBold = True
                End With
                ' A non-zero pen draws a frame around the room number box from x 2 to 5.2.
                ' Resetting to 0 afterwards keeps later boxes frameless.
                Report.PenSize = 0.05
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(2, RenderHoehe, 5.2, VPEControl.VFREE, "Zimmer: " & Rechnungsdaten.Zimmernummer)
                RenderHoehe += Report.nHeight + 0.3
                Report.PenSize = 0
                RenderHoehe += 0.2
            End If

            'Rechnungsnummer

            If PDASync = False Or (PDASync = True And (My.Settings.XPLOREKeineAusgabenummern = False)) Then
                ' The pickup number is printed when the form enables it and the number is
                ' non-zero. The outer condition reduces to "not PDASync, or the setting that
                ' suppresses pickup numbers is off".
                If DruckFormular(Formularindex).AusgabenummerDrucken = True And Rechnungsdaten.Ausgabenummer <> 0 Then
                    If Not Rechnungsdaten.Rechnungsnummer = 698547 Then
                        ' The export is skipped for that single invoice-number value, while the
                        ' number itself is still printed below.
                        ExportiereAusgabenummer(Rechnungsdaten.Ausgabenummer.ToString())
                    End If
                    RenderHoehe += 0.4
                    Report.TextAlignment = TextAlignment.Center
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, My.Settings.AusgabenummerPrefix)
                    RenderHoehe += Report.nHeight + 0.3
                    With DruckFormular(Formularindex).SchriftartKopf
                        ' The pickup number is drawn 10 points larger than the header font, in
                        ' bold and in a framed box, so that it stands out on the slip.
                        Report.SetFont(.Name, .Size + 10)
                        Report.TextBold = True
                    End With
                    Report.PenSize = 0.05
                    Report.TextAlignment = TextAlignment.Center
                    Report.WriteBox(2, RenderHoehe, 5.2, VPEControl.VFREE, Rechnungsdaten.Ausgabenummer.ToString)
                    RenderHoehe += Report.nHeight + 0.3
                    Report.PenSize = 0
                    RenderHoehe += 0.2
                End If
            End If


            'FORMAT WÄHLEN
            'Artikel Format
            With DruckFormular(Formularindex).SchriftartMittelteil
                ' The middle-section font is restored here because the room or pickup blocks may
                ' have left a bold or enlarged header font active.
                Report.SetFont(.Name, .Size)
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With

            Report.TextAlignment = TextAlignment.Left

            'Datum ausgeben
            If DruckFormular(Formularindex).Datum Then
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Datum: " & Rechnungsdaten.Datum.ToShortDateString() & "   Zeit: " & Rechnungsdaten.Datum.ToShortTimeString())
                RenderHoehe += Report.nHeight
            End If

            'Tischnummer ausgeben.
            If DruckFormular(Formularindex).Tischnummer Then
                ' Sitzplatz -1 means no seat. For example, seat 3 at table 12 prints "Tisch:
                ' 12/3", while -1 prints "Tisch: 12".
                Dim Sitzplatztext As String = ""
                If Not Rechnungsdaten.Sitzplatz = -1 Then
                    Sitzplatztext = "/" & Rechnungsdaten.Sitzplatz.ToString
                End If

                Dim Tischnameausgabe As String
                ' Tischliste is indexed directly by the table number. A configured screen name
                ' replaces the number in the output.
                If Tischliste(Rechnungsdaten.Tischnummer).NameBildschirm <> "" Then
                    Tischnameausgabe = Tischliste(Rechnungsdaten.Tischnummer).NameBildschirm
                Else
                    Tischnameausgabe = Rechnungsdaten.Tischnummer.ToString
                End If

                ' With the cloakroom setting on, only the name is printed, without the "Tisch:"
                ' label or the seat suffix.
                If My.Settings.Garderobentextandrucken Then
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, Tischnameausgabe)
                Else
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Tisch: " & Tischnameausgabe & Sitzplatztext)
                End If


                RenderHoehe += Report.nHeight
            End If

            'Belegnummer ausgeben.
            If DruckFormular(Formularindex).Belegnummer Then
                ' A zero invoice number prints the prefix alone, so no "0" ever appears as a
                ' receipt number.
                If Rechnungsdaten.Rechnungsnummer = 0 Then
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, Rechnungsdaten.RechnungsPrefix)
                Else
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, Rechnungsdaten.RechnungsPrefix & " " & Rechnungsdaten.Rechnungsnummer.ToString())
                End If
                RenderHoehe += Report.nHeight
            End If


            RenderHoehe += 0.1


            ' Separators are either a row of dashes (as text in a box 0.6 high) or a thin ruled
            ' line. Only the dashed variant advances by the rendered height; the ruled line
            ' advances by a fixed 0.1.
            If My.Settings.Strichliert Then
                Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -")
                RenderHoehe += Report.nHeight
            Else
                Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                RenderHoehe += 0.1
            End If
            ' ReDim without Preserve empties the tax collection (0 to 100) for this receipt.
            ' AddSteuersatzFuerBericht refills it in the item loops, and the tax breakdown reads
            ' entries 1 to 100 afterwards.
            ReDim SteuersatzSammlung(100)
            Dim RechnungsEndSumme As Double = 0
            Dim Steuerindex As Integer = 0

            Dim EnergeZusatz As Double = 0
            If DruckFormular(Formularindex).SchriftartMittelteil.Size > 8 Then
                ' Larger fonts widen the quantity column. For size 10 the extra is (10 - 8) / 10 =
                ' 0.2, so quantities use 0 to 0.8 and descriptions start at 0.8. Sizes of 8 or
                ' below keep the base width of 0.6.
                EnergeZusatz = (DruckFormular(Formularindex).SchriftartMittelteil.Size - 8) / 10
            End If

            If DruckFormular(Formularindex).ZeilenabstandGroesser Then
                RenderHoehe += 0.1
            End If
            Report.PenSize = 0

            ' Das Flag zurücksetzen.
            For i As Integer = 1 To 1000
                ' AngezeigtTemp marks lines already printed. Clearing all 1000 entries first lets
                ' the outer loop skip sub-items that were printed under their parent earlier in
                ' this run. Entry 0 is never used.
                Rechnungsdaten.DruckArtikel(i).AngezeigtTemp = False
            Next

            'Positionen ausgeben
            For i As Integer = 1 To 1000
                ' Empty descriptions mark unused slots. Lines already printed as sub-items are
                ' skipped here so they do not appear twice.
                If Rechnungsdaten.DruckArtikel(i).Artikelbezeichnung = "" Or Rechnungsdaten.DruckArtikel(i).AngezeigtTemp Then Continue For

                If My.Settings.NullPreisArtikelNichtdrucken = True Then

                    ' Skipped zero-price lines are marked as printed, so they add nothing to the
                    ' total or the tax collection. Their sub-items are never searched from here
                    ' and are reached later by the outer loop as ordinary lines.
                    If Rechnungsdaten.DruckArtikel(i).Preis = 0 Then
                        Rechnungsdaten.DruckArtikel(i).AngezeigtTemp = True
                        Continue For
                    End If
                End If

                Steuerindex = GetSteuerIndex(Rechnungsdaten.DruckArtikel(i).Steuer)
                ' Each printed line feeds both the per-rate tax collection and the running total.
                ' For example, Menge 3 at Preis 2.50 adds 7.50 to RechnungsEndSumme. Only lines
                ' that are printed contribute.
                AddSteuersatzFuerBericht(Rechnungsdaten.DruckArtikel(i).Steuer, Rechnungsdaten.DruckArtikel(i).Menge, Rechnungsdaten.DruckArtikel(i).Preis)
                RechnungsEndSumme += Rechnungsdaten.DruckArtikel(i).Menge * Rechnungsdaten.DruckArtikel(i).Preis

                Dim Einzelpreistext As String

                Report.TextAlignment = TextAlignment.Center
                Einzelpreistext = ""
                ' Quantities longer than 3 characters do not fit the narrow column. For example,
                ' 1.25 (or 1,25) is moved into the description as "1.25 x", and the column gets a
                ' blank, whereas 0.5 stays in the column. Without a unit-price column, the unit
                ' price is added to that text as well.
                If (Rechnungsdaten.DruckArtikel(i).Menge.ToString.Length > 3) Then
                    'Erste Position
                    If DruckFormular(Formularindex).Einzelpreise Then
                        Einzelpreistext = Rechnungsdaten.DruckArtikel(i).Menge.ToString & " x " & vbNewLine
                    Else
                        Einzelpreistext = Rechnungsdaten.DruckArtikel(i).Menge.ToString & " x " & FormatNumber(Rechnungsdaten.DruckArtikel(i).Preis, 2) & vbNewLine
                    End If
                    Report.WriteBox(0, RenderHoehe, 0.6 + EnergeZusatz, VPEControl.VFREE, " ")
                Else
                    Report.WriteBox(0, RenderHoehe, 0.6 + EnergeZusatz, VPEControl.VFREE, Rechnungsdaten.DruckArtikel(i).Menge.ToString)
                End If

                Dim letztefolgepositionmaximum As Double

                ' The unit price takes the slot 4.2 to 5.8 only when tax flags are off. In that
                ' case the description box narrows to end at 4.7 so it does not run into the
                ' price; otherwise it extends to 5.7.
                If DruckFormular(Formularindex).Einzelpreise And Not DruckFormular(Formularindex).Steuerflags Then
                    Report.TextAlignment = TextAlignment.Right
                    If Not Rechnungsdaten.DruckArtikel(i).Preis = 0 Then
                        Report.WriteBox(4.2, RenderHoehe, 5.8, VPEControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(i).Preis, 2))
                    End If
                    letztefolgepositionmaximum = 4.7
                Else
                    letztefolgepositionmaximum = 5.7
                End If

                Report.TextAlignment = TextAlignment.Right
                If Not Rechnungsdaten.DruckArtikel(i).Preis = 0 Then
                    ' The line amount is quantity times unit price, formatted with 2 decimals and
                    ' right-aligned at the far edge. Zero-price lines print no amount at all.
                    Report.WriteBox(5.5, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(i).Preis * Rechnungsdaten.DruckArtikel(i).Menge, 2))
                End If


                If DruckFormular(Formularindex).Steuerflags Then
                    Report.TextAlignment = TextAlignment.Right
                    ' The tax rate uses the same 4.2 to 5.8 slot as the unit price, which is why
                    ' the unit price column appears only when tax flags are off.
                    Report.WriteBox(4.2, RenderHoehe, 5.8, VPEControl.VFREE, Rechnungsdaten.DruckArtikel(i).Steuer.ToString & "%")
                    letztefolgepositionmaximum = 4.7
                End If

                If My.Settings.GutscheinAusblenden Then
                    ' The marker is removed regardless of case and the text is trimmed. The
                    ' cleaned text is written back into the item, so the cleaned value is what
                    ' remains there after printing.
                    Rechnungsdaten.DruckArtikel(i).Zusatztext = Trim(Replace(Rechnungsdaten.DruckArtikel(i).Zusatztext, "#GUTSCHEIN#", "", , , CompareMethod.Text))
                End If

                Dim _schriftartartikelnummer As String
                Dim _artikelzusatztext As String

                If DruckFormular(Formularindex).Artikelnummern Then
                    _schriftartartikelnummer = Rechnungsdaten.DruckArtikel(i).Artikelnummer & vbNewLine
                Else
                    _schriftartartikelnummer = ""
                End If

                'Artikelzusatztext
                If DruckFormular(Formularindex).ArtikelZusatztext Then
                    _artikelzusatztext = vbNewLine & Rechnungsdaten.DruckArtikel(i).Zusatztext
                Else
                    _artikelzusatztext = ""
                End If

                Report.TextAlignment = TextAlignment.Left
                If DruckFormular(Formularindex).Einzelpreise And DruckFormular(Formularindex).Steuerflags And Not Rechnungsdaten.DruckArtikel(i).Menge = 1 Then
                    ' With both unit prices and tax flags enabled, the unit price has no column of
                    ' its own. For quantities other than 1, it is therefore added as an "x price"
                    ' line inside the description.
                    _schriftartartikelnummer &= "x " & FormatNumber(Rechnungsdaten.DruckArtikel(i).Preis, 2) & vbNewLine
                End If

                If My.Settings.ZaehlfunktionInfobeleg And Zahlungsarten(GlobalerZahlungsartIndex).Infoprint Then
                    _artikelzusatztext &= vbNewLine
                    ' For info receipts with the counting setting, one "O " is added per unit to
                    ' give a tally. CInt uses banker's rounding, so 2.5 gives 2 marks, and zero or
                    ' negative quantities give none.
                    For k As Integer = 1 To CInt(Rechnungsdaten.DruckArtikel(i).Menge)
                        _artikelzusatztext &= "O "
                    Next
                End If
                ' The description box stacks the moved quantity text, the article number, the
                ' optional "x price" line, the name and the extra text. Its rendered height then
                ' drives the next row.
                Report.WriteBox(0.6 + EnergeZusatz, RenderHoehe, letztefolgepositionmaximum, VPEControl.VFREE, Einzelpreistext & _schriftartartikelnummer & Rechnungsdaten.DruckArtikel(i).Artikelbezeichnung & _artikelzusatztext)
                RenderHoehe += Report.nHeight

                Dim PreissteigerungText As String = ""
                If My.Settings.AlleReduziertenPreiseZeigen = True Then

                    If Rechnungsdaten.DruckArtikel(i).Preis < Rechnungsdaten.DruckArtikel(i).Normalpreis Then
                        If Not Rechnungsdaten.DruckArtikel(i).Normalpreis = 0 Then
                            ' The reduced-price note shows only when the charged price is below a
                            ' non-zero normal price.
                            PreissteigerungText = "statt " & FormatNumber(Rechnungsdaten.DruckArtikel(i).Normalpreis, 2)
                        End If
                    End If
                End If

                Dim reduzierung As Double
                If My.Settings.AlleReduziertenProzenteZeigen = True Then

                    If Rechnungsdaten.DruckArtikel(i).Preis < Rechnungsdaten.DruckArtikel(i).Normalpreis Then
                        If Not Rechnungsdaten.DruckArtikel(i).Normalpreis = 0 Then
                            ' This is the percentage change from the normal price. For example,
                            ' Normalpreis 10 and Preis 8 give (100 / 10) * 8 - 100 = -20, and the
                            ' note reads "statt 10.00 (-20.00%)".
                            reduzierung = (100 / (Rechnungsdaten.DruckArtikel(i).Normalpreis)) * Rechnungsdaten.DruckArtikel(i).Preis - 100
                            PreissteigerungText &= " (" & FormatNumber(reduzierung, 2) & "%)"
                        End If
                    End If
                End If

                If Not PreissteigerungText = "" Then
                    ' Trim removes the leading space that appears when only the percentage setting
                    ' is on and the text starts with " (".
                    Report.WriteBox(0.6 + EnergeZusatz, RenderHoehe, letztefolgepositionmaximum, VPEControl.VFREE, Trim(PreissteigerungText))
                    RenderHoehe += Report.nHeight
                End If

                If DruckFormular(Formularindex).ZeilenabstandGroesser Then
                    RenderHoehe += 0.1
                End If

                ' Das Flag setzen.
                Rechnungsdaten.DruckArtikel(i).AngezeigtTemp = True

                'Folgepositionen suchen
                For j As Integer = 1 To 1000
                    ' Lines whose InterneSubID equals this line's InterneID are printed directly
                    ' beneath it. Grouping works only when the outer loop reaches the parent
                    ' first; a sub-item stored before its parent is printed earlier as an ordinary
                    ' line. Only one level is followed, so deeper sub-items also end up as
                    ' ordinary lines.
                    If Rechnungsdaten.DruckArtikel(j).Artikelbezeichnung = "" Or Rechnungsdaten.DruckArtikel(j).AngezeigtTemp Or Not Rechnungsdaten.DruckArtikel(j).InterneSubID = Rechnungsdaten.DruckArtikel(i).InterneID Then Continue For

                    If My.Settings.NullPreisInfoartikelNichtdrucken = True Then

                        ' Zero-price sub-items have their own setting and are marked as printed,
                        ' so they are excluded from the total and from taxes.
                        If Rechnungsdaten.DruckArtikel(j).Preis = 0 Then
                            Rechnungsdaten.DruckArtikel(j).AngezeigtTemp = True
                            Continue For
                        End If
                    End If

                    ' Sub-items count toward taxes and the total exactly like their parent line.
                    AddSteuersatzFuerBericht(Rechnungsdaten.DruckArtikel(j).Steuer, Rechnungsdaten.DruckArtikel(j).Menge, Rechnungsdaten.DruckArtikel(j).Preis)
                    Steuerindex = GetSteuerIndex(Rechnungsdaten.DruckArtikel(j).Steuer)
                    RechnungsEndSumme += Rechnungsdaten.DruckArtikel(j).Menge * Rechnungsdaten.DruckArtikel(j).Preis

                    Report.TextAlignment = TextAlignment.Center
                    Einzelpreistext = ""
                    If (Rechnungsdaten.DruckArtikel(j).Menge.ToString.Length > 3) Then
                        'Erste Position

                        If DruckFormular(Formularindex).Einzelpreise Then
                            Einzelpreistext = Rechnungsdaten.DruckArtikel(j).Menge.ToString & " x " & vbNewLine
                        Else
                            Einzelpreistext = Rechnungsdaten.DruckArtikel(j).Menge.ToString & " x " & FormatNumber(Rechnungsdaten.DruckArtikel(j).Preis, 2) & vbNewLine
                        End If
                        Report.WriteBox(0, RenderHoehe, 0.6 + EnergeZusatz, VPEControl.VFREE, " ")
                    Else
                        Report.WriteBox(0, RenderHoehe, 0.6 + EnergeZusatz, VPEControl.VFREE, Rechnungsdaten.DruckArtikel(j).Menge.ToString)
                    End If

                    If DruckFormular(Formularindex).Einzelpreise And Not DruckFormular(Formularindex).Steuerflags Then
                        Report.TextAlignment = TextAlignment.Right
                        If Not Rechnungsdaten.DruckArtikel(j).Preis = 0 Then
                            Report.WriteBox(4.2, RenderHoehe, 5.8, VPEControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(j).Preis, 2))
                        End If
                        letztefolgepositionmaximum = 4.7
                    Else
                        letztefolgepositionmaximum = 5.7
                    End If

                    Report.TextAlignment = TextAlignment.Right
                    If Not Rechnungsdaten.DruckArtikel(j).Preis = 0 Then
                        Report.WriteBox(5.5, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(j).Preis * Rechnungsdaten.DruckArtikel(j).Menge, 2))
                    End If

                    If DruckFormular(Formularindex).Steuerflags Then
                        Report.TextAlignment = TextAlignment.Right
                        Report.WriteBox(4.2, RenderHoehe, 5.8, VPEControl.VFREE, Rechnungsdaten.DruckArtikel(j).Steuer.ToString & "%")
                        letztefolgepositionmaximum = 4.7
                    End If

                    If My.Settings.GutscheinAusblenden Then
                        Rechnungsdaten.DruckArtikel(j).Zusatztext = Trim(Replace(Rechnungsdaten.DruckArtikel(j).Zusatztext, "#GUTSCHEIN#", "", , , CompareMethod.Text))
                    End If

                    If DruckFormular(Formularindex).Artikelnummern Then
                        _schriftartartikelnummer = Rechnungsdaten.DruckArtikel(j).Artikelnummer & vbNewLine
                    Else
                        _schriftartartikelnummer = ""
                    End If

                    'Artikelzusatztext
                    If DruckFormular(Formularindex).ArtikelZusatztext Then
                        _artikelzusatztext = vbNewLine & Rechnungsdaten.DruckArtikel(j).Zusatztext
                    Else
                        _artikelzusatztext = ""
                    End If

                    Report.TextAlignment = TextAlignment.Left
                    If DruckFormular(Formularindex).Einzelpreise And DruckFormular(Formularindex).Steuerflags And Not Rechnungsdaten.DruckArtikel(j).Menge = 1 Then
                        _schriftartartikelnummer &= "x " & FormatNumber(Rechnungsdaten.DruckArtikel(j).Preis, 2) & vbNewLine
                    End If
                    ' The leading " - " indents sub-items visually under their parent. Otherwise
                    ' they use the same column layout as their parent line.
                    Report.WriteBox(0.6 + EnergeZusatz, RenderHoehe, letztefolgepositionmaximum, VPEControl.VFREE, " - " & Einzelpreistext & _schriftartartikelnummer & Rechnungsdaten.DruckArtikel(j).Artikelbezeichnung & _artikelzusatztext)
                    RenderHoehe += Report.nHeight

                    If My.Settings.AlleReduziertenPreiseZeigen = True Then

                        ' Sub-items show only the "statt" normal price. No reduction percentage is
                        ' printed for them.
                        If Rechnungsdaten.DruckArtikel(j).Preis < Rechnungsdaten.DruckArtikel(j).Normalpreis Then
                            If Not Rechnungsdaten.DruckArtikel(j).Normalpreis = 0 Then
                                Report.WriteBox(0.6 + EnergeZusatz, RenderHoehe, letztefolgepositionmaximum, VPEControl.VFREE, "statt " & FormatNumber(Rechnungsdaten.DruckArtikel(j).Normalpreis, 2))
                                RenderHoehe += Report.nHeight
                            End If
                        End If
                    End If
                    If DruckFormular(Formularindex).ZeilenabstandGroesser Then
                        RenderHoehe += 0.1
                    End If

                    ' Das Flag setzen.
                    Rechnungsdaten.DruckArtikel(j).AngezeigtTemp = True

                Next
            Next

            Report.PenSize = 0


            RenderHoehe += 0.1

            If My.Settings.Strichliert Then
                Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - ")
                RenderHoehe += Report.nHeight
            Else
                Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                RenderHoehe += 0.1
            End If

            Report.TextAlignment = TextAlignment.Left


            ' For split payments the total row is labelled "Summe". Otherwise the bottom extra
            ' text, or an empty string when it is Nothing, fills the label slot.
            If Not Rechnungsdaten.BarTeilbetrag = 0 Then
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Summe ")
            Else
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, If(Rechnungsdaten.Zusatztextunten, ""))
            End If

            ' The currency code is placed at x 4 on the same row, to the left of the right-aligned
            ' amount.
            Report.WriteBox(4, RenderHoehe, 7.2, VPEControl.VFREE, My.Settings.Waehrungskuerzel)

            If DruckFormular(Formularindex).EndsummeGroesser Then
                With DruckFormular(Formularindex).SchriftartMittelteil
                    ' CInt rounds the configured size before adding 1, so the larger total font is
                    ' always a whole size.
                    Report.SetFont(.Name, CInt(.Size) + 1)
                    Report.TextBold = True
                    Report.TextItalic = False
                End With
            End If

            'ENDSUMME (Keine Steuer für Torlevia:Service, da hier nicht zahlungsverkehrsrelevant, dh. Originalrechnung für steuerzwecke notwendig).
            Report.TextAlignment = TextAlignment.Right
            If My.Settings.FuenfRappenRundung Then

                ' Multiplying by 20, rounding to a whole number and dividing by 20 snaps the sum
                ' to steps of 0.05. For example, 12.43 becomes 248.6; if that rounds to 249, the
                ' printed total is 12.45. Only the printed value is rounded: RechnungsEndSumme
                ' itself is unchanged.
                Dim EndsummeRabattiert = mdl_AllgemeineFunktionen.RoundCorrect(RechnungsEndSumme * 20, 0) / 20

                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(EndsummeRabattiert, 2))
            Else
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(RechnungsEndSumme, 2))
            End If


            If DemoModus Then
                ' The demo marker is written into the same row as the total, so it shares that
                ' line instead of taking a new one.
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "DEMO -------")
            End If

            If My.Settings.Zweitwaehrungaktiv = True And Not My.Settings.ZweitwaehrungFaktor = 0 Then
                ' The second-currency amount uses the unrounded sum. For example, 20.00 with a
                ' factor of 1.1 prints "(… 22.00)". The cursor moves down first so this amount
                ' does not overprint the total.
                Dim ZweiteEndsumme As Double = RechnungsEndSumme * My.Settings.ZweitwaehrungFaktor
                RenderHoehe += Report.nHeight
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "(" & My.Settings.ZweitwaehrungKuerzel & " " & FormatNumber(ZweiteEndsumme, 2) & ")")
            End If
            RenderHoehe += Report.nHeight
            RenderHoehe += 0.05

            If DruckFormular(Formularindex).EndsummeGroesser Then
                With DruckFormular(Formularindex).SchriftartMittelteil
                    ' The regular middle font is restored after an enlarged total, so later rows
                    ' return to the normal size.
                    Report.SetFont(.Name, .Size)
                    Report.TextBold = .Bold
                    Report.TextItalic = .Italic
                End With
            End If

            If Not NachdruckInfo = "" Then
                Report.TextAlignment = TextAlignment.Left
                ' NachdruckInfo is a shared value. When it is non-empty, it is printed in
                ' parentheses below the total to mark the reprint.
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "(" & NachdruckInfo & ")")
                RenderHoehe += Report.nHeight
            End If


            If Not Rechnungsdaten.BarTeilbetrag = 0 Then
                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Teilbetrag " & Rechnungsdaten.Zusatztextunten & ":")
                Report.TextAlignment = TextAlignment.Right

                ' The non-cash part is the total minus the cash part. For example, a total of 50
                ' with 20 paid in cash prints 30.00 here and 20.00 on the next row.
                Report.WriteBox(4, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(RechnungsEndSumme - Rechnungsdaten.BarTeilbetrag, 2))
                RenderHoehe += Report.nHeight


                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Teilbetrag bar:")
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(4, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(Rechnungsdaten.BarTeilbetrag, 2))

                RenderHoehe += Report.nHeight
                RenderHoehe += 0.2
            End If

            If My.Settings.Strichliert Then
                Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "= = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = = =")
                RenderHoehe += Report.nHeight
            Else
                Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                RenderHoehe += 0.05
                Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                RenderHoehe += 0.2
            End If

            If DruckFormular(Formularindex).Steuer Then

                For i As Integer = 1 To 100
                    ' Only filled tax entries are printed. Each row shows the rate, the net amount
                    ' and the tax amount as gathered by AddSteuersatzFuerBericht.
                    If Not SteuersatzSammlung(i).Bezeichnung = "" Then
                        Report.TextAlignment = TextAlignment.Left
                        Report.WriteBox(0, RenderHoehe, 3, VPEControl.VFREE, SteuersatzSammlung(i).SteuersatzProzent.ToString & "% MwSt von")
                        Report.TextAlignment = TextAlignment.Right
                        Report.WriteBox(3, RenderHoehe, 5.5, VPEControl.VFREE, FormatNumber(SteuersatzSammlung(i).Netto, 2) & " =")
                        Report.WriteBox(5, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(SteuersatzSammlung(i).Steuerhoehe, 2))

                        RenderHoehe += Report.nHeight
                    End If

                Next

                RenderHoehe += 0.2
            End If
            If Not Rechnungsdaten.Gegeben = 0 Then
                ' The labels and amounts use the same full-width box with left and right
                ' alignment, so each label and its value share one row.
                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Gegeben " & Rechnungsdaten.Zahlart)
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(Rechnungsdaten.Gegeben, 2))
                RenderHoehe += Report.nHeight
                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Rückgeld")
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(Rechnungsdaten.Rueckgeld, 2))
                RenderHoehe += Report.nHeight
                RenderHoehe += 0.2
            End If

            'Zahl-Code Link druecken
            If Zahlungsarten(GlobalerZahlungsartIndex).Zahlungsterminal = "Zahlen mit Code (QR-Code)" Then
                ' DruckeZahlCode returns the new cursor position and receives the unrounded total,
                ' not the rounded figure printed above.
                RenderHoehe = DruckeZahlCode(Report,
                            RenderHoehe, Rechnungsdaten.Rechnungsnummer, RechnungsEndSumme, Formularindex, 7.2)
            End If

            'Zahlungsarten Terminal
            If DruckFormular(Formularindex).Zahlungsterminal Then
                ' Card data appears only when the form's terminal flag is set, either in the
                ' configuration or by the check at the start of this routine, and the payment
                ' carried card data.
                If Not Rechnungsdaten.KartenDatenBankomatKredit = "" Then
                    RenderHoehe += 0.5
                    If My.Settings.Strichliert Then
                        Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - ")
                        RenderHoehe += Report.nHeight
                    Else
                        Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                        RenderHoehe += 0.1
                    End If
                    Report.TextAlignment = TextAlignment.Left
                    If Not ZVTKonfigDaten(1).Zusatztext = "" Then
                        Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, ZVTKonfigDaten(1).Zusatztext & vbNewLine & vbNewLine & Rechnungsdaten.KartenDatenBankomatKredit)
                    Else
                        Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, Rechnungsdaten.KartenDatenBankomatKredit)
                    End If

                    RenderHoehe += Report.nHeight
                    RenderHoehe += 0.2

                    If My.Settings.Strichliert Then
                        Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - ")
                        RenderHoehe += Report.nHeight
                    Else
                        Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                        RenderHoehe += 0.5
                    End If
                End If
            End If

            'KASSE{ENTER}[BEDIENER]
            If DruckFormular(Formularindex).Kassenkennung Then
                ' The register identifier is the fiscal register number when fiscal mode is
                ' active, otherwise the station identifier. Either way it is followed by the
                ' 5-digit serial prefix.
                Report.TextAlignment = TextAlignment.Center
                If My.Settings.EFSTA_active Then
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Kassen-ID: " & My.Settings.EFSTA_Kassennummer & " | " & Programmseriennummer.Prefix5Stellig.ToString())
                Else
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, My.Settings.Stationskennung & " | " & Programmseriennummer.Prefix5Stellig.ToString())
                End If
                RenderHoehe += Report.nHeight
                RenderHoehe += 0.2
            End If


            'ES BEDIENTE SIE: 
            If DruckFormular(Formularindex).EsBedienteSie Then
                ' The operator name comes from the invoice data, not from the current session.
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Es bediente Sie " & Rechnungsdaten.Bedienername)
                RenderHoehe += Report.nHeight
                RenderHoehe += 0.2
            End If

            'Rechnungssaldo
            If (DruckFormular(Formularindex).DebitKredit) And KundenInfo.KarteAktiv Then

                ' The loyalty and balance block requires an active card on KundenInfo, which may
                ' still hold data from an earlier customer load when the address block did not
                ' run.
                RenderHoehe += 0.3


                If My.Settings.Strichliert Then
                    Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - ")
                    RenderHoehe += Report.nHeight
                Else
                    Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                    RenderHoehe += 0.05
                End If


                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Kartennummer")
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, KundenInfo.Kartennummer)
                RenderHoehe += Report.nHeight

                Report.TextAlignment = TextAlignment.Left
                ' The points gained are new minus old points, taken from the shared DruckDaten
                ' rather than from Rechnungsdaten. For example, 120 - 100 = 20. The gain is
                ' printed only when a points rate is set and the points system is active.
                Dim punktznaltneu = DruckDaten.PunkteNeu - DruckDaten.PunkteAlt
                If Not KundenInfo.EinPunktProXEuro = 0 And KundenInfo.PunkteSystemAktiv Then
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Punkte bisher")
                    Report.TextAlignment = TextAlignment.Right
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(DruckDaten.PunkteAlt, 0))
                    RenderHoehe += Report.nHeight
                    Report.TextAlignment = TextAlignment.Left
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Punktezuwachs")
                    Report.TextAlignment = TextAlignment.Right
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(punktznaltneu, 0))
                    RenderHoehe += Report.nHeight
                    Report.TextAlignment = TextAlignment.Left
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Punktestand neu")
                    Report.TextAlignment = TextAlignment.Right
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(DruckDaten.PunkteNeu, 0))
                    RenderHoehe += Report.nHeight
                End If

                If KundenInfo.Debit Or KundenInfo.Kredit Then
                    Report.TextAlignment = TextAlignment.Left
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Guthaben Kundenkarte " & My.Settings.Waehrungskuerzel)
                    Report.TextAlignment = TextAlignment.Right
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, FormatNumber(KundenInfo.Kontostand, 2))
                    RenderHoehe += Report.nHeight
                End If

                RenderHoehe += 0.05
                If My.Settings.Strichliert Then
                    Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - ")
                    RenderHoehe += Report.nHeight
                Else
                    Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                    RenderHoehe += 0.2
                End If
            End If

            'BARCODE
            If DruckFormular(Formularindex).Barcode Then
                ' Bonnummer is encoded as a Code128 barcode in a band from x 0.5 to 6.7 that is
                ' 1.5 high.
                Report.BarcodeAlignment = BarcodeAlignment.Center
                Report.Barcode(0.5, RenderHoehe, 6.7, RenderHoehe + 1.5, BarcodeType.Code128, Rechnungsdaten.Bonnummer, "")
                RenderHoehe += Report.nHeight
                RenderHoehe += 0.2
            End If

            'FUSSTEXT
            If DruckFormular(Formularindex).Fusstext Then
                ' Footer, hospitality, room-booking and info texts all use the footer font and are
                ' centred over the full width.
                With DruckFormular(Formularindex).SchriftartFuss
                    Report.SetFont(.Name, .Size)
                    Report.TextBold = .Bold
                    Report.TextItalic = .Italic
                End With
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, RTFTexteFuerRechnungen(1))
                RenderHoehe += Report.nHeight

            End If

            'Bewirtungstext
            If DruckFormular(Formularindex).Bewirtungstext Then
                RenderHoehe += 0.1

                If My.Settings.Strichliert Then
                    Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - ")
                    RenderHoehe += Report.nHeight
                Else
                    Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                    RenderHoehe += 0.1
                End If
                With DruckFormular(Formularindex).SchriftartFuss
                    Report.SetFont(.Name, .Size)
                    Report.TextBold = .Bold
                    Report.TextItalic = .Italic
                End With
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, RTFTexteFuerRechnungen(3))
                RenderHoehe += Report.nHeight

            End If

            'Zimmerbuchungstext
            If DruckFormular(Formularindex).Zimmerbuchunstext Then
                RenderHoehe += 0.1

                If My.Settings.Strichliert Then
                    Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - ")
                    RenderHoehe += Report.nHeight
                Else
                    Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                    RenderHoehe += 0.1
                End If
                With DruckFormular(Formularindex).SchriftartFuss
                    Report.SetFont(.Name, .Size)
                    Report.TextBold = .Bold
                    Report.TextItalic = .Italic
                End With
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, RTFTexteFuerRechnungen(2))
                RenderHoehe += Report.nHeight

            End If

            'Infotext 1
            If DruckFormular(Formularindex).Infotext1 Then
                RenderHoehe += 0.1

                If My.Settings.Strichliert Then
                    Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - ")
                    RenderHoehe += Report.nHeight
                Else
                    Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                    RenderHoehe += 0.1
                End If
                With DruckFormular(Formularindex).SchriftartFuss
                    Report.SetFont(.Name, .Size)
                    Report.TextBold = .Bold
                    Report.TextItalic = .Italic
                End With
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, RTFTexteFuerRechnungen(4))
                RenderHoehe += Report.nHeight
            End If

            ' This first fiscal variant runs only when fiscal mode is on, EFSTA_Land is 0 and a
            ' link exists. A QR code takes priority over a barcode; the ElseIf repeats its outer
            ' condition, so it behaves as a plain Else.
            If Not EFSTA_TRAC_Link = "" And My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 0 Then


                If My.Settings.FiskalnummerAlsBarcode Then
                    If My.Settings.EFSTA_QRCode Then
                        RenderHoehe = DruckeQrCode(Report, RenderHoehe, 7.2, My.Settings.QRCodeSize, EFSTA_TRAC_Code)
                    ElseIf My.Settings.FiskalnummerAlsBarcode Then
                        RenderHoehe += 0.2
                        Report.BarcodeAlignment = BarcodeAlignment.Center
                        ' The barcode caption is drawn at size 7, then the footer size is restored
                        ' so later text keeps its font.
                        Report.FontSize = 7
                        Report.Barcode(0.5, RenderHoehe, 6.7, RenderHoehe + 1.5, BarcodeType.Code128, EFSTA_TRAC_Link, String.Empty)
                        Report.FontSize = DruckFormular(Formularindex).SchriftartFuss.Size

                        RenderHoehe += Report.nHeight
                        RenderHoehe += 0.2
                    End If

                End If
                ' Because of Option Compare Text, this comparison ignores case. In that case the
                ' failure label replaces the printed link text.
                If EFSTA_TRAC_Label = "Sicherheitseinrichtung ausgefallen" Then
                    Report.TextAlignment = TextAlignment.Center
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, "Sicherheitseinrichtung ausgefallen")

                    RenderHoehe += Report.nHeight
                Else
                    If My.Settings.EFSTA_QRCode Then
                        Report.TextAlignment = TextAlignment.Center
                        Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, EFSTA_TRAC_Link)

                        RenderHoehe += Report.nHeight
                    End If
                End If


            End If

            'Fiscnaldevice Code for Germany KassenSichV
            If My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 2 Then

                ' The second fiscal variant (EFSTA_Land 2) builds its text from up to 10
                ' label/value pairs of the first transaction record and skips pairs where both
                ' parts are empty.
                Dim fiscaltext As String = ""
                If My.Settings.EFSTAD_CompactBon Then
                    For i As Integer = 1 To 10
                        If Not EFSTA_D_TRA(1).Tag_Label(i) = "" Or Not EFSTA_D_TRA(1).Tag_Value(i) = "" Then
                            fiscaltext &= Trim(EFSTA_D_TRA(1).Tag_Label(i) & " " & EFSTA_D_TRA(1).Tag_Value(i)) & " | "

                        End If
                    Next

                    If fiscaltext.Length > 3 Then
                        ' The compact form joins pairs with " | " and removes the trailing 3
                        ' characters. For example, "A 1 | B 2 | " becomes "A 1 | B 2". Any filled
                        ' pair leaves at least 4 characters, so the check only skips the empty
                        ' case.
                        fiscaltext = Left(fiscaltext, fiscaltext.Length - 3)
                    End If
                Else
                    For i As Integer = 1 To 10
                        If Not EFSTA_D_TRA(1).Tag_Label(i) = "" Or Not EFSTA_D_TRA(1).Tag_Value(i) = "" Then
                            fiscaltext &= Trim(EFSTA_D_TRA(1).Tag_Label(i) & " " & EFSTA_D_TRA(1).Tag_Value(i)) & vbNewLine
                        End If
                    Next
                End If

                If My.Settings.EFSTAD_DruckeQR Then
                    If Not EFSTA_D_TRA(1).Code = "" Then
                        ' The QR code is drawn only when a code is present. DruckeQrCode returns
                        ' the cursor below the code.
                        RenderHoehe = DruckeQrCode(Report, RenderHoehe, 7.2, My.Settings.QRCodeSize, EFSTA_D_TRA(1).Code)
                    End If
                End If
                If My.Settings.EFSTAD_Fiscaltext Then
                    If My.Settings.EFSTAD_CompactBon Then
                        ' The compact layout prints the fiscal text 2 points smaller and then adds
                        ' 2 back, so later text keeps its size.
                        Report.SetFont(Report.Font.Name, Report.Font.Size - 2)
                    End If
                    Report.TextAlignment = TextAlignment.Left
                    Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, fiscaltext)
                    RenderHoehe += Report.nHeight
                    If My.Settings.EFSTAD_CompactBon Then
                        Report.SetFont(Report.Font.Name, Report.Font.Size + 2)
                    End If
                End If

            End If

            'Infotext 2

            If DruckFormular(Formularindex).Infotext2 Then
                RenderHoehe += 0.1

                If My.Settings.Strichliert Then
                    Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - ")
                    RenderHoehe += Report.nHeight
                Else
                    Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                    RenderHoehe += 0.1
                End If
                With DruckFormular(Formularindex).SchriftartFuss
                    Report.SetFont(.Name, .Size)
                    Report.TextBold = .Bold
                    Report.TextItalic = .Italic
                End With
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(0, RenderHoehe, 7.2, VPEControl.VFREE, RTFTexteFuerRechnungen(5))
                RenderHoehe += Report.nHeight

            End If

            Dim Klemmleistenunten As Double = DruckerHardware(DruckerhardwareIndex).KlemmleisteUnten
            ' The bottom clamp margin is added after the content, followed by a separator. The
            ' ruled-line variant does not advance the cursor afterwards.
            If Not Klemmleistenunten = 0 Then
                RenderHoehe += Klemmleistenunten
                If My.Settings.Strichliert Then
                    Report.WriteBox(0, RenderHoehe, 7.2, RenderHoehe + 0.6, "- - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - ")
                    RenderHoehe += Report.nHeight
                Else
                    Report.Line(0, RenderHoehe, 7.2, RenderHoehe)
                End If
            End If

            ' This must come last: the page is cut to the final cursor, so the receipt is exactly
            ' as long as its content.
            Report.PageHeight = RenderHoehe

        End If


    End Sub
End Module
