' Renders one invoice onto an A5 page of an IDEAL Software VPE report, working top to bottom with
' the module-level RenderHoehe as the vertical cursor. It first finds the print-form entry in
' DruckFormular whose name matches the given form name. That entry's flags and fonts then switch
' each section on or off: header with logo, customer address, info block, item table with
' sub-items nested under their parent, totals, VAT summary, payment and card data, closing texts
' and fiscal codes. Taxes are collected in the shared SteuersatzSammlung through
' AddSteuersatzFuerBericht. Customer data comes from the shared KundenInfo. Whenever the cursor
' passes FussZeilenstart, SchreibeA5Footer is called, then PageBreak, and the cursor restarts at
' 5; IstLetzteSeite is raised only for the final footer call.
Option Compare Text
Imports IDEALSoftware.VpeProfessional

Partial Module mdl_vpe

    ''' <summary>
    ''' Formular is matched on its first 12 characters only, and the offsets shift everything drawn
    ''' on the report. Items are read from Rechnungsdaten.DruckArtikel and marked in it as printed
    ''' via AngezeigtTemp. With GutscheinAusblenden set, their Zusatztext is also rewritten in
    ''' place, so a second render of the same data sees the already cleaned text.
    ''' </summary>
    Public Sub GeneriereRechnungsdruckA5(Report As IDEALSoftware.VpeProfessional.VpeControl, Formular As String, LinkerOffset As Double, ObererOffset As Double, Rechnungsdaten As mdl_Hauptmodul.DruckStructure)
        ' Both page counters are module state and are reset so each invoice starts counting at
        ' page 1. Every later footer call then continues from these values.
        Seitennummer = 1
        Seitenzaehler = 1
        Dim AktuellerFormularindex As Integer
        AktuellerFormularindex = 0
        Dim LinkeSpalte As Double
        ' Layout coordinates used throughout: LinkeSpalte is the left text edge, and MitteSpalte
        ' (13.5) is the right edge that most full-width boxes and rules end at.
        LinkeSpalte = 2
        Dim MitteSpalte As Double
        MitteSpalte = 13.5
        Dim FussZeilenstart As Double
        ' Page-break threshold: each block checks the cursor against this value and, once it is
        ' exceeded, writes the footer and starts a new page with the cursor at 5.
        FussZeilenstart = 17
        ' RenderHoehe is module-level, so DruckeZahlCode and the footer routine work on the same
        ' shared cursor; the header starts at 1.5 from the top.
        RenderHoehe = 1.5
        ' Pen size stays at 0 for almost all output. It is raised only briefly around the
        ' room-number box and restored right after it.
        Report.PenSize = 0
        Report.SetPrintOffset(LinkerOffset, ObererOffset)
        Dim Abstand As Integer
        ' Linear search over entries 1 to 30; index 0 stays as the "not found" marker. Because of
        ' Option Compare Text the name comparison ignores case. For example, a Formular of
        ' "Rechnung A5 Hotel" is compared as "Rechnung A5 ", and a name shorter than 12 characters
        ' is compared whole.
        For Abstand = 1 To 30
            If DruckFormular(Abstand).Bezeichnung = Microsoft.VisualBasic.Left(Formular, 12) Then '12 zeichen ist die bezeichnung ist laenge von gast = Gast A4 
                AktuellerFormularindex = Abstand
                Exit For
            End If
        Next
        ' Without a matching form the routine shows a message and returns before any content is
        ' written. Only the print offset and pen size have been set on the report at that point.
        If AktuellerFormularindex = 0 Then
            MsgBox("Der Druckroutine wurde kein gültiges Formular übergeben")
            Exit Sub
        Else
            ' The terminal branch runs when the card terminal is configured to print at the
            ' register and the current payment type is ZVT. It sets the form's Zahlungsterminal
            ' flag so the card-receipt section near the end prints. The flag is written into the
            ' shared DruckFormular entry and is not reset here, so it stays set for later prints
            ' with this form.
            If ZVTKonfigDaten(1).Kassedruck = 1 And Zahlungsarten(GlobalerZahlungsartIndex).Zahlungsterminal = "ZVT-Protokoll" Then
                DruckFormular(AktuellerFormularindex).Zahlungsterminal = True
                ' The warning about fewer than two receipt copies is suppressed while the invoice
                ' layout window is visible, which keeps previews in that window quiet. Both
                ' conditions are evaluated, because And does not short-circuit.
                If Zahlungsarten(GlobalerZahlungsartIndex).Exemplare < 2 And frm_Rechnungslayout.Visible = False Then
                    MessageboxSelf("Aktivieren Sie bei Kartenzahlung mit Belegdruck an der Kasse mehr als einen Beleg um auch einen Kundenbeleg zu erhalten!", "mind. 2 Belege empfohlen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
        End If
        'Kopfdaten
        Dim ZeilenstartKopfdaten As Double
        ' ZeilenstartKopfdaten is the right edge of the header text box. It defaults to full width
        ' and is pulled in when a logo is drawn, so the text sits left of the logo.
        ZeilenstartKopfdaten = MitteSpalte
        If DruckFormular(AktuellerFormularindex).Logo <> "" Then
            ' Logogroesse picks where the logo starts; it always extends to MitteSpalte. A larger
            ' value therefore gives a narrower logo: 0 gives a width of 6, 1 a width of 4 and 2 a
            ' width of 2. The header text ends 0.7 left of the logo, for example at 8.8 for size
            ' 1. Any other value draws no logo and keeps full-width text.
            If DruckFormular(AktuellerFormularindex).Logogroesse = 0 Then
                ' VFREE leaves the bottom edge open, so VPE sizes the picture height to its
                ' content.
                Report.Picture(7.5, RenderHoehe, MitteSpalte, VpeControl.VFREE, DruckFormular(AktuellerFormularindex).Logo)
                ZeilenstartKopfdaten = 7
            ElseIf DruckFormular(AktuellerFormularindex).Logogroesse = 1 Then
                Report.Picture(9.5, RenderHoehe, MitteSpalte, VpeControl.VFREE, DruckFormular(AktuellerFormularindex).Logo)
                ZeilenstartKopfdaten = 9
            ElseIf DruckFormular(AktuellerFormularindex).Logogroesse = 2 Then
                Report.Picture(11.5, RenderHoehe, MitteSpalte, VpeControl.VFREE, DruckFormular(AktuellerFormularindex).Logo)
                ZeilenstartKopfdaten = 11
            End If
        End If

        ' The optional header text is taken from RTFTexteFuerRechnungen(0) and uses the header
        ' font. After the text, the cursor moves down by the box height plus 0.2 and a rule is
        ' drawn. The second advance uses nHeight as reported after that line was inserted.
        If DruckFormular(AktuellerFormularindex).Kopftext = True Then
            With DruckFormular(AktuellerFormularindex).SchriftartKopf
                Report.SetFont(.Name, .Size)
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(LinkeSpalte, RenderHoehe, ZeilenstartKopfdaten - 0.2, VpeControl.VFREE, RTFTexteFuerRechnungen(0))
            RenderHoehe = RenderHoehe + Report.nHeight + 0.2
            Report.Line(LinkeSpalte, RenderHoehe, ZeilenstartKopfdaten - 0.2, RenderHoehe)
            RenderHoehe = RenderHoehe + Report.nHeight + 0.2
        End If
        ' The address block needs both the form flag and a customer number on the invoice.
        ' LadeKundenDatenbank fills the shared KundenInfo, and the customer number, UID and card
        ' blocks further down read it. If the invoice has no customer number, KundenInfo is not
        ' reloaded here and keeps whatever it held before.
        If DruckFormular(AktuellerFormularindex).Kundenadresse = True Then
            If Rechnungsdaten.Kundennummer <> "" Then
                LadeKundenDatenbank(Rechnungsdaten.Kundennummer, "", "")
                Report.TextUnderline = False
                With DruckFormular(AktuellerFormularindex).SchriftartMittelteil
                    Report.SetFont(.Name, .Size)
                    Report.TextBold = .Bold
                    Report.TextItalic = .Italic
                End With
                Dim Adresstext As String
                ' The gap above the address is the height of the last inserted object plus 0.5.
                RenderHoehe = RenderHoehe + Report.nHeight + 0.5
                ' Lines are joined with CR LF: company, name line, street, postcode with town, and
                ' country. The nested Trims remove stray spaces from empty parts. With Anrede
                ' "Herr", no Titel, Vorname "A" and Nachname "B", the inner Trim gives "A B" and
                ' the whole line becomes "Herr A B". An empty Firma still produces an empty first
                ' line.
                Adresstext = KundenInfo.Firma + Chr(13) + Chr(10) + Trim(KundenInfo.Anrede + " " + Trim(KundenInfo.Titel + " " + KundenInfo.Vorname + " " + KundenInfo.Nachname)) + Chr(13) + Chr(10) + KundenInfo.Adresse + Chr(13) + Chr(10) + KundenInfo.Plz + " " + KundenInfo.Ort + Chr(13) + Chr(10) + KundenInfo.Land
                ' Although the setting name refers to A4, it also controls this A5 layout. It adds
                ' one space-separated line with both phone numbers, the UID and the email address.
                If My.Settings.TelefonAufA4 Then
                    Adresstext = Adresstext + Chr(13) + Chr(10) + Trim(KundenInfo.Telefon1 + " " + KundenInfo.Telefon2 + " " + KundenInfo.UID + " " + KundenInfo.Email)
                End If
                If My.Settings.Kundenfreifeld Then
                    Adresstext = Adresstext + Chr(13) + Chr(10) + Trim(KundenInfo.Freifeld)
                End If
                ' The address box is 12 wide starting at LinkeSpalte and wraps long lines within
                ' that width.
                Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 12, VpeControl.VFREE, Adresstext)
                RenderHoehe = RenderHoehe + Report.nHeight
                RenderHoehe = RenderHoehe + 0.4
            End If
        End If

        ' The middle-section font is set whether or not the address was printed, so the sections
        ' below start from a known font.
        With DruckFormular(AktuellerFormularindex).SchriftartMittelteil
            Report.SetFont(.Name, .Size)
            Report.TextBold = .Bold
            Report.TextItalic = .Italic
        End With
        Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        'Ueberschrift druck
        If Rechnungskopie = True Then
            With DruckFormular(AktuellerFormularindex).SchriftartMittelteil
                Report.SetFont(.Name, 20)
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            RenderHoehe = RenderHoehe + 0.4
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
            Report.WriteBox(0, RenderHoehe, MitteSpalte, VpeControl.VFREE, "DUPLIKAT")
            RenderHoehe = RenderHoehe + Report.nHeight + 0.4
            With DruckFormular(AktuellerFormularindex).SchriftartMittelteil
                Report.SetFont(.Name, .Size)
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
        End If
        ' The room-booking block needs a booking number and a payment type whose Infoprint flag is
        ' off. The guest and booking line is placed at the fixed height 6, not at the cursor, but
        ' the cursor still advances by that box's height.
        If Rechnungsdaten.ZimmerBuchungsNummer <> "" And Zahlungsarten(GlobalerZahlungsartIndex).Infoprint = False Then
            RenderHoehe = RenderHoehe + 0.6
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
            Report.WriteBox(LinkeSpalte, 6, MitteSpalte, VpeControl.VFREE, "Zimmerbuchung: " + Rechnungsdaten.ZimmerGast + " (" + Rechnungsdaten.ZimmerBuchungsNummer + ")")
            RenderHoehe = RenderHoehe + Report.nHeight + 0.2
            With DruckFormular(AktuellerFormularindex).SchriftartKopf
                Report.SetFont(.Name, .Size)
                Report.TextBold = True
            End With
            ' The room number is written bold in the header font, with pen size 0.05 while the box
            ' is drawn. Pen size goes back to 0 right after so later boxes keep their setting.
            Report.PenSize = 0.05
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Zimmer: " + Rechnungsdaten.Zimmernummer)
            RenderHoehe = RenderHoehe + Report.nHeight + 0.3
            Report.PenSize = 0
            RenderHoehe = RenderHoehe + 0.2
        End If
        'Tisch/Personenzahl 
        With DruckFormular(AktuellerFormularindex).SchriftartFuss
            Report.SetFont(.Name, .Size)
            Report.TextBold = .Bold
            Report.TextItalic = .Italic
        End With
        Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        ' The info block begins at the fixed height 7, and cursor values reached by the header
        ' sections above are discarded. Those sections therefore need to fit above this height.
        RenderHoehe = 7
        If DruckFormular(AktuellerFormularindex).Datum = True Then
            ' Date and time use the short formats of the current culture.
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Datum: " + Rechnungsdaten.Datum.ToShortDateString + "   Zeit: " + Rechnungsdaten.Datum.ToShortTimeString)
            RenderHoehe = RenderHoehe + Report.nHeight
        End If

        If DruckFormular(AktuellerFormularindex).Tischnummer = True Then
            Dim Sitzplatz As String
            Sitzplatz = ""
            ' A seat value of -1 means no seat. Otherwise it is appended after a slash, so table
            ' 12 with seat 3 prints as "Tisch: 12/3".
            If Not Rechnungsdaten.Sitzplatz = -1 Then
                Sitzplatz = "/" + Rechnungsdaten.Sitzplatz.ToString
            End If
            Dim Tischnummer As String
            ' The table's screen name is used when one is set, and the raw number otherwise.
            ' Tischnummer indexes Tischliste directly, so it has to be a valid index there.
            If Tischliste(Rechnungsdaten.Tischnummer).NameBildschirm <> "" Then
                Tischnummer = Tischliste(Rechnungsdaten.Tischnummer).NameBildschirm
            Else
                Tischnummer = Rechnungsdaten.Tischnummer.ToString
            End If
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Tisch: " + Tischnummer + Sitzplatz)
            RenderHoehe = RenderHoehe + Report.nHeight
        End If

        If DruckFormular(AktuellerFormularindex).Belegnummer = True Then
            With DruckFormular(AktuellerFormularindex).SchriftartMittelteil
                Report.SetFont(.Name, .Size)
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            ' An invoice number of 0 prints only the prefix, leaving out the number and its
            ' separating space.
            If Rechnungsdaten.Rechnungsnummer = 0 Then
                Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, Rechnungsdaten.RechnungsPrefix)
            Else
                Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, Rechnungsdaten.RechnungsPrefix + " " + Rechnungsdaten.Rechnungsnummer.ToString)
            End If
            RenderHoehe = RenderHoehe + Report.nHeight + 0.2
        End If

        With DruckFormular(AktuellerFormularindex).SchriftartFuss
            Report.SetFont(.Name, .Size)
            Report.TextBold = .Bold
            Report.TextItalic = .Italic
        End With
        ' BarcodeZeile is a second, independent cursor for the right-hand info column, which spans
        ' MitteSpalte-5 to MitteSpalte and starts at 5. It runs next to the left column, which
        ' continues on RenderHoehe.
        Dim BarcodeZeile As Double
        BarcodeZeile = 5
        ' The Code128 barcode encodes Bonnummer and is 1.3 high. It is drawn only when the form
        ' asks for it and a real invoice number exists.
        If DruckFormular(AktuellerFormularindex).Barcode = True And Rechnungsdaten.Rechnungsnummer <> 0 Then
            Report.BarcodeAlignment = IDEALSoftware.VpeProfessional.BarcodeAlignment.Center
            Report.Barcode(MitteSpalte - 5, BarcodeZeile, MitteSpalte, BarcodeZeile + 1.3, IDEALSoftware.VpeProfessional.BarcodeType.Code128, Rechnungsdaten.Bonnummer, "")
            BarcodeZeile = BarcodeZeile + Report.nHeight + 0.2
        End If
        ' Each detail row writes the label left-aligned and the value right-aligned into the same
        ' box. The two parts end up on one line at opposite edges of the right column.
        If KundenInfo.Kundennummer <> "" Then
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(MitteSpalte - 5, BarcodeZeile, MitteSpalte, VpeControl.VFREE, "Kundennr.:")
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            Report.WriteBox(MitteSpalte - 5, BarcodeZeile, MitteSpalte, VpeControl.VFREE, KundenInfo.Kundennummer)
            BarcodeZeile = BarcodeZeile + Report.nHeight
        End If
        If KundenInfo.UID <> "" Then
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(MitteSpalte - 5, BarcodeZeile, MitteSpalte, VpeControl.VFREE, "UID-Nummer:")
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            Report.WriteBox(MitteSpalte - 5, BarcodeZeile, MitteSpalte, VpeControl.VFREE, KundenInfo.UID)
            BarcodeZeile = BarcodeZeile + Report.nHeight
        End If
        ' With EFSTA_active the configured Kassen-ID is shown, otherwise the local
        ' Stationskennung.
        If DruckFormular(AktuellerFormularindex).Kassenkennung Then
            If My.Settings.EFSTA_active = True Then
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                Report.WriteBox(MitteSpalte - 5, BarcodeZeile, MitteSpalte, VpeControl.VFREE, "Kassen-ID:")
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                Report.WriteBox(MitteSpalte - 5, BarcodeZeile, MitteSpalte, VpeControl.VFREE, My.Settings.EFSTA_Kassennummer)
            Else
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                Report.WriteBox(MitteSpalte - 5, BarcodeZeile, MitteSpalte, VpeControl.VFREE, "Station:")
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                Report.WriteBox(MitteSpalte - 5, BarcodeZeile, MitteSpalte, VpeControl.VFREE, My.Settings.Stationskennung)
            End If
            BarcodeZeile = BarcodeZeile + Report.nHeight
        End If
        If DruckFormular(AktuellerFormularindex).EsBedienteSie = True Then
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(MitteSpalte - 5, BarcodeZeile, MitteSpalte, VpeControl.VFREE, "Bearbeiter:")
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            ' The name comes from the operator currently selected through BedienerIndex.
            Report.WriteBox(MitteSpalte - 5, BarcodeZeile, MitteSpalte, VpeControl.VFREE, Bediener(BedienerIndex).Name)
            BarcodeZeile = BarcodeZeile + Report.nHeight
        End If
        ' Merges the two columns: the table starts at the largest of 8, the left column end and
        ' the right column end, plus 0.3. If the left column ends at 8.2 and the right one at 9.1,
        ' the table header goes at 9.4.
        If RenderHoehe < 8 Then RenderHoehe = 8
        If BarcodeZeile > RenderHoehe Then RenderHoehe = BarcodeZeile
        RenderHoehe = RenderHoehe + 0.3
        'Tabellenueberschrift (ab hier bezeichnung Menge wird nocht benötigt)
        Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        ' Column layout: quantity up to 3 (right-aligned), PLU from 3.5, description from 5, and
        ' amount right-aligned to MitteSpalte. The amount heading follows NettoAufRechnung. The
        ' same header block is repeated after every page break inside the item loops.
        Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Menge")
        Report.WriteBox(LinkeSpalte + 1.5, RenderHoehe, MitteSpalte, VpeControl.VFREE, "PLU")
        Report.WriteBox(LinkeSpalte + 3, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Artikelbezeichnung")
        Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
        If My.Settings.NettoAufRechnung = True Then
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Gesamt netto")
        Else
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Gesamt")
        End If
        RenderHoehe = RenderHoehe + Report.nHeight
        RenderHoehe = RenderHoehe + 0.1
        Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
        RenderHoehe = RenderHoehe + 0.2
        'Positionsanzeige
        ReDim SteuersatzSammlung(100)
        ' Position adds up Menge times Preis for every printed line, sub-items included. It is
        ' always the gross total, even when the line amounts are shown net.
        Dim Position As Double
        Position = 0
        Dim Steuerzeile As Integer
        Steuerzeile = 0
        If DruckFormular(AktuellerFormularindex).ZeilenabstandGroesser = True Then RenderHoehe = RenderHoehe + 0.1
        Report.PenSize = 0
        Dim Artikelindex As Integer
        ' All AngezeigtTemp flags are cleared first. This way flags left over from an earlier
        ' render of the same data do not hide lines. During this pass the flag stops sub-items
        ' that were printed under their parent from printing again as top-level lines.
        For Artikelindex = 1 To 1000
            Rechnungsdaten.DruckArtikel(Artikelindex).AngezeigtTemp = False
        Next
        ' Slots with an empty description are skipped, so the 1000-slot array may have gaps. Each
        ' printed item is followed directly by its sub-items. The inner scan goes one level deep,
        ' and nesting works only for sub-items stored after their parent: one stored earlier is
        ' reached first by this loop and prints as an ordinary line.
        For Artikelindex = 1 To 1000
            If Not Rechnungsdaten.DruckArtikel(Artikelindex).Artikelbezeichnung = "" And Not Rechnungsdaten.DruckArtikel(Artikelindex).AngezeigtTemp Then
                ' Zero-price items are hidden only when this setting is on. They are marked as
                ' shown so nothing prints them later. Their sub-item scan does not run, so their
                ' sub-items then appear as top-level lines.
                If My.Settings.NullPreisArtikelNichtdrucken = True And Rechnungsdaten.DruckArtikel(Artikelindex).Preis = 0 Then
                    Rechnungsdaten.DruckArtikel(Artikelindex).AngezeigtTemp = True
                Else
                    Steuerzeile = GetSteuerIndex(Rechnungsdaten.DruckArtikel(Artikelindex).Steuer)
                    ' The tax collection is grouped by rate and is fed from quantity and unit
                    ' price. Its per-rate sums make up the VAT summary after the totals.
                    AddSteuersatzFuerBericht(Rechnungsdaten.DruckArtikel(Artikelindex).Steuer, Rechnungsdaten.DruckArtikel(Artikelindex).Menge, Rechnungsdaten.DruckArtikel(Artikelindex).Preis)
                    Position = Position + Rechnungsdaten.DruckArtikel(Artikelindex).Menge * Rechnungsdaten.DruckArtikel(Artikelindex).Preis
                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                    Report.WriteBox(0, RenderHoehe, LinkeSpalte + 1, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(Artikelindex).Menge.ToString)
                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                    If My.Settings.NettoAufRechnung = True Then
                        ' Net display removes the tax that is included in the gross unit price.
                        ' With Preis 11.90, Steuer 19 and Menge 2: 11.90/119*100 = 10.00, shown as
                        ' 20.00. FormatNumber uses the current culture's separators.
                        Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, FormatNumber((Rechnungsdaten.DruckArtikel(Artikelindex).Preis / (Rechnungsdaten.DruckArtikel(Artikelindex).Steuer + 100) * 100) * Rechnungsdaten.DruckArtikel(Artikelindex).Menge, 2))
                    Else
                        Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(Artikelindex).Preis * Rechnungsdaten.DruckArtikel(Artikelindex).Menge, 2))
                    End If
                    If DruckFormular(AktuellerFormularindex).Steuerflags = True Then
                        Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                        ' The tax rate ends 3 units left of the amount edge, just before the
                        ' amount column.
                        Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte - 3, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(Artikelindex).Steuer, 2) + "%")
                    End If
                    If DruckFormular(AktuellerFormularindex).Artikelnummern = True Then
                        Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                        Report.WriteBox(LinkeSpalte + 1.5, RenderHoehe, MitteSpalte, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(Artikelindex).Artikelnummer)
                    End If
                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                    If DruckFormular(AktuellerFormularindex).ArtikelZusatztext = True And Rechnungsdaten.DruckArtikel(Artikelindex).Zusatztext <> "" Then
                        ' The "#GUTSCHEIN#" marker is removed regardless of case, and the result
                        ' is written back into the item data. The description box ends at
                        ' MitteSpalte-4, so long descriptions wrap before they reach the tax and
                        ' amount columns.
                        If My.Settings.GutscheinAusblenden Then Rechnungsdaten.DruckArtikel(Artikelindex).Zusatztext = Trim(Replace(Rechnungsdaten.DruckArtikel(Artikelindex).Zusatztext, "#GUTSCHEIN#", "", 1, -1, vbTextCompare))
                        Report.WriteBox(LinkeSpalte + 3, RenderHoehe, MitteSpalte - 4, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(Artikelindex).Artikelbezeichnung + Chr(13) + Chr(10) + Rechnungsdaten.DruckArtikel(Artikelindex).Zusatztext)
                    Else
                        Report.WriteBox(LinkeSpalte + 3, RenderHoehe, MitteSpalte - 4, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(Artikelindex).Artikelbezeichnung)
                    End If
                    ' The cursor advances by the wrapped height of the description box, which is
                    ' the tallest element of the row.
                    RenderHoehe = RenderHoehe + Report.nHeight
                    Dim reduziertertext As String
                    reduziertertext = ""
                    ' "statt" shows the regular price when the item sells below a nonzero
                    ' Normalpreis. The percentage option adds 100/Normalpreis*Preis-100. With
                    ' Normalpreis 10 and Preis 8 that is 80-100 = -20, so the line reads "statt
                    ' 10.00 (-20.00%)" in an English culture. Trim removes the leading space when
                    ' only the percentage applies.
                    If My.Settings.AlleReduziertenPreiseZeigen = True Then
                        If Rechnungsdaten.DruckArtikel(Artikelindex).Preis < Rechnungsdaten.DruckArtikel(Artikelindex).Normalpreis And Rechnungsdaten.DruckArtikel(Artikelindex).Normalpreis <> 0 Then
                            reduziertertext = "statt " + FormatNumber(Rechnungsdaten.DruckArtikel(Artikelindex).Normalpreis, 2)
                        End If
                    End If
                    If My.Settings.AlleReduziertenProzenteZeigen = True Then
                        If Rechnungsdaten.DruckArtikel(Artikelindex).Preis < Rechnungsdaten.DruckArtikel(Artikelindex).Normalpreis And Rechnungsdaten.DruckArtikel(Artikelindex).Normalpreis <> 0 Then
                            Dim prozent As Double
                            prozent = 100 / Rechnungsdaten.DruckArtikel(Artikelindex).Normalpreis * Rechnungsdaten.DruckArtikel(Artikelindex).Preis - 100
                            reduziertertext = reduziertertext + " (" + FormatNumber(prozent, 2) + "%)"
                        End If
                    End If
                    If reduziertertext <> "" Then
                        Report.WriteBox(LinkeSpalte + 3, RenderHoehe, MitteSpalte, VpeControl.VFREE, Trim(reduziertertext))
                        RenderHoehe = RenderHoehe + Report.nHeight
                    End If
                    If DruckFormular(AktuellerFormularindex).ZeilenabstandGroesser = True Then RenderHoehe = RenderHoehe + 0.1
                    ' The item is flagged only after it is drawn. From here the outer loop and
                    ' every inner scan skip it.
                    Rechnungsdaten.DruckArtikel(Artikelindex).AngezeigtTemp = True
                    'Hier neu eingefügt für seitenumbruch Subsubpositionen
                    If RenderHoehe > FussZeilenstart Then
                        RenderHoehe = RenderHoehe + 0.1
                        Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
                        RenderHoehe = RenderHoehe + 0.1
                        SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
                        Report.PageBreak()
                        RenderHoehe = 5
                        'Tabellenueberschrift erneut einfügen
                        Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                        Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Menge")
                        Report.WriteBox(LinkeSpalte + 1.5, RenderHoehe, MitteSpalte, VpeControl.VFREE, "PLU")
                        Report.WriteBox(LinkeSpalte + 3, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Artikelbezeichnung")
                        Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                        If My.Settings.NettoAufRechnung = True Then
                            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Gesamt netto")
                        Else
                            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Gesamt")
                        End If
                        RenderHoehe = RenderHoehe + Report.nHeight
                        'Tabellenueberschrift ende 
                        RenderHoehe = RenderHoehe + 0.1
                        Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
                        RenderHoehe = RenderHoehe + 0.2
                    End If
                    'ENDE für seitenumbruch Subsubpositionen
                    Dim Subartikelindex As Integer
                    ' Scans the whole array for unprinted sub-items whose InterneSubID equals this
                    ' item's InterneID. Compared with parent lines: zero prices are governed by
                    ' NullPreisInfoartikelNichtdrucken, only the "statt" price is shown (no
                    ' percentage), and the tax rate sits 6 units left of the amount edge.
                    For Subartikelindex = 1 To 1000
                        If Not Rechnungsdaten.DruckArtikel(Subartikelindex).Artikelbezeichnung = "" And Not Rechnungsdaten.DruckArtikel(Subartikelindex).AngezeigtTemp And Rechnungsdaten.DruckArtikel(Subartikelindex).InterneSubID = Rechnungsdaten.DruckArtikel(Artikelindex).InterneID Then
                            If My.Settings.NullPreisInfoartikelNichtdrucken = True And Rechnungsdaten.DruckArtikel(Subartikelindex).Preis = 0 Then
                                Rechnungsdaten.DruckArtikel(Subartikelindex).AngezeigtTemp = True
                            Else
                                AddSteuersatzFuerBericht(Rechnungsdaten.DruckArtikel(Subartikelindex).Steuer, Rechnungsdaten.DruckArtikel(Subartikelindex).Menge, Rechnungsdaten.DruckArtikel(Subartikelindex).Preis)
                                Steuerzeile = GetSteuerIndex(Rechnungsdaten.DruckArtikel(Subartikelindex).Steuer)
                                ' Sub-item amounts count toward the same gross total and tax
                                ' collection as their parent.
                                Position = Position + Rechnungsdaten.DruckArtikel(Subartikelindex).Menge * Rechnungsdaten.DruckArtikel(Subartikelindex).Preis
                                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                                Report.WriteBox(0, RenderHoehe, LinkeSpalte + 1, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(Subartikelindex).Menge.ToString)
                                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                                If My.Settings.NettoAufRechnung = True Then
                                    Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, FormatNumber((Rechnungsdaten.DruckArtikel(Subartikelindex).Preis / (Rechnungsdaten.DruckArtikel(Subartikelindex).Steuer + 100) * 100) * Rechnungsdaten.DruckArtikel(Subartikelindex).Menge, 2))
                                Else
                                    Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(Subartikelindex).Preis * Rechnungsdaten.DruckArtikel(Subartikelindex).Menge, 2))
                                End If
                                If DruckFormular(AktuellerFormularindex).Steuerflags = True Then
                                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                                    Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte - 6, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(Subartikelindex).Steuer, 2) + "%")
                                End If
                                If DruckFormular(AktuellerFormularindex).Artikelnummern = True Then
                                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                                    Report.WriteBox(LinkeSpalte + 1.5, RenderHoehe, MitteSpalte, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(Subartikelindex).Artikelnummer)
                                End If
                                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                                If DruckFormular(AktuellerFormularindex).ArtikelZusatztext = True And Rechnungsdaten.DruckArtikel(Subartikelindex).Zusatztext <> "" Then
                                    If My.Settings.GutscheinAusblenden Then Rechnungsdaten.DruckArtikel(Subartikelindex).Zusatztext = Trim(Replace(Rechnungsdaten.DruckArtikel(Subartikelindex).Zusatztext, "#GUTSCHEIN#", "", 1, -1, vbTextCompare))
                                    Report.WriteBox(LinkeSpalte + 3, RenderHoehe, MitteSpalte - 4, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(Subartikelindex).Artikelbezeichnung + Chr(13) + Chr(10) + Rechnungsdaten.DruckArtikel(Subartikelindex).Zusatztext)
                                Else
                                    Report.WriteBox(LinkeSpalte + 3, RenderHoehe, MitteSpalte - 4, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(Subartikelindex).Artikelbezeichnung)
                                End If
                                RenderHoehe = RenderHoehe + Report.nHeight
                                If My.Settings.AlleReduziertenPreiseZeigen = True Then
                                    If Rechnungsdaten.DruckArtikel(Subartikelindex).Preis < Rechnungsdaten.DruckArtikel(Subartikelindex).Normalpreis And Rechnungsdaten.DruckArtikel(Subartikelindex).Normalpreis <> 0 Then
                                        Report.WriteBox(LinkeSpalte + 3, RenderHoehe, MitteSpalte, VpeControl.VFREE, "statt " + FormatNumber(Rechnungsdaten.DruckArtikel(Subartikelindex).Normalpreis, 2))
                                        RenderHoehe = RenderHoehe + Report.nHeight
                                    End If
                                End If
                                If DruckFormular(AktuellerFormularindex).ZeilenabstandGroesser = True Then RenderHoehe = RenderHoehe + 0.1
                                ' The sub-item is flagged so the outer loop does not print it
                                ' again when it reaches this slot.
                                Rechnungsdaten.DruckArtikel(Subartikelindex).AngezeigtTemp = True
                                'Hier neu eingefügt für seitenumbruch
                                If RenderHoehe > FussZeilenstart Then
                                    RenderHoehe = RenderHoehe + 0.1
                                    Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
                                    RenderHoehe = RenderHoehe + 0.1
                                    SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
                                    Report.PageBreak()
                                    RenderHoehe = 5
                                    'Tabellenueberschrift erneut einfügen
                                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                                    Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Menge")
                                    Report.WriteBox(LinkeSpalte + 1.5, RenderHoehe, MitteSpalte, VpeControl.VFREE, "PLU")
                                    Report.WriteBox(LinkeSpalte + 3, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Artikelbezeichnung")
                                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                                    If My.Settings.NettoAufRechnung = True Then
                                        Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Gesamt netto")
                                    Else
                                        Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Gesamt")
                                    End If
                                    RenderHoehe = RenderHoehe + Report.nHeight
                                    'Tabellenueberschrift ende 
                                    RenderHoehe = RenderHoehe + 0.1
                                    Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
                                    RenderHoehe = RenderHoehe + 0.2
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next
        Report.PenSize = 0
        RenderHoehe = RenderHoehe + 0.1
        ' A rule closes the item table before the totals.
        Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
        RenderHoehe = RenderHoehe + 0.1
        'Endsumme
        If DruckFormular(AktuellerFormularindex).EndsummeGroesser = True Then
            With DruckFormular(AktuellerFormularindex).SchriftartMittelteil
                Report.SetFont(.Name, CInt(.Size) + 1)
                Report.TextBold = True
                Report.TextItalic = False
            End With
        End If
        Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
        ' With a cash part, the label leaves out Zusatztextunten, because that text moves to the
        ' "Teilbetrag" row below.
        If Rechnungsdaten.BarTeilbetrag <> 0 Then
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Summe  " + My.Settings.Waehrungskuerzel)
        Else
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Summe " + Rechnungsdaten.Zusatztextunten + "  " + My.Settings.Waehrungskuerzel)
        End If
        Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
        ' In demo mode, the amount carries a "DEMO" prefix and is struck through. Strike-out is
        ' cleared only after the second-currency line, so that line is struck through too.
        If DemoModus Then
            Report.TextStrikeOut = True
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "DEMO " + FormatNumber(Position, 2))
        Else
            If My.Settings.FuenfRappenRundung Then
                Dim rundung As Double
                ' Rounds to the nearest 0.05 by scaling by 20. For example, 12.37*20 = 247.4,
                ' which rounds to 247 and gives 12.35, while 12.38 gives 12.40. Only the printed
                ' total is rounded; Position stays exact for the partial amounts, the second
                ' currency and the pay code.
                rundung = RoundCorrect(Position * 20, 0) / 20
                Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, FormatNumber(rundung, 2))
            Else
                Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, FormatNumber(Position, 2))
            End If
        End If
        ' A second currency needs both the switch and a nonzero factor. It is Position times the
        ' factor, printed in parentheses on the next line: 50.00 at a factor of 1.1 shows as
        ' 55.00.
        If My.Settings.Zweitwaehrungaktiv = True And My.Settings.ZweitwaehrungFaktor <> 0 Then
            Dim ZweitwaehrungsAnteil As Double
            ZweitwaehrungsAnteil = Position * My.Settings.ZweitwaehrungFaktor
            RenderHoehe = RenderHoehe + Report.nHeight
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "(" + My.Settings.ZweitwaehrungKuerzel + " " + FormatNumber(ZweitwaehrungsAnteil, 2) + ")")
        End If
        Report.TextStrikeOut = False
        RenderHoehe = RenderHoehe + Report.nHeight
        RenderHoehe = RenderHoehe + 0.05
        If DruckFormular(AktuellerFormularindex).EndsummeGroesser = True Then
            With DruckFormular(AktuellerFormularindex).SchriftartFuss
                Report.SetFont(.Name, .Size)
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
        End If
        ' NachdruckInfo is module-level text printed under the total when it is not empty.
        If Not NachdruckInfo = "" Then
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Nachdruck-Zusatzinfo: " + NachdruckInfo)
            RenderHoehe = RenderHoehe + Report.nHeight
        End If
        ' Split payment: the first row shows the non-cash part as Position minus BarTeilbetrag,
        ' the second the cash part. With Position 80 and BarTeilbetrag 30 the rows read 50.00 and
        ' 30.00, both right-aligned to MitteSpalte.
        If Not Rechnungsdaten.BarTeilbetrag = 0 Then
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Teilbetrag " + Rechnungsdaten.Zusatztextunten + ":")
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, FormatNumber(Position - Rechnungsdaten.BarTeilbetrag, 2))
            RenderHoehe = RenderHoehe + Report.nHeight
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Teilbetrag bar:")
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            Report.WriteBox(LinkeSpalte + 4, RenderHoehe, MitteSpalte, VpeControl.VFREE, FormatNumber(Rechnungsdaten.BarTeilbetrag, 2))
            RenderHoehe = RenderHoehe + Report.nHeight
            RenderHoehe = RenderHoehe + 0.2
        End If

        ' Two rules 0.15 apart form the double line under the totals.
        RenderHoehe = RenderHoehe + 0.1
        Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
        RenderHoehe = RenderHoehe + 0.05
        RenderHoehe = RenderHoehe + 0.1
        Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
        RenderHoehe = RenderHoehe + 0.1

        ' One row per filled tax slot, with a page check before each row rather than after it. The
        ' boxes overlap and are right-aligned into staggered columns. A slot with Netto 100 and
        ' Steuerhoehe 19 prints "19% MwSt von 100.00 = 19.00 brutto 19%: 119.00". Gross is
        ' computed here as Netto plus Steuerhoehe.
        If DruckFormular(AktuellerFormularindex).Steuer = True Then
            Dim Steuerindex As Integer
            For Steuerindex = 1 To 100
                If Not SteuersatzSammlung(Steuerindex).Bezeichnung = "" Then
                    If RenderHoehe > FussZeilenstart Then
                        SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
                        Report.PageBreak()
                        RenderHoehe = 5
                    End If
                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                    Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, SteuersatzSammlung(Steuerindex).SteuersatzProzent.ToString + "% MwSt von")
                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                    Report.WriteBox(LinkeSpalte + 3, RenderHoehe, LinkeSpalte + 5.5, VpeControl.VFREE, FormatNumber(SteuersatzSammlung(Steuerindex).Netto, 2) + " =")
                    Report.WriteBox(LinkeSpalte + 5, RenderHoehe, LinkeSpalte + 7, VpeControl.VFREE, FormatNumber(SteuersatzSammlung(Steuerindex).Steuerhoehe, 2))
                    Report.WriteBox(LinkeSpalte + 7, RenderHoehe, LinkeSpalte + 9.5, VpeControl.VFREE, "brutto " + SteuersatzSammlung(Steuerindex).SteuersatzProzent.ToString + "%:")
                    Report.WriteBox(LinkeSpalte + 9, RenderHoehe, MitteSpalte, VpeControl.VFREE, FormatNumber(SteuersatzSammlung(Steuerindex).Steuerhoehe + SteuersatzSammlung(Steuerindex).Netto, 2))
                    RenderHoehe = RenderHoehe + Report.nHeight
                End If
            Next
            RenderHoehe = RenderHoehe + 0.2
        End If

        ' A nonzero amount tendered adds the tendered amount and change rows. Their amounts are
        ' right-aligned to LinkeSpalte+7.2 instead of the full width.
        If Not Rechnungsdaten.Gegeben = 0 Then
            If RenderHoehe > FussZeilenstart Then
                SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
                Report.PageBreak()
                RenderHoehe = 5
            End If
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Gegeben " + Rechnungsdaten.Zahlart)
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, FormatNumber(Rechnungsdaten.Gegeben, 2))
            RenderHoehe = RenderHoehe + Report.nHeight
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, "Rückgeld")
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, FormatNumber(Rechnungsdaten.Rueckgeld, 2))
            RenderHoehe = RenderHoehe + Report.nHeight
            RenderHoehe = RenderHoehe + 0.2
        End If

        ' For pay-by-code payments, DruckeZahlCode draws at the current cursor and returns the new
        ' one. It gets the unrounded Position as the amount.
        If Zahlungsarten(GlobalerZahlungsartIndex).Zahlungsterminal = "Zahlen mit Code (QR-Code)" Then RenderHoehe = DruckeZahlCode(Report, RenderHoehe, Rechnungsdaten.Rechnungsnummer, Position, AktuellerFormularindex, 7.2)
        'Kartentext eines ZVT-Terminals
        If DruckFormular(AktuellerFormularindex).Zahlungsterminal = True Then
            If RenderHoehe > FussZeilenstart Then
                SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
                Report.PageBreak()
                RenderHoehe = 5
            End If
            If Rechnungsdaten.KartenDatenBankomatKredit <> "" Then
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                If ZVTKonfigDaten(1).Zusatztext <> "" Then
                    Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, ZVTKonfigDaten(1).Zusatztext + Chr(13) + Chr(10) + Chr(13) + Chr(10) + Rechnungsdaten.KartenDatenBankomatKredit)
                Else
                    Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, Rechnungsdaten.KartenDatenBankomatKredit)
                End If
                RenderHoehe = RenderHoehe + Report.nHeight
                RenderHoehe = RenderHoehe + 0.2
            End If
        End If
        'Kundenkartennummer
        If DruckFormular(AktuellerFormularindex).DebitKredit = True And KundenInfo.KarteAktiv = True Then
            If RenderHoehe > FussZeilenstart Then
                SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
                Report.PageBreak()
                RenderHoehe = 5
            End If
            RenderHoehe = RenderHoehe + 0.3
            RenderHoehe = RenderHoehe + 0.1
            Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
            RenderHoehe = RenderHoehe + 0.1
            RenderHoehe = RenderHoehe + 0.05
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, "Kartennummer")
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, KundenInfo.Kartennummer)
            RenderHoehe = RenderHoehe + Report.nHeight
            Dim PunkteZuwachs As Double
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            ' Points come from the module-level DruckDaten, not from the Rechnungsdaten parameter.
            ' The gain is new minus old: 135 new and 120 old gives 15. All point values print
            ' without decimals.
            PunkteZuwachs = DruckDaten.PunkteNeu - DruckDaten.PunkteAlt
            ' The three point rows appear only with a points system that is active and has a
            ' nonzero EinPunktProXEuro.
            If KundenInfo.EinPunktProXEuro <> 0 And KundenInfo.PunkteSystemAktiv = True Then
                Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, "Punkte bisher")
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, FormatNumber(DruckDaten.PunkteAlt, 0))
                RenderHoehe = RenderHoehe + Report.nHeight
                If RenderHoehe > FussZeilenstart Then
                    SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
                    Report.PageBreak()
                    RenderHoehe = 5
                End If
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, "Punktezuwachs")
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, FormatNumber(PunkteZuwachs, 0))
                RenderHoehe = RenderHoehe + Report.nHeight
                If RenderHoehe > FussZeilenstart Then
                    SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
                    Report.PageBreak()
                    RenderHoehe = 5
                End If
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, "Punktestand neu")
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, FormatNumber(DruckDaten.PunkteNeu, 0))
                RenderHoehe = RenderHoehe + Report.nHeight
            End If

            ' The card balance is shown for debit and for credit cards, labeled with the
            ' configured currency code.
            If KundenInfo.Debit = True Or KundenInfo.Kredit = True Then
                If RenderHoehe > FussZeilenstart Then
                    SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
                    Report.PageBreak()
                    RenderHoehe = 5
                End If
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, "Guthaben Kundenkarte " + My.Settings.Waehrungskuerzel)
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 7.2, VpeControl.VFREE, FormatNumber(KundenInfo.Kontostand, 2))
                RenderHoehe = RenderHoehe + Report.nHeight
            End If

            ' The card block is framed by rules above and below, with fixed gaps, so it stands
            ' apart from the closing texts.
            RenderHoehe = RenderHoehe + 0.05
            RenderHoehe = RenderHoehe + 0.1
            Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
            RenderHoehe = RenderHoehe + 0.1
            RenderHoehe = RenderHoehe + 0.2
        End If

        'Bewirtungstext
        If DruckFormular(AktuellerFormularindex).Bewirtungstext = True Then
            If RenderHoehe > FussZeilenstart Then
                SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
                Report.PageBreak()
                RenderHoehe = 5
            End If
            RenderHoehe = RenderHoehe + 0.1
            Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
            RenderHoehe = RenderHoehe + 0.1
            With DruckFormular(AktuellerFormularindex).SchriftartFuss
                Report.SetFont(.Name, .Size)
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, RTFTexteFuerRechnungen(3))
            RenderHoehe = RenderHoehe + Report.nHeight
        End If

        ' The room-booking text uses RTFTexteFuerRechnungen(2) and is laid out like the
        ' hospitality text above.
        If DruckFormular(AktuellerFormularindex).Zimmerbuchunstext = True Then
            If RenderHoehe > FussZeilenstart Then
                SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
                Report.PageBreak()
                RenderHoehe = 5
            End If
            RenderHoehe = RenderHoehe + 0.1
            Report.Line(LinkeSpalte, RenderHoehe, MitteSpalte, RenderHoehe)
            RenderHoehe = RenderHoehe + 0.1
            With DruckFormular(AktuellerFormularindex).SchriftartFuss
                Report.SetFont(.Name, .Size)
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(LinkeSpalte, RenderHoehe, MitteSpalte, VpeControl.VFREE, RTFTexteFuerRechnungen(2))
            RenderHoehe = RenderHoehe + Report.nHeight
        End If

        ' Runs for country setting 0 with an active connection and a non-empty TRAC link. In QR
        ' mode a square of QRCodeSize encodes EFSTA_TRAC_Code. Otherwise the link can be printed
        ' as a Code128 barcode.
        If EFSTA_TRAC_Link <> "" And My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 0 Then
            If My.Settings.EFSTA_QRCode = True Then
                Report.QRCode(LinkeSpalte, RenderHoehe, LinkeSpalte + My.Settings.QRCodeSize, RenderHoehe + My.Settings.QRCodeSize, EFSTA_TRAC_Code)
                RenderHoehe = RenderHoehe + Report.nHeight
            Else
                If My.Settings.FiskalnummerAlsBarcode Then
                    RenderHoehe = RenderHoehe + 0.2
                    Report.BarcodeAlignment = IDEALSoftware.VpeProfessional.BarcodeAlignment.Center
                    Report.Barcode(LinkeSpalte, RenderHoehe, LinkeSpalte + 6.7, RenderHoehe + 1.5, IDEALSoftware.VpeProfessional.BarcodeType.Code128, EFSTA_TRAC_Link, "")
                    RenderHoehe = RenderHoehe + Report.nHeight
                    RenderHoehe = RenderHoehe + 0.2
                End If
            End If

            ' The failure label is compared without regard to case because of Option Compare Text.
            ' If it matches, that notice replaces the link text; otherwise the link is printed as
            ' text only in QR mode. These boxes are 17 wide and reach past MitteSpalte.
            If EFSTA_TRAC_Label = "Sicherheitseinrichtung ausgefallen" Then
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 17, VpeControl.VFREE, "Sicherheitseinrichtung ausgefallen")
                RenderHoehe = RenderHoehe + Report.nHeight
            Else
                If My.Settings.EFSTA_QRCode = True Then
                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                    Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 17, VpeControl.VFREE, EFSTA_TRAC_Link)
                    RenderHoehe = RenderHoehe + Report.nHeight
                End If
            End If
        End If
        'EFSTA DAUER FSKAL T.RAC
        If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then
            Dim FiskalTEXT As String
            FiskalTEXT = ""
            If My.Settings.EFSTAD_CompactBon Then
                Dim I As Integer
                For I = 1 To 10
                    If EFSTA_D_TRA(1).Tag_Label(I) <> "" Or EFSTA_D_TRA(1).Tag_Value(I) <> "" Then
                        FiskalTEXT = FiskalTEXT + Trim(EFSTA_D_TRA(1).Tag_Label(I) + " " + EFSTA_D_TRA(1).Tag_Value(I)) + " | "
                    End If
                Next
                ' Compact mode joins the tags with " | " and cuts the trailing separator. Tags A/1
                ' and B/2 give "A 1 | B 2 | ", which becomes "A 1 | B 2". The length check leaves
                ' an empty result unchanged.
                If FiskalTEXT.Length > 3 Then
                    FiskalTEXT = Microsoft.VisualBasic.Left(FiskalTEXT, FiskalTEXT.Length - 3)
                End If
            Else
                Dim I As Integer
                For I = 1 To 10
                    If EFSTA_D_TRA(1).Tag_Label(I) <> "" Or EFSTA_D_TRA(1).Tag_Value(I) <> "" Then
                        FiskalTEXT = FiskalTEXT + Trim(EFSTA_D_TRA(1).Tag_Label(I) + " " + EFSTA_D_TRA(1).Tag_Value(I)) + Chr(13) + Chr(10)
                    End If
                Next
            End If
            ' The fiscal QR code is one unit larger than QRCodeSize and is drawn only when a code
            ' is present.
            If My.Settings.EFSTAD_DruckeQR And EFSTA_D_TRA(1).Code <> "" Then
                Report.QRCode(LinkeSpalte, RenderHoehe, LinkeSpalte + My.Settings.QRCodeSize + 1, RenderHoehe + My.Settings.QRCodeSize + 1, EFSTA_D_TRA(1).Code)
                RenderHoehe = RenderHoehe + Report.nHeight
            End If
            If My.Settings.EFSTAD_Fiscaltext Then
                ' Compact text is printed two points smaller, and the size is raised again after
                ' the box. This leaves the font as it was for the footer.
                If My.Settings.EFSTAD_CompactBon Then Report.SetFont(Report.Font.Name, Report.Font.Size - 2)
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                Report.WriteBox(LinkeSpalte, RenderHoehe, LinkeSpalte + 11, VpeControl.VFREE, FiskalTEXT)
                RenderHoehe = RenderHoehe + Report.nHeight
                If My.Settings.EFSTAD_CompactBon Then Report.SetFont(Report.Font.Name, Report.Font.Size + 2)
            End If
        End If

        ' IstLetzteSeite is True only around this final footer call. Every footer written at a
        ' page break earlier in this routine runs while it is False.
        IstLetzteSeite = True
        SchreibeA5Footer(Report, AktuellerFormularindex, Rechnungsdaten)
        IstLetzteSeite = False

    End Sub

End Module
