' Lays out one receipt on a narrow VPE report, stacking blocks from top to bottom: printer top
' offset, logo, header, customer address, duplicate mark, room booking, issue number,
' date/table/receipt number, item lines, totals, tax summary, payment, card and loyalty data,
' barcodes, footer texts and fiscal data. Every block is placed at the shared module-level
' RenderHoehe, and RenderHoehe is then advanced by the engine's nHeight (the height of the last
' object drawn) plus small gaps. At the end, PageHeight is set to the final RenderHoehe, so the
' page is as long as its content. Data comes from the DruckStructure argument and from global
' tables such as DruckFormular, DruckerHardware, Zahlungsarten, KundenInfo and My.Settings. Option
' Compare Text makes every plain string "=" below case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports QuavoTra.mdl_AllgemeineFunktionen
Imports QuavoTra.mdl_Datenbank
Imports QuavoTra.mdl_Hauptmodul
Imports IDEALSoftware.VpeProfessional
Imports IDEALSoftware.VpeProfessional.VpeControl

Partial Module mdl_vpe

    ''' <summary>
    ''' Renders the receipt into Report. Formular is matched against form names by its first 12
    ''' characters. Drucker selects the hardware row whose top and bottom offsets pad the receipt.
    ''' The two offsets shift the whole layout. All boxes below use left, top, right and bottom
    ''' coordinates inside a 0–10 wide area, and VFREE lets the engine size each box to its text.
    ''' </summary>
    Public Sub GeneriereRechnungsdruckBON112(ByVal Report As VpeControl, ByVal Formular As String, ByVal LinkerOffset As Double, ByVal ObererOffset As Double, ByVal Rechnungsdaten As DruckStructure, ByVal Drucker As String)

        ' Zero serves as the "not found" marker, because the form search below starts at index 1.
        Dim FormularIndex As Integer = 0

        ' RenderHoehe is shared module state, so it is reset here. Each receipt then starts at the
        ' top, and every block below adds its own height to it.
        RenderHoehe = 0

        ' A pen size of 0 draws text boxes without a frame. It is raised to 0.05 only around the
        ' room number and the issue number to box them, and then reset.
        Report.PenSize = 0

        ' Applies the caller's margins to every coordinate drawn afterwards.
        Report.SetPrintOffset(LinkerOffset, ObererOffset)

        Dim DruckerHardwareIndex As Integer

        Dim i As Integer = 0

        ' Searches printer entries 0 to 255 for a case-insensitive name match, and the first match
        ' wins. If nothing matches, DruckerHardwareIndex keeps its default of 0, so entry 0's
        ' offsets are used.
        Do
            If DruckerHardware(i).Druckername = Drucker Then
                DruckerHardwareIndex = i
                Exit Do
            End If
            i += 1
        Loop While i <= 255

        ' This value is the printer's top offset. For example, an offset of 0.5 puts the first
        ' content at 0.6, after the extra 0.1 added on the next step.
        Dim manueller_Zeilenoffset_Homematic As Double = DruckerHardware(DruckerHardwareIndex).KlemmleisteOben

        RenderHoehe += manueller_Zeilenoffset_Homematic + 0.1


        Dim k As Integer = 1

        ' Compares form names 1 to 30 with the first 12 characters of Formular. Left returns the
        ' whole string when it is shorter, and the first matching index is used.
        Do
            If (DruckFormular(k).Bezeichnung) = Microsoft.VisualBasic.Left(Formular, 12) Then
                FormularIndex = k
                Exit Do
            End If
            k += 1
        Loop While k <= 30


        ' Without a matching form, the user is told and the method returns before PageHeight is
        ' set. Only the top offset has been added to RenderHoehe by then.
        If FormularIndex = 0 Then
            MsgBox("Der Druckroutine wurde kein gültiges Formular übergeben")
            Exit Sub
        End If

        ' With ZVT card terminals that print their slip at the register, the shared form entry is
        ' switched to print card data (see the card block further down). This stays set on
        ' DruckFormular for later calls. A hint follows if fewer than two copies are configured,
        ' unless the layout window is open.
        If ZVTKonfigDaten(1).Kassedruck = 1 And Zahlungsarten(GlobalerZahlungsartIndex).Zahlungsterminal = "ZVT-Protokoll" Then
            DruckFormular(FormularIndex).Zahlungsterminal = True
            If Zahlungsarten(GlobalerZahlungsartIndex).Exemplare < 2 And frm_Rechnungslayout.Visible = False Then
                MessageboxSelf("Aktivieren Sie bei Kartenzahlung mit Belegdruck an der Kasse mehr als einen Beleg um auch einen Kundenbeleg zu erhalten!", "mind. 2 Belege empfohlen", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

#Region "Logo auf Rechnung"
        ' Logogroesse 0, 1 or 2 places the picture across 0–10, 2–8 or 4–6, which keeps it centred
        ' while it narrows. The height follows the image.
        If DruckFormular(FormularIndex).Logo <> "" Then
            Select Case DruckFormular(FormularIndex).Logogroesse
                Case 0
                    Report.Picture(0, RenderHoehe, 10, VFREE, DruckFormular(FormularIndex).Logo)
                Case 1
                    Report.Picture(2, RenderHoehe, 8, VFREE, DruckFormular(FormularIndex).Logo)
                Case 2
                    Report.Picture(4, RenderHoehe, 6, VFREE, DruckFormular(FormularIndex).Logo)
            End Select
            RenderHoehe += Report.nHeight
            RenderHoehe += 0.2
        End If
#End Region

        ' The header uses the first RTF text, centred, full width, in the header font.
        If DruckFormular(FormularIndex).Kopftext = True Then
            With DruckFormular(FormularIndex).SchriftartKopf
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = TextAlignment.Center
            Report.WriteBox(0, RenderHoehe, 10, VFREE, RTFTexteFuerRechnungen(0))
            RenderHoehe += Report.nHeight
            RenderHoehe += 0.2
        End If

        'Rechnungsempfänger ######

        With DruckFormular(FormularIndex).SchriftartMittelteil
            ' The middle font is the body font. It is set again after each block that switches to
            ' another font or size.
            Report.SetFont(.Name, CInt(.Size))
            Report.TextBold = .Bold
            Report.TextItalic = .Italic
        End With

        Report.TextAlignment = TextAlignment.Left

        ' The address block needs both the form option and a customer number. LadeKundenDatenbank
        ' fills the global KundenInfo that is read here, and later again by the loyalty card
        ' block.
        If DruckFormular(FormularIndex).Kundenadresse = True Then

            If Rechnungsdaten.Kundennummer <> "" Then

                Call LadeKundenDatenbank(Rechnungsdaten.Kundennummer, "", "")

                Report.TextAlignment = TextAlignment.Left
                RenderHoehe += 0.4
                Report.TextUnderline = True
                Report.WriteBox(0, RenderHoehe, 10, VFREE, "Rechnungsempfänger:")
                Report.TextUnderline = False
                RenderHoehe += Report.nHeight

                ' The nested Trim calls close gaps from empty name parts. For example, Anrede
                ' "Herr", empty Titel and Vorname, and Nachname "Muster" give "Herr Muster". An
                ' empty Firma still leaves an empty first line.
                Dim GanzeAdresse As String = KundenInfo.Firma & vbNewLine & Trim(KundenInfo.Anrede & " " & Trim(KundenInfo.Titel & " " & KundenInfo.Vorname & " " & KundenInfo.Nachname)) & vbNewLine & KundenInfo.Adresse & vbNewLine & KundenInfo.Plz & " " & KundenInfo.Ort & vbNewLine & KundenInfo.Land

                ' An optional contact line. Trim only removes outer spaces, so empty fields in the
                ' middle leave double spaces.
                If My.Settings.TelefonAufA4 = True Then GanzeAdresse = GanzeAdresse & vbNewLine & Trim(KundenInfo.Telefon1 & " " & KundenInfo.Telefon2 & " " & KundenInfo.UID & " " & KundenInfo.Email)
                If My.Settings.Kundenfreifeld = True Then GanzeAdresse = GanzeAdresse & vbNewLine & Trim(KundenInfo.Freifeld)

                Report.WriteBox(0, RenderHoehe, 10, VFREE, GanzeAdresse)
                RenderHoehe += Report.nHeight
                RenderHoehe += 0.4

            End If

        End If

        ' Rechnungskopie is a global flag. "DUPLIKAT" is printed at a fixed size of 20 in the body
        ' font family, and then the normal body font is restored.
        If Rechnungskopie = True Then
            With DruckFormular(FormularIndex).SchriftartMittelteil
                Report.SetFont(.Name, 20)
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With

            RenderHoehe += 0.4
            Report.TextAlignment = TextAlignment.Center
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "DUPLIKAT")
            RenderHoehe += Report.nHeight + 0.4

            With DruckFormular(FormularIndex).SchriftartMittelteil
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With

        End If

        ' Shown only for room bookings when the payment type is not an info print. The guest line
        ' is centred, and the room number follows in a framed box from x 2 to 5.2 using the bold
        ' header font.
        If Rechnungsdaten.ZimmerBuchungsNummer <> "" And Zahlungsarten(GlobalerZahlungsartIndex).Infoprint = False Then
            RenderHoehe += 0.6
            Report.TextAlignment = TextAlignment.Center
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "Zimmerbuchung: " & Rechnungsdaten.ZimmerGast & " (" & Rechnungsdaten.ZimmerBuchungsNummer & ")")
            RenderHoehe += Report.nHeight + 0.2
            With DruckFormular(FormularIndex).SchriftartKopf
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = True
            End With

            Report.PenSize = 0.05
            Report.TextAlignment = TextAlignment.Center
            Report.WriteBox(2, RenderHoehe, 5.2, VFREE, "Zimmer: " & Rechnungsdaten.Zimmernummer)
            RenderHoehe += Report.nHeight + 0.3
            Report.PenSize = 0
            RenderHoehe += 0.2
        End If

        ' Issue numbers print unless PDA sync is on and the setting suppresses them. The form
        ' option must also be on, and the number must be non-zero.
        If PDASync = False Or (PDASync = True And My.Settings.XPLOREKeineAusgabenummern = False) Then
            If DruckFormular(FormularIndex).AusgabenummerDrucken = True And Rechnungsdaten.Ausgabenummer <> 0 Then

                ' The number is exported for every invoice except number 698547, and it is printed
                ' either way.
                If Rechnungsdaten.Rechnungsnummer <> 698547 Then
                    Call ExportiereAusgabenummer(Rechnungsdaten.Ausgabenummer.ToString)
                End If

                ' The prefix line comes first. The number follows in the header font enlarged by
                ' 10 points, bold and framed, in a box from x 3 to 7.
                RenderHoehe += 0.4
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(0, RenderHoehe, 10, VFREE, My.Settings.AusgabenummerPrefix)
                RenderHoehe += Report.nHeight + 0.3
                With DruckFormular(FormularIndex).SchriftartKopf
                    Report.SetFont(.Name, CInt(.Size) + 10)
                    Report.TextBold = True
                End With

                Report.PenSize = 0.05
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(3, RenderHoehe, 7, VFREE, Rechnungsdaten.Ausgabenummer.ToString)
                RenderHoehe += Report.nHeight + 0.3
                Report.PenSize = 0
                RenderHoehe += 0.2
            End If
        End If

        'SchriftartMittelteil
        With DruckFormular(FormularIndex).SchriftartMittelteil
            ' Returns to the body font after the bold, enlarged header font used above.
            Report.SetFont(.Name, CInt(.Size))
            Report.TextBold = .Bold
            Report.TextItalic = .Italic
        End With

        Report.TextAlignment = TextAlignment.Left

        'Datum und Blabla

        If DruckFormular(FormularIndex).Datum = True Then
            ' Date and table share one line, with the date at x 0 and the table at x 6. The height
            ' is added once afterwards, in the check that follows them.
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "Datum: " & Rechnungsdaten.Datum.ToShortDateString & "   Zeit: " & Rechnungsdaten.Datum.ToShortTimeString)
        End If

        If DruckFormular(FormularIndex).Tischnummer = True Then
            Dim KlammernSitzplatz As String = ""

            ' A seat of -1 means no seat. Otherwise it is appended, so table 12 with seat 3 prints
            ' "Tisch: 12/3".
            If Not Rechnungsdaten.Sitzplatz = -1 Then
                KlammernSitzplatz = "/" & Rechnungsdaten.Sitzplatz.ToString
            End If

            Dim Anzeigetext As String

            ' Tischliste is indexed directly by table number, and its screen name is preferred
            ' over the bare number.
            If Not Tischliste(Rechnungsdaten.Tischnummer).NameBildschirm = "" Then
                Anzeigetext = Tischliste(Rechnungsdaten.Tischnummer).NameBildschirm
            Else
                Anzeigetext = Rechnungsdaten.Tischnummer.ToString
            End If

            ' With the cloakroom setting, only the name or number is printed, without "Tisch:" and
            ' without the seat.
            If My.Settings.Garderobentextandrucken = True Then
                Report.WriteBox(6, RenderHoehe, 10, VFREE, Anzeigetext)
            Else
                Report.WriteBox(6, RenderHoehe, 10, VFREE, "Tisch: " & Anzeigetext & KlammernSitzplatz)
            End If
        End If

        ' Advances by the height of the box written last, which is the table box whenever both are
        ' printed.
        If DruckFormular(FormularIndex).Datum = True Or DruckFormular(FormularIndex).Tischnummer = True Then
            RenderHoehe += Report.nHeight
        End If

        If DruckFormular(FormularIndex).Belegnummer = True Then
            ' Invoice number 0 prints the prefix alone.
            If Rechnungsdaten.Rechnungsnummer = 0 Then
                Report.WriteBox(0, RenderHoehe, 10, VFREE, Rechnungsdaten.RechnungsPrefix)
            Else
                Report.WriteBox(0, RenderHoehe, 10, VFREE, Rechnungsdaten.RechnungsPrefix & " " & Rechnungsdaten.Rechnungsnummer.ToString)
            End If
            RenderHoehe += Report.nHeight

        End If

        ' A full-width separator, with 0.1 of space above and below.
        RenderHoehe += 0.1
        Report.Line(0, RenderHoehe, 10, RenderHoehe)
        RenderHoehe += 0.1

        Dim i2 As Integer
        ' ReDim without Preserve empties slots 0 to 100. The tax summary printed below therefore
        ' reflects only what is gathered during this call.
        ReDim SteuersatzSammlung(100)
        Dim Summe As Double = 0
        Dim MWStIndex As Integer = 0

        Dim Zeilenabstand As Double = 0

        ' Font sizes above 8 widen the quantity column by 0.1 per point. For example, size 10
        ' gives 0.2, so quantities span 0–0.8 and the item text starts at 1.0.
        If DruckFormular(FormularIndex).SchriftartMittelteil.Size > 8 Then
            Zeilenabstand = (DruckFormular(FormularIndex).SchriftartMittelteil.Size - 8) / 10
        End If

        If DruckFormular(FormularIndex).ZeilenabstandGroesser = True Then
            RenderHoehe += 0.1
        End If

        Report.PenSize = 0

        'Bugfix Teilbetrag und Infoartikel
        For i = 1 To 1000
            ' AngezeigtTemp marks lines already printed in this pass. Clearing it first stops
            ' flags left from an earlier print of the same data from hiding items.
            Rechnungsdaten.DruckArtikel(i).AngezeigtTemp = False
        Next

        ' The main pass covers slots 1 to 1000, and an empty description marks an unused slot.
        ' Items already printed as an info line under an earlier item are skipped.
        For i = 1 To 1000

            If Not (Rechnungsdaten.DruckArtikel(i).Artikelbezeichnung = "") Then

                If Not Rechnungsdaten.DruckArtikel(i).AngezeigtTemp Then

                    '' --->Infos Preis 0
                    If My.Settings.NullPreisArtikelNichtdrucken = True Then
                        ' Zero-price items are skipped entirely, so they are left out of the total
                        ' and the tax. Their info articles are not nested here, and the outer loop
                        ' prints them as ordinary lines.
                        If Rechnungsdaten.DruckArtikel(i).Preis = 0 Then
                            Rechnungsdaten.DruckArtikel(i).AngezeigtTemp = True
                            GoTo naechster3
                        End If
                    End If

                    MWStIndex = GetSteuerIndex(Rechnungsdaten.DruckArtikel(i).Steuer)

                    ' The total is the sum of quantity times price. For example, 3 × 2.50 adds
                    ' 7.50.
                    AddSteuersatzFuerBericht(Rechnungsdaten.DruckArtikel(i).Steuer, Rechnungsdaten.DruckArtikel(i).Menge, Rechnungsdaten.DruckArtikel(i).Preis)
                    Summe = Summe + (Rechnungsdaten.DruckArtikel(i).Menge * Rechnungsdaten.DruckArtikel(i).Preis)

                    Report.TextAlignment = TextAlignment.Center

                    Dim Menge As String = ""

                    ' A quantity whose text is longer than 3 characters, such as "0.25" or "1000",
                    ' does not fit the column. The column is left blank, and the quantity moves
                    ' into the description as "0.25 x". The unit price is added there only when no
                    ' unit price column exists.
                    If Rechnungsdaten.DruckArtikel(i).Menge.ToString.Length > 3 Then
                        If DruckFormular(FormularIndex).Einzelpreise = True Then
                            Menge = Rechnungsdaten.DruckArtikel(i).Menge.ToString & " x " & vbNewLine

                        Else
                            Menge = Rechnungsdaten.DruckArtikel(i).Menge.ToString & " x " & FormatNumber(Rechnungsdaten.DruckArtikel(i).Preis, 2) & vbNewLine
                        End If
                        Report.WriteBox(0, RenderHoehe, 0.6 + Zeilenabstand, VFREE, " ")

                    Else
                        Report.WriteBox(0, RenderHoehe, 0.6 + Zeilenabstand, VFREE, Rechnungsdaten.DruckArtikel(i).Menge.ToString)

                    End If

                    Dim TextbreiteArtikel As Double

                    ' A separate unit price column (right edge 7.8) is used only with unit prices
                    ' on and tax flags off. The text's right edge drops to 6.7 so the two do not
                    ' overlap, and zero prices print no amount.
                    If DruckFormular(FormularIndex).Einzelpreise = True And DruckFormular(FormularIndex).Steuerflags = False Then
                        Report.TextAlignment = TextAlignment.Right
                        If Not Rechnungsdaten.DruckArtikel(i).Preis = 0 Then
                            Report.WriteBox(4.2, RenderHoehe, 7.8, VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(i).Preis, 2))
                        End If
                        TextbreiteArtikel = 6.7
                    Else
                        TextbreiteArtikel = 7.7
                    End If

                    Report.TextAlignment = TextAlignment.Right
                    ' The line total is quantity × price, right-aligned to x 10, and it is omitted
                    ' for zero prices.
                    If Not Rechnungsdaten.DruckArtikel(i).Preis = 0 Then
                        Report.WriteBox(5.5, RenderHoehe, 10, VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(i).Preis * Rechnungsdaten.DruckArtikel(i).Menge, 2))
                    End If

                    ' In tax flag mode, the rate (for example "19%") takes the 4.2–7.8 slot and
                    ' the text ends at 4.7. The unit price then appears inside the description
                    ' instead.
                    If DruckFormular(FormularIndex).Steuerflags = True Then
                        Report.TextAlignment = TextAlignment.Right
                        Report.WriteBox(4.2, RenderHoehe, 7.8, VFREE, Rechnungsdaten.DruckArtikel(i).Steuer.ToString & "%")
                        TextbreiteArtikel = 4.7
                    End If


                    'Gutscheine ausblenden
                    If My.Settings.GutscheinAusblenden = True Then
                        ' Removes the voucher marker, ignoring case, and writes the cleaned text
                        ' back into the item data.
                        Rechnungsdaten.DruckArtikel(i).Zusatztext = Trim(Replace(Rechnungsdaten.DruckArtikel(i).Zusatztext, "#GUTSCHEIN#", "", , , vbTextCompare))
                    End If

                    Dim Artikelnummer As String
                    If DruckFormular(FormularIndex).Artikelnummern = True Then
                        Artikelnummer = Rechnungsdaten.DruckArtikel(i).Artikelnummer & vbNewLine
                    Else
                        Artikelnummer = ""
                    End If

                    Dim ArtikelZusatztext As String
                    If DruckFormular(FormularIndex).ArtikelZusatztext = True Then
                        ArtikelZusatztext = vbNewLine & Rechnungsdaten.DruckArtikel(i).Zusatztext
                    Else
                        ArtikelZusatztext = ""
                    End If

                    Report.TextAlignment = TextAlignment.Left

                    ' On info prints with the counting setting on, one "O " is appended per unit
                    ' as a tally. For example, quantity 3 gives "O O O ".
                    If My.Settings.ZaehlfunktionInfobeleg = True And Zahlungsarten(GlobalerZahlungsartIndex).Infoprint = True Then
                        'Zaehlstriche
                        ArtikelZusatztext = ArtikelZusatztext & vbNewLine
                        For ii As Integer = 1 To Rechnungsdaten.DruckArtikel(i).Menge
                            ArtikelZusatztext = ArtikelZusatztext & "O "
                        Next
                    End If

                    ' In tax flag mode with unit prices, quantities other than 1 get an extra
                    ' line. For example, 2 × 3.50 adds "x 3.50" under the article number.
                    If DruckFormular(FormularIndex).Einzelpreise = True And DruckFormular(FormularIndex).Steuerflags = True And Rechnungsdaten.DruckArtikel(i).Menge <> 1 Then
                        Artikelnummer = Artikelnummer & "x " & FormatNumber(Rechnungsdaten.DruckArtikel(i).Preis, 2) & vbNewLine
                    End If

                    ' The description is built from the optional quantity prefix, the article
                    ' number line, the name and the additional text, in that order.
                    Report.WriteBox(0.8 + Zeilenabstand, RenderHoehe, TextbreiteArtikel, VFREE, Menge & Artikelnummer & Rechnungsdaten.DruckArtikel(i).Artikelbezeichnung & ArtikelZusatztext)

                    RenderHoehe += Report.nHeight


                    '' Reduzierte Artikelpreise oder Prozent anzeigen 1/2

                    Dim AlleReduziertenText As String = ""

                    ' Reductions are shown only when the price is below a non-zero normal price.
                    ' The percentage is 100 / normal × price − 100, so a normal price of 5.00 sold
                    ' at 4.00 gives 80 − 100, printed as "(-20.00%)".
                    If My.Settings.AlleReduziertenPreiseZeigen = True Then
                        If Rechnungsdaten.DruckArtikel(i).Preis < Rechnungsdaten.DruckArtikel(i).Normalpreis And Not Rechnungsdaten.DruckArtikel(i).Normalpreis = 0 Then
                            AlleReduziertenText = "statt " & FormatNumber(Rechnungsdaten.DruckArtikel(i).Normalpreis, 2)
                        End If
                    End If

                    If My.Settings.AlleReduziertenProzenteZeigen = True Then
                        If Rechnungsdaten.DruckArtikel(i).Preis < Rechnungsdaten.DruckArtikel(i).Normalpreis And Not Rechnungsdaten.DruckArtikel(i).Normalpreis = 0 Then
                            Dim Prozent As Double = (100 / Rechnungsdaten.DruckArtikel(i).Normalpreis) * (Rechnungsdaten.DruckArtikel(i).Preis) - 100
                            AlleReduziertenText = AlleReduziertenText & " (" & FormatNumber(Prozent, 2) & "%)"
                        End If
                    End If

                    If Not AlleReduziertenText = "" Then
                        ' Trim removes the leading space that remains when only the percentage is
                        ' shown.
                        Report.WriteBox(0.8 + Zeilenabstand, RenderHoehe, TextbreiteArtikel, VFREE, Trim(AlleReduziertenText))
                        RenderHoehe += Report.nHeight
                    End If


                    'Zeilenabstand
                    If DruckFormular(FormularIndex).ZeilenabstandGroesser = True Then
                        RenderHoehe += 0.1
                    End If
                    ' Marks this item as printed before its info articles are searched.
                    Rechnungsdaten.DruckArtikel(i).AngezeigtTemp = True

                    'Infoartikel drucken

                    For i2 = 1 To 1000
                        If Not (Rechnungsdaten.DruckArtikel(i2).Artikelbezeichnung = "") Then
                            If Not Rechnungsdaten.DruckArtikel(i2).AngezeigtTemp Then

                                If Rechnungsdaten.DruckArtikel(i2).InterneSubID = Rechnungsdaten.DruckArtikel(i).InterneID Then

                                    ' Zero-price info articles are marked as printed and skipped,
                                    ' so they do not count toward the total or the tax.
                                    If My.Settings.NullPreisInfoartikelNichtdrucken = True Then
                                        If Rechnungsdaten.DruckArtikel(i2).Preis = 0 Then
                                            Rechnungsdaten.DruckArtikel(i2).AngezeigtTemp = True
                                            GoTo naechster
                                        End If
                                    End If


                                    ' Info articles add to the tax data and the total in the same
                                    ' way as the main lines.
                                    AddSteuersatzFuerBericht(Rechnungsdaten.DruckArtikel(i2).Steuer, Rechnungsdaten.DruckArtikel(i2).Menge, Rechnungsdaten.DruckArtikel(i2).Preis)
                                    MWStIndex = GetSteuerIndex(Rechnungsdaten.DruckArtikel(i2).Steuer)

                                    Summe = Summe + (Rechnungsdaten.DruckArtikel(i2).Menge * Rechnungsdaten.DruckArtikel(i2).Preis)

                                    Report.TextAlignment = TextAlignment.Center

                                    Menge = ""


                                    ' The quantity column and the text prefix follow the same
                                    ' rules as for the main line above.
                                    If Rechnungsdaten.DruckArtikel(i2).Menge.ToString.Length > 3 Then
                                        If DruckFormular(FormularIndex).Einzelpreise = True Then
                                            Menge = Rechnungsdaten.DruckArtikel(i2).Menge.ToString & " x " & vbNewLine
                                        Else
                                            Menge = Rechnungsdaten.DruckArtikel(i2).Menge.ToString & " x " & FormatNumber(Rechnungsdaten.DruckArtikel(i2).Preis, 2) & vbNewLine
                                        End If
                                        Report.WriteBox(0, RenderHoehe, 0.6 + Zeilenabstand, VFREE, " ")

                                    Else
                                        Report.WriteBox(0, RenderHoehe, 0.6 + Zeilenabstand, VFREE, Rechnungsdaten.DruckArtikel(i2).Menge.ToString)

                                    End If

                                    If DruckFormular(FormularIndex).Einzelpreise = True And DruckFormular(FormularIndex).Steuerflags = False Then
                                        Report.TextAlignment = TextAlignment.Right
                                        If Not Rechnungsdaten.DruckArtikel(i2).Preis = 0 Then
                                            Report.WriteBox(4.2, RenderHoehe, 7.8, VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(i2).Preis, 2))
                                        End If
                                        TextbreiteArtikel = 6.7
                                    Else
                                        TextbreiteArtikel = 7.7
                                    End If

                                    Report.TextAlignment = TextAlignment.Right
                                    If Not Rechnungsdaten.DruckArtikel(i2).Preis = 0 Then
                                        Report.WriteBox(5.5, RenderHoehe, 10, VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(i2).Preis * Rechnungsdaten.DruckArtikel(i2).Menge, 2))
                                    End If
                                    If DruckFormular(FormularIndex).Steuerflags = True Then
                                        Report.TextAlignment = TextAlignment.Right
                                        Report.WriteBox(4.2, RenderHoehe, 7.8, VFREE, Rechnungsdaten.DruckArtikel(i2).Steuer.ToString & "%")
                                        TextbreiteArtikel = 4.7
                                    End If

                                    'Gutscheine ausblenden
                                    If My.Settings.GutscheinAusblenden = True Then
                                        Rechnungsdaten.DruckArtikel(i2).Zusatztext = Trim(Replace(Rechnungsdaten.DruckArtikel(i2).Zusatztext, "#GUTSCHEIN#", "", , , vbTextCompare))
                                    End If

                                    If DruckFormular(FormularIndex).Artikelnummern = True Then
                                        Artikelnummer = Rechnungsdaten.DruckArtikel(i2).Artikelnummer & vbNewLine
                                    Else
                                        Artikelnummer = ""
                                    End If

                                    If DruckFormular(FormularIndex).ArtikelZusatztext = True Then
                                        ArtikelZusatztext = vbNewLine & Rechnungsdaten.DruckArtikel(i2).Zusatztext
                                    Else
                                        ArtikelZusatztext = ""
                                    End If

                                    If DruckFormular(FormularIndex).Einzelpreise = True And DruckFormular(FormularIndex).Steuerflags = True And Not Rechnungsdaten.DruckArtikel(i2).Menge = 1 Then
                                        Artikelnummer = Artikelnummer & "x " & FormatNumber(Rechnungsdaten.DruckArtikel(i2).Preis, 2) & vbNewLine
                                    End If

                                    Report.TextAlignment = TextAlignment.Left
                                    ' The " - " prefix sets the info article apart from its parent
                                    ' line.
                                    Report.WriteBox(0.8 + Zeilenabstand, RenderHoehe, TextbreiteArtikel, VFREE, " - " & Menge & Artikelnummer & Rechnungsdaten.DruckArtikel(i2).Artikelbezeichnung & ArtikelZusatztext)

                                    RenderHoehe += Report.nHeight

                                    '' Reduzierte Artikelpreise oder Prozent anzeigen 1/2

                                    If My.Settings.AlleReduziertenPreiseZeigen = True Then
                                        ' Info articles show only the "statt" normal price, never
                                        ' a percentage.
                                        If Rechnungsdaten.DruckArtikel(i2).Preis < Rechnungsdaten.DruckArtikel(i2).Normalpreis And Not Rechnungsdaten.DruckArtikel(i2).Normalpreis = 0 Then
                                            Report.WriteBox(0.8 + Zeilenabstand, RenderHoehe, TextbreiteArtikel, VFREE, "statt " & FormatNumber(Rechnungsdaten.DruckArtikel(i2).Normalpreis, 2))
                                            RenderHoehe += Report.nHeight

                                        End If
                                    End If

                                    If DruckFormular(FormularIndex).ZeilenabstandGroesser = True Then
                                        RenderHoehe += 0.1
                                    End If
                                    Rechnungsdaten.DruckArtikel(i2).AngezeigtTemp = True

                                End If
                            End If
                        End If

' The label stands just before the inner Next, so a skipped info article continues the scan with
' the following slot.
naechster:
                    Next
                End If
            End If
' The label stands before the outer Next, so a skipped zero-price item moves on to the next slot.
naechster3:

        Next

        Report.PenSize = 0
        RenderHoehe += 0.1
        ' Closes the item list with a separator line.
        Report.Line(0, RenderHoehe, 10, RenderHoehe)
        RenderHoehe += 0.1

        Report.TextAlignment = TextAlignment.Left

        ' With a cash partial amount, the total line is labelled "Summe". Otherwise, the invoice's
        ' lower additional text serves as the label, and the currency code follows at x 4.
        If Not Rechnungsdaten.BarTeilbetrag = 0 Then
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "Summe ")
        Else
            Report.WriteBox(0, RenderHoehe, 10, VFREE, Rechnungsdaten.Zusatztextunten)
        End If

        Report.WriteBox(4, RenderHoehe, 10, VFREE, My.Settings.Waehrungskuerzel)

        ' An optional larger, bold font for the total line. The body font is restored after the
        ' line.
        If DruckFormular(FormularIndex).EndsummeGroesser = True Then
            With DruckFormular(FormularIndex).SchriftartMittelteil
                Report.SetFont(.Name, CInt(.Size) + 1)
                Report.TextBold = True
                Report.TextItalic = False
            End With
        End If
        Report.TextAlignment = TextAlignment.Right

        If My.Settings.FuenfRappenRundung = True Then
            ' Rounds the total to the nearest 0.05 by way of twentieths. For example, 12.37 × 20 =
            ' 247.4, which rounds to 247 and gives 12.35. Only the printed value is rounded, and
            ' Summe stays unrounded for the uses below.
            Dim SummeRund As Double = RoundCorrect(Summe * 20, 0) / 20
            Report.WriteBox(0, RenderHoehe, 10, VFREE, FormatNumber(SummeRund, 2))
        Else
            Report.WriteBox(0, RenderHoehe, 10, VFREE, FormatNumber(Summe, 2))
        End If


        If DemoModus = True Then
            ' The demo mark is written on the same line as the total.
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "DEMO -------")
        End If

        ' The second currency is converted from the unrounded total on its own line. For example,
        ' 20.00 with a factor of 1.1 shows 22.00.
        If My.Settings.Zweitwaehrungaktiv = True And Not My.Settings.ZweitwaehrungFaktor = 0 Then
            Dim Zweitwaehrungsumrechnung As Double = Summe * My.Settings.ZweitwaehrungFaktor
            RenderHoehe += Report.nHeight
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "(" & My.Settings.ZweitwaehrungKuerzel & " " & FormatNumber(Zweitwaehrungsumrechnung, 2) & ")")
        End If

        RenderHoehe += Report.nHeight
        RenderHoehe += 0.05

        If DruckFormular(FormularIndex).EndsummeGroesser = True Then
            With DruckFormular(FormularIndex).SchriftartMittelteil
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
        End If


        ' NachdruckInfo is global and adds a bracketed reprint note when it is set.
        If NachdruckInfo <> "" Then
            Report.TextAlignment = TextAlignment.Left
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "(" & NachdruckInfo & ")")
            RenderHoehe += Report.nHeight

        End If

        ' Splits the total into a part paid by the invoice's payment method and a cash part. For
        ' example, a total of 50.00 with 20.00 in cash prints 30.00 and 20.00.
        If Not Rechnungsdaten.BarTeilbetrag = 0 Then
            Report.TextAlignment = TextAlignment.Left
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "Teilbetrag " & Rechnungsdaten.Zusatztextunten & ":")
            Report.TextAlignment = TextAlignment.Right
            Report.WriteBox(4, RenderHoehe, 10, VFREE, FormatNumber(Summe - Rechnungsdaten.BarTeilbetrag, 2))

            RenderHoehe += Report.nHeight
            Report.TextAlignment = TextAlignment.Left

            Report.WriteBox(0, RenderHoehe, 10, VFREE, "Teilbetrag bar:")
            Report.TextAlignment = TextAlignment.Right
            Report.WriteBox(4, RenderHoehe, 10, VFREE, FormatNumber(Rechnungsdaten.BarTeilbetrag, 2))
            RenderHoehe += Report.nHeight
            RenderHoehe += 0.2
        End If

        ' A double rule, 0.05 apart, ends the amount block.
        Report.Line(0, RenderHoehe, 10, RenderHoehe)
        RenderHoehe += 0.05
        Report.Line(0, RenderHoehe, 10, RenderHoehe)
        RenderHoehe += 0.1

        If DruckFormular(FormularIndex).Steuer = True Then
            ' Prints each used tax slot from 1 to 100 as rate, net amount and tax amount, with the
            ' tax flag in front when flags are enabled. Slot 0 is never printed.
            For i2 = 1 To 100
                If Not SteuersatzSammlung(i2).Bezeichnung = "" Then

                    Report.TextAlignment = TextAlignment.Right
                    If DruckFormular(FormularIndex).Steuerflags = True Then
                        Report.WriteBox(0, RenderHoehe, 0.5, VFREE, SteuerFlag(i2) & " :")
                    End If

                    Report.WriteBox(0, RenderHoehe, 3, VFREE, SteuersatzSammlung(i2).SteuersatzProzent.ToString & "% MwSt von")
                    Report.WriteBox(3, RenderHoehe, 5.5, VFREE, FormatNumber(SteuersatzSammlung(i2).Netto, 2) & " =")
                    Report.WriteBox(5, RenderHoehe, 10, VFREE, FormatNumber(SteuersatzSammlung(i2).Steuerhoehe, 2))

                    RenderHoehe += Report.nHeight
                End If

            Next

            RenderHoehe += 0.2
        End If

        'Zahlungsart

        If Not Rechnungsdaten.Gegeben = 0 Then
            ' Amount tendered and change are printed only when an amount tendered was recorded.
            Report.TextAlignment = TextAlignment.Left
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "Gegeben " & Rechnungsdaten.Zahlart)
            Report.TextAlignment = TextAlignment.Right
            Report.WriteBox(0, RenderHoehe, 10, VFREE, FormatNumber(Rechnungsdaten.Gegeben, 2))

            RenderHoehe += Report.nHeight
            Report.TextAlignment = TextAlignment.Left
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "Rückgeld")
            Report.TextAlignment = TextAlignment.Right
            Report.WriteBox(0, RenderHoehe, 10, VFREE, FormatNumber(Rechnungsdaten.Rueckgeld, 2))

            RenderHoehe += Report.nHeight
            RenderHoehe += 0.2
        End If

        If Zahlungsarten(GlobalerZahlungsartIndex).Zahlungsterminal = "Zahlen mit Code (QR-Code)" Then
            ' Payment by QR code draws its own block and returns the new vertical position.
            RenderHoehe = DruckeZahlCode(Report, RenderHoehe, Rechnungsdaten.Rechnungsnummer, Summe, FormularIndex, 10)
        End If

        ' Card slip data is printed between two lines, with the configured ZVT text and a blank
        ' line above it when that text exists. This also covers forms switched on at the start for
        ' ZVT register printing.
        If DruckFormular(FormularIndex).Zahlungsterminal = True Then
            If Not Rechnungsdaten.KartenDatenBankomatKredit = "" Then

                RenderHoehe += 0.5
                Report.Line(0, RenderHoehe, 10, RenderHoehe)
                RenderHoehe += 0.2

                Report.TextAlignment = TextAlignment.Left

                If Not ZVTKonfigDaten(1).Zusatztext = "" Then
                    Report.WriteBox(0, RenderHoehe, 10, VFREE, ZVTKonfigDaten(1).Zusatztext & vbNewLine & vbNewLine & Rechnungsdaten.KartenDatenBankomatKredit)
                Else
                    Report.WriteBox(0, RenderHoehe, 10, VFREE, Rechnungsdaten.KartenDatenBankomatKredit)
                End If

                RenderHoehe += Report.nHeight
                RenderHoehe += 0.2
                Report.Line(0, RenderHoehe, 10, RenderHoehe)
                RenderHoehe += 0.5
            End If
        End If
        ' Identifies the register: the EFSTA register number when EFSTA is active, otherwise the
        ' station ID. In both cases it is followed by the serial number prefix.
        If DruckFormular(FormularIndex).Kassenkennung = True Then
            Report.TextAlignment = TextAlignment.Center
            If My.Settings.EFSTA_active = True Then
                Report.WriteBox(0, RenderHoehe, 10, VFREE, "Kasse: " & My.Settings.EFSTA_Kassennummer & " | " & Programmseriennummer.Prefix5Stellig.ToString)
            Else
                Report.WriteBox(0, RenderHoehe, 10, VFREE, My.Settings.Stationskennung & " | " & Programmseriennummer.Prefix5Stellig.ToString)
            End If

            RenderHoehe += Report.nHeight
            RenderHoehe += 0.2
        End If
        If DruckFormular(FormularIndex).EsBedienteSie = True Then
            Report.TextAlignment = TextAlignment.Center
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "Es bediente Sie " & Rechnungsdaten.Bedienername)

            RenderHoehe += Report.nHeight
            RenderHoehe += 0.2
        End If

        ' The loyalty block relies on the global KundenInfo, which this method loads only in the
        ' address block. The point gain comes from the global DruckDaten, so new 120 minus old 100
        ' prints 20.
        If DruckFormular(FormularIndex).DebitKredit = True And KundenInfo.KarteAktiv = True Then
            Dim Punkte As Double = DruckDaten.PunkteNeu - DruckDaten.PunkteAlt
            RenderHoehe += 0.3
            Report.Line(0, RenderHoehe, 10, RenderHoehe)
            RenderHoehe += 0.05

            Report.TextAlignment = TextAlignment.Left
            Report.WriteBox(0, RenderHoehe, 10, VFREE, "Kartennummer")
            Report.TextAlignment = TextAlignment.Right
            Report.WriteBox(0, RenderHoehe, 10, VFREE, KundenInfo.Kartennummer)
            RenderHoehe += Report.nHeight

            Report.TextAlignment = TextAlignment.Left

            ' Points are shown only when the points system is active and its points-per-amount
            ' rate is non-zero.
            If Not KundenInfo.EinPunktProXEuro = 0 And KundenInfo.PunkteSystemAktiv = True Then
                'Punktesystem
                Report.WriteBox(0, RenderHoehe, 10, VFREE, "Punkte bisher")
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(0, RenderHoehe, 10, VFREE, FormatNumber(DruckDaten.PunkteAlt, 0))
                RenderHoehe += Report.nHeight

                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(0, RenderHoehe, 10, VFREE, "Punktezuwachs")
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(0, RenderHoehe, 10, VFREE, FormatNumber(Punkte, 0))
                RenderHoehe += Report.nHeight

                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(0, RenderHoehe, 10, VFREE, "Punktestand neu")
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(0, RenderHoehe, 10, VFREE, FormatNumber(DruckDaten.PunkteNeu, 0))
                RenderHoehe += Report.nHeight
            End If

            If KundenInfo.Debit = True Or KundenInfo.Kredit = True Then
                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(0, RenderHoehe, 10, VFREE, "Guthaben Kundenkarte " & My.Settings.Waehrungskuerzel)
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(0, RenderHoehe, 10, VFREE, FormatNumber(KundenInfo.Kontostand, 2))
                RenderHoehe += Report.nHeight
            End If
            RenderHoehe += 0.05
            Report.Line(0, RenderHoehe, 10, RenderHoehe)
            RenderHoehe += 0.2
        End If

        'BarCode

        If DruckFormular(FormularIndex).Barcode = True Then
            ' A Code128 barcode of the receipt number, 1.5 high, spanning x 0.5 to 9.5.
            Report.BarcodeAlignment = BarcodeAlignment.Center
            Report.Barcode(0.5, RenderHoehe, 9.5, RenderHoehe + 1.5, BarcodeType.Code128, Rechnungsdaten.Bonnummer, "")
            RenderHoehe += Report.nHeight
            RenderHoehe += 0.2
        End If


        ' The footer texts use fixed RTF slots: 1 for the footer, 3 for hospitality, 2 for room
        ' booking, 4 for info text 1 and 5 for info text 2. Each one except the footer starts
        ' below a separator line.
        If DruckFormular(FormularIndex).Fusstext = True Then
            With DruckFormular(FormularIndex).SchriftartFuss
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = TextAlignment.Center
            Report.WriteBox(0, RenderHoehe, 10, VFREE, RTFTexteFuerRechnungen(1))
            RenderHoehe += Report.nHeight
        End If


        If DruckFormular(FormularIndex).Bewirtungstext = True Then
            RenderHoehe += 0.1
            Report.Line(0, RenderHoehe, 10, RenderHoehe)
            RenderHoehe += 0.1

            'Bewirtungsbeleg
            With DruckFormular(FormularIndex).SchriftartFuss
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = TextAlignment.Center
            Report.WriteBox(0, RenderHoehe, 10, VFREE, RTFTexteFuerRechnungen(3))
            RenderHoehe += Report.nHeight
        End If


        If DruckFormular(FormularIndex).Zimmerbuchunstext = True Then
            RenderHoehe += 0.1
            Report.Line(0, RenderHoehe, 10, RenderHoehe)
            RenderHoehe += 0.1

            'Zimmerbuchungstext
            With DruckFormular(FormularIndex).SchriftartFuss
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = TextAlignment.Center
            Report.WriteBox(0, RenderHoehe, 10, VFREE, RTFTexteFuerRechnungen(2))
            RenderHoehe += Report.nHeight
        End If

        If DruckFormular(FormularIndex).Infotext1 = True Then
            RenderHoehe += 0.1
            Report.Line(0, RenderHoehe, 10, RenderHoehe)
            RenderHoehe += 0.1

            'Infotext 1
            With DruckFormular(FormularIndex).SchriftartFuss
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = TextAlignment.Center
            Report.WriteBox(0, RenderHoehe, 10, VFREE, RTFTexteFuerRechnungen(4))
            RenderHoehe += Report.nHeight
        End If

        ' Fiscal data for EFSTA country setting 0 needs a non-empty link. With barcode output on,
        ' a QR code is drawn when the QR setting is on; otherwise a Code128 barcode of the link is
        ' drawn.
        If Not EFSTA_TRAC_Link = "" And My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 0 Then

            If My.Settings.FiskalnummerAlsBarcode = True Then
                If My.Settings.EFSTA_QRCode = True Then
                    RenderHoehe = DruckeQrCode(Report, RenderHoehe, 10, My.Settings.QRCodeSize, EFSTA_TRAC_Code)
                ElseIf My.Settings.FiskalnummerAlsBarcode = True Then
                    RenderHoehe += 0.2
                    Report.BarcodeAlignment = BarcodeAlignment.Center
                    ' The barcode caption uses size 7, and the footer font size is then restored.
                    Report.FontSize = 7
                    Report.Barcode(0.5, RenderHoehe, 9.5, RenderHoehe + 1.5, BarcodeType.Code128, EFSTA_TRAC_Link, String.Empty)
                    Report.FontSize = DruckFormular(FormularIndex).SchriftartFuss.Size

                    RenderHoehe += Report.nHeight
                    RenderHoehe += 0.2
                End If
            End If

            ' The failure label is compared case-insensitively and replaces the link text.
            ' Otherwise, the link is printed as text only in QR mode.
            If EFSTA_TRAC_Label = "Sicherheitseinrichtung ausgefallen" Then
                'Sicherheitseinrichtung ausgefallen
                Report.TextAlignment = TextAlignment.Center
                Report.WriteBox(0, RenderHoehe, 10, VFREE, "Sicherheitseinrichtung ausgefallen")
                RenderHoehe += Report.nHeight

            Else

                If My.Settings.EFSTA_QRCode = True Then
                    Report.TextAlignment = TextAlignment.Center
                    Report.WriteBox(0, RenderHoehe, 10, VFREE, EFSTA_TRAC_Link)
                    RenderHoehe += Report.nHeight
                End If
            End If
        End If

        ' For EFSTA country setting 2, the fiscal text is built from up to 10 label/value pairs of
        ' the first result entry, and pairs where both parts are empty are skipped.
        If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then
            Dim GanzeFiskalnummer As String = ""
            If My.Settings.EFSTAD_CompactBon = True Then
                For i = 1 To 10
                    If Not (EFSTA_D_TRA(1).Tag_Label(i) = "" And EFSTA_D_TRA(1).Tag_Value(i) = "") Then
                        GanzeFiskalnummer = GanzeFiskalnummer & Trim(EFSTA_D_TRA(1).Tag_Label(i) & " " & EFSTA_D_TRA(1).Tag_Value(i)) & " | "
                    End If
                Next
                ' Removes the trailing " | ", so "A 1 | B 2 | " becomes "A 1 | B 2". The length
                ' check keeps Left from getting a negative count when nothing was collected.
                If GanzeFiskalnummer.Length > 3 Then
                    GanzeFiskalnummer = Microsoft.VisualBasic.Left(GanzeFiskalnummer, GanzeFiskalnummer.Length - 3)
                End If
            Else
                For i = 1 To 10
                    If Not (EFSTA_D_TRA(1).Tag_Label(i) = "" And EFSTA_D_TRA(1).Tag_Value(i) = "") Then
                        GanzeFiskalnummer = GanzeFiskalnummer & Trim(EFSTA_D_TRA(1).Tag_Label(i) & " " & EFSTA_D_TRA(1).Tag_Value(i)) & vbNewLine
                    End If
                Next

            End If

            ' The QR code is drawn only when the setting is on and a code was returned.
            If My.Settings.EFSTAD_DruckeQR = True And Not EFSTA_D_TRA(1).Code = "" Then
                RenderHoehe = DruckeQrCode(Report, RenderHoehe, 10, My.Settings.QRCodeSize, EFSTA_D_TRA(1).Code)

            End If
            If My.Settings.EFSTAD_Fiscaltext = True Then

                ' Compact receipts print the fiscal text 2 points smaller, and the same amount is
                ' added back afterwards.
                If My.Settings.EFSTAD_CompactBon = True Then Report.SetFont(Report.Font.Name, Report.Font.Size - 2)
                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(0, RenderHoehe, 10, VFREE, GanzeFiskalnummer)
                RenderHoehe += Report.nHeight
                If My.Settings.EFSTAD_CompactBon = True Then Report.SetFont(Report.Font.Name, Report.Font.Size + 2)
            End If
        End If


        If DruckFormular(FormularIndex).Infotext2 = True Then
            RenderHoehe += 0.1
            Report.Line(0, RenderHoehe, 10, RenderHoehe)
            RenderHoehe += 0.1


            'Infotext 2
            With DruckFormular(FormularIndex).SchriftartFuss
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = TextAlignment.Center
            Report.WriteBox(0, RenderHoehe, 10, VFREE, RTFTexteFuerRechnungen(5))
            RenderHoehe += Report.nHeight
        End If

        ' The printer's bottom offset extends the page. A short line is drawn at the new bottom
        ' edge, so the added space ends in printed content.
        Dim manueller_Zeilenoffset_unten_Homematic As Double = DruckerHardware(DruckerHardwareIndex).KlemmleisteUnten

        If Not manueller_Zeilenoffset_unten_Homematic = 0 Then

            RenderHoehe += manueller_Zeilenoffset_unten_Homematic
            Report.Line(0, RenderHoehe, 0.1, RenderHoehe)
        End If



        ' The page height is set to the accumulated content height, so the receipt is cut to
        ' exactly its length.
        Report.PageHeight = RenderHoehe

    End Sub


End Module
