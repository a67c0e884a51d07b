' Builds a multi-page A4 invoice in a VPE report by drawing every element as positioned graphics.
' The sub first finds the form settings, then draws the top part at mostly fixed heights: logo,
' header text, customer address, duplicate mark, room booking and issue number. It then draws a
' two-column block of business data, the item table with sub-items under their parent item, the
' totals, a tax summary, payment and loyalty data, texts and fiscal codes. The module-level cursor
' RenderHoehe carries the vertical position between all blocks, and SteuersatzSammlung is cleared
' before the item loop and filled by it for the later tax block. Whenever the cursor passes 24,
' the footer is written before Report.PageBreak and drawing restarts at height 5. The last footer
' call is wrapped by the IstLetzteSeite flag.
Option Compare Text
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports IDEALSoftware
Imports IdealSoftware.VpeProfessional
Imports System.Net.Mail
Imports System.Net.Http
Imports System.IO.Ports
Imports Bytescout.BarCode

Partial Module mdl_vpe

    ''' <summary>
    ''' Draws one invoice into Report using the form whose Bezeichnung matches the first 12
    ''' characters of Formular. LinkerOffset and ObererOffset shift the whole page. Customer data is
    ''' reloaded into the shared KundenInfo when an address is printed. The function also has side
    ''' effects outside the report: it may set the form's Zahlungsterminal flag, export the issue
    ''' number, and rewrite item Zusatztext and AngezeigtTemp values inside Rechnungsdaten.
    ''' </summary>
    Sub GeneriereRechnungsdruckA4(ByVal Report As VpeControl, ByVal Formular As String, LinkerOffset As Double, ObererOffset As Double, ByVal Rechnungsdaten As DruckStructure)
        '__________________________________________________________________________________________________________________________
        ' Rechnungsdruck immer im Grafikmodus deshalb muss alles mit Grafikbefehl geschrieben werden
        '__________________________________________________________________________________________________________________________

        Seitennummer = 1
        ' The module-level page counters are set to 1 for each invoice. Nothing in this sub
        ' advances them, even across the page breaks it inserts.
        Seitenzaehler = 1

        ' Index 0 means no matching form was found. Valid forms are searched only in slots 1 to
        ' 30.
        Dim G_FormularIndex As Integer = 0
        ' Spalte is the left margin and Breite the right edge in report units. Most right-aligned
        ' amounts end at Breite (20), Breite-3 (17) or Breite-6 (14), which form the total, unit
        ' price and tax columns.
        Dim Spalte As Double = 2
        Dim Breite As Double = 20
        ' RenderHoehe is the shared vertical cursor. Each block writes at it and then advances it
        ' by Report.nHeight, the height of the object just written.
        RenderHoehe = 1.5
        Report.PenSize = 0

        ' The offset is applied before any output, so every fixed coordinate below is shifted by
        ' the same left and top amounts.
        Report.SetPrintOffset(LinkerOffset, ObererOffset)

        For I = 1 To 30
            ' Because of Option Compare Text, this equality is case-insensitive. For example, a
            ' form named "rechnung a4" matches a Formular value beginning with "Rechnung A4". Only
            ' the first 12 characters of Formular are compared.
            If DruckFormular(I).Bezeichnung = Microsoft.VisualBasic.Left(Formular, 12) Then
                G_FormularIndex = I
                Exit For
            End If
        Next
        ' On an unknown form, only a message is shown. The page counters, pen size and print
        ' offset have already been changed, but nothing is drawn.
        If G_FormularIndex = 0 Then
            MsgBox("Der Druckroutine wurde kein gültiges Formular übergeben")
            Exit Sub
        End If

        ' Both conditions are evaluated with And, so the card terminal block later prints only for
        ' ZVT payments with receipt printing at the register. This routine only ever sets the flag
        ' to True; it never clears it.
        If ZVTKonfigDaten(1).Kassedruck = 1 And Zahlungsarten(GlobalerZahlungsartIndex).Zahlungsterminal = "ZVT-Protokoll" Then
            DruckFormular(G_FormularIndex).Zahlungsterminal = True
            ' The warning is suppressed while the layout form is open, so previewing a layout does
            ' not trigger it.
            If Zahlungsarten(GlobalerZahlungsartIndex).Exemplare < 2 And Not frm_Rechnungslayout.Visible Then
                MessageboxSelf("Aktivieren Sie bei Kartenzahlung mit Belegdruck an der Kasse mehr als einen Beleg um auch einen Kundenbeleg zu erhalten!", "mind. 2 Belege empfohlen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

        'Adresse und Preise

        Dim linkeSpalte As Double
        'Allgemeine Einstellungen

        'Logo--------------------------------------------------------------------------------------------------------------------------------

        linkeSpalte = Breite

        ' Logogroesse 0, 1 or 2 places the logo at x 13, 15 or 17, running to Breite. linkeSpalte
        ' then becomes the right limit of the header text so text and logo do not overlap. With no
        ' logo or another size value, the header text may span up to 20.
        If DruckFormular(G_FormularIndex).Logo <> "" Then
            Select Case DruckFormular(G_FormularIndex).Logogroesse
                Case 0
                    Report.Picture(13, RenderHoehe, Breite, VpeControl.VFREE, DruckFormular(G_FormularIndex).Logo)
                    linkeSpalte = 13
                Case 1
                    Report.Picture(15, RenderHoehe, Breite, VpeControl.VFREE, DruckFormular(G_FormularIndex).Logo)
                    linkeSpalte = 15
                Case 2
                    Report.Picture(17, RenderHoehe, Breite, VpeControl.VFREE, DruckFormular(G_FormularIndex).Logo)
                    linkeSpalte = 17
            End Select
        End If
        'Kopftext------------------------------------------------------------------------------------------------------------------
        If DruckFormular(G_FormularIndex).Kopftext = True Then
            With DruckFormular(G_FormularIndex).SchriftartKopf
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            ' The header text box runs from the left margin to just left of the logo (linkeSpalte
            ' - 0.2). Its auto height, read through nHeight, moves the cursor below it before the
            ' separator line is drawn.
            Report.WriteBox(Spalte, RenderHoehe, linkeSpalte - 0.2, VpeControl.VFREE, RTFTexteFuerRechnungen(0))
            RenderHoehe += Report.nHeight + 0.2
            Report.Line(Spalte, RenderHoehe, linkeSpalte - 0.2, RenderHoehe)
            RenderHoehe += Report.nHeight + 0.2
        End If
        'Kundenadresse----------------------------------------------------------------------------------------------------------------
        If DruckFormular(G_FormularIndex).Kundenadresse = True Then
            ' The address block starts only when the invoice carries a customer number. Its cursor
            ' is forced to 5, whatever height the header text reached.
            If Rechnungsdaten.Kundennummer <> "" Then
                RenderHoehe = 5
                With DruckFormular(G_FormularIndex).SchriftartMittelteil
                    Report.SetFont(.Name, 6)
                    Report.TextBold = False
                    Report.TextItalic = False
                    Report.TextUnderlined = True
                End With
                Report.WriteBox(Spalte, RenderHoehe, Spalte + 9, VpeControl.VFREE, RTFTexteFuerRechnungen(0).Replace(vbLf, ", "))
                Report.TextUnderlined = False
                RenderHoehe += Report.nHeight
                ' KundenInfo is filled only here. The later blocks for customer number, UID,
                ' loyalty card and balance read KundenInfo whether or not this block ran.
                LadeKundenDatenbank(Rechnungsdaten.Kundennummer, "", "")
                Report.TextUnderline = False
                With DruckFormular(G_FormularIndex).SchriftartMittelteil
                    Report.SetFont(.Name, CInt(.Size))
                    Report.TextBold = .Bold
                    Report.TextItalic = .Italic
                End With
                RenderHoehe += Report.nHeight
                Dim filledAddress As String
                ' The nested Trim calls drop the blanks left by an empty title or salutation. For
                ' example, with only first and last name set, the second line becomes "Vorname
                ' Nachname" with no leading spaces.
                filledAddress = KundenInfo.Firma & vbNewLine _
                               & Trim(KundenInfo.Anrede & " " & _
                                Trim(KundenInfo.Titel & " " & _
                                KundenInfo.Vorname & " " & _
                                KundenInfo.Nachname)) & vbNewLine _
                               & KundenInfo.Adresse & vbNewLine _
                               & KundenInfo.Plz & " " _
                               & KundenInfo.Ort & vbNewLine _
                               & KundenInfo.Land
                ' The four contact fields are joined with single spaces and trimmed only at the
                ' ends. Empty middle fields therefore leave double blanks inside the line.
                If My.Settings.TelefonAufA4 = True Then filledAddress &= vbNewLine & Trim(KundenInfo.Telefon1 & " " & KundenInfo.Telefon2 & " " & KundenInfo.UID & " " & KundenInfo.Email)
                If My.Settings.Kundenfreifeld = True Then filledAddress &= vbNewLine & Trim(KundenInfo.Freifeld)
                Report.WriteBox(Spalte, RenderHoehe, Spalte + 12, VpeControl.VFREE, filledAddress)
                RenderHoehe += Report.nHeight
                RenderHoehe += 0.4
            End If
        End If
        'Zimmerbuchung----------------------------------------------------------------------------------------------------------------

        With DruckFormular(G_FormularIndex).SchriftartMittelteil
            Report.SetFont(.Name, CInt(.Size))
            Report.TextBold = .Bold
            Report.TextItalic = .Italic
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
        End With

        ' A copy is marked with "DUPLIKAT" in 20 pt, centred across the full width from 0 to
        ' Breite. The middle-section font is restored afterwards so that later blocks are
        ' unaffected.
        If Rechnungskopie = True Then
            With DruckFormular(G_FormularIndex).SchriftartMittelteil
                Report.SetFont(.Name, 20)
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            RenderHoehe += 0.4
            Report.TextAlignment = VpeProfessional.TextAlignment.Center
            Report.WriteBox(0, RenderHoehe, Breite, VpeControl.VFREE, "DUPLIKAT")
            RenderHoehe += Report.nHeight + 0.4

            With DruckFormular(G_FormularIndex).SchriftartMittelteil
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
        End If

        ' Room booking data is printed only when a booking number exists and the current payment
        ' type is not an info print.
        If Rechnungsdaten.ZimmerBuchungsNummer <> "" And Zahlungsarten(GlobalerZahlungsartIndex).Infoprint <> True Then
            RenderHoehe += 0.6
            Report.TextAlignment = VpeProfessional.TextAlignment.Center
            ' The guest line is placed at the fixed height 6, independent of RenderHoehe, while
            ' the cursor is still advanced by its height.
            Report.WriteBox(Spalte, 6, Breite, VpeControl.VFREE, "Zimmerbuchung: " & Rechnungsdaten.ZimmerGast & " (" & Rechnungsdaten.ZimmerBuchungsNummer & ")")
            RenderHoehe += Report.nHeight + 0.2
            With DruckFormular(G_FormularIndex).SchriftartKopf
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = True
            End With
            ' A pen size of 0.05 is set only while the room number box is written and is reset to
            ' 0 afterwards.
            Report.PenSize = 0.05
            Report.TextAlignment = VpeProfessional.TextAlignment.Center
            Report.WriteBox(Spalte + 7, RenderHoehe, 12, VpeControl.VFREE, "Zimmer: " & Rechnungsdaten.Zimmernummer)
            RenderHoehe += Report.nHeight + 0.3
            Report.PenSize = 0
            RenderHoehe += 0.2
        End If
        'Ausgabenummer für Aufstellung
        If Not PDASync Or (PDASync And Not My.Settings.XPLOREKeineAusgabenummern) Then
            ' The condition above is true unless PDASync is on and the XPLORE setting suppresses
            ' issue numbers. The export call is additionally guarded by a comparison of the
            ' invoice number. The prefix and number are then drawn at the fixed heights 7 and 7.7,
            ' with the number 10 points larger than the header font.
            If DruckFormular(G_FormularIndex).AusgabenummerDrucken = True And Rechnungsdaten.Ausgabenummer <> 0 Then
                'nur exportieren wenn Rechnung schon mit fortlaufender Bon-Nummer abgeschlossen ist
                If Rechnungsdaten.Rechnungsnummer <> 698547 Then
                    ExportiereAusgabenummer(Rechnungsdaten.Ausgabenummer.ToString)
                End If
                RenderHoehe += 0.4
                Report.TextAlignment = VpeProfessional.TextAlignment.Center
                Report.WriteBox(Spalte, 7, Breite, VpeControl.VFREE, My.Settings.AusgabenummerPrefix)
                RenderHoehe += Report.nHeight + 0.3
                With DruckFormular(G_FormularIndex).SchriftartKopf
                    Report.SetFont(.Name, CInt(.Size) + 10)
                    Report.TextBold = True
                End With
                Report.PenSize = 0.05
                Report.TextAlignment = VpeProfessional.TextAlignment.Center
                Report.WriteBox(Spalte + 7, 7.7, 12, VpeControl.VFREE, Rechnungsdaten.Ausgabenummer.ToString)
                RenderHoehe += Report.nHeight + 0.3
                Report.PenSize = 0
                RenderHoehe += 0.2
            End If
        End If
        'Fusstext und geschafts Daten-------------------------------------------------------------------------------------------------
        With DruckFormular(G_FormularIndex).SchriftartFuss
            Report.SetFont(.Name, CInt(.Size))
            Report.TextBold = .Bold
            Report.TextItalic = .Italic
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
        End With
        ' The business data always starts at the fixed height 9 on the left. The right column at x
        ' 13 keeps its own cursor, cyHeight_mm, so both columns can grow independently.
        RenderHoehe = 9
        '________________________________________________________________________________________________________________________
        'Geschäfts-daten
        '________________________________________________________________________________________________________________________

        If DruckFormular(G_FormularIndex).Datum Then
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Datum: " & Rechnungsdaten.Datum.ToShortDateString & "   Zeit: " & Rechnungsdaten.Datum.ToShortTimeString)
            RenderHoehe += Report.nHeight
        End If

        If DruckFormular(G_FormularIndex).Tischnummer = True Then
            Dim Sitzplatz As String
            Dim S_Sitzplatz As String
            Sitzplatz = ""
            ' A seat of -1 means no seat. For example, table 12 with seat 3 and no screen name
            ' prints "Tisch: 12/3". A table with a screen name shows that name in place of the
            ' number.
            If Rechnungsdaten.Sitzplatz <> -1 Then Sitzplatz = "/" & Rechnungsdaten.Sitzplatz.ToString
            If Tischliste(Rechnungsdaten.Tischnummer).NameBildschirm <> "" Then S_Sitzplatz = Tischliste(Rechnungsdaten.Tischnummer).NameBildschirm Else S_Sitzplatz = Rechnungsdaten.Tischnummer.ToString
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Tisch: " & S_Sitzplatz & Sitzplatz)
            RenderHoehe += Report.nHeight
        End If

        If DruckFormular(G_FormularIndex).Belegnummer = True Then
            With DruckFormular(G_FormularIndex).SchriftartMittelteil
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            ' An invoice number of 0 prints only the prefix, without a trailing number.
            If Rechnungsdaten.Rechnungsnummer = 0 Then
                Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, Rechnungsdaten.RechnungsPrefix)
            Else
                Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, Rechnungsdaten.RechnungsPrefix & " " & Rechnungsdaten.Rechnungsnummer.ToString)
            End If
            RenderHoehe += Report.nHeight + 0.2
        End If

        With DruckFormular(G_FormularIndex).SchriftartFuss
            Report.SetFont(.Name, CInt(.Size))
            Report.TextBold = .Bold
            Report.TextItalic = .Italic
        End With

        Dim cyHeight_mm As Double
        ' A Code128 barcode of the receipt number is drawn from y 7 to 8.3 in the right column,
        ' only once an invoice number exists. Without it, the right column starts at 8.
        If DruckFormular(G_FormularIndex).Barcode = True And Rechnungsdaten.Rechnungsnummer <> 0 Then
            cyHeight_mm = 7
            Report.BarcodeAlignment = VpeProfessional.BarcodeAlignment.Center
            Report.Barcode(13, cyHeight_mm, Breite, cyHeight_mm + 1.3, IdealSoftware.VpeProfessional.BarcodeType.Code128, Rechnungsdaten.Bonnummer, "")
            cyHeight_mm += Report.nHeight + 0.2
        Else
            cyHeight_mm = 8
        End If

        If KundenInfo.Kundennummer <> "" Then
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            ' Label and value share the same box from 13 to Breite. The label is left-aligned and
            ' the value right-aligned, so they form one row with the value at the right edge.
            Report.WriteBox(13, cyHeight_mm, Breite, VpeControl.VFREE, "Kundennummer:")
            Report.TextAlignment = VpeProfessional.TextAlignment.Right
            Report.WriteBox(13, cyHeight_mm, Breite, VpeControl.VFREE, KundenInfo.Kundennummer)
            cyHeight_mm += Report.nHeight
        End If

        If KundenInfo.UID <> "" Then
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            Report.WriteBox(13, cyHeight_mm, Breite, VpeControl.VFREE, "UID-Nummer:")
            Report.TextAlignment = VpeProfessional.TextAlignment.Right
            Report.WriteBox(13, cyHeight_mm, Breite, VpeControl.VFREE, KundenInfo.UID)
            cyHeight_mm += Report.nHeight
        End If

        ' With EFSTA active, the register ID from settings is shown; otherwise the station code is
        ' shown.
        If DruckFormular(G_FormularIndex).Kassenkennung = True Then
            If My.Settings.EFSTA_active Then
                Report.TextAlignment = VpeProfessional.TextAlignment.Left
                Report.WriteBox(13, cyHeight_mm, Breite, VpeControl.VFREE, "Kassen-ID:")
                Report.TextAlignment = VpeProfessional.TextAlignment.Right
                Report.WriteBox(13, cyHeight_mm, Breite, VpeControl.VFREE, My.Settings.EFSTA_Kassennummer)
            Else
                Report.TextAlignment = VpeProfessional.TextAlignment.Left
                Report.WriteBox(13, cyHeight_mm, Breite, VpeControl.VFREE, "Station:")
                Report.TextAlignment = VpeProfessional.TextAlignment.Right
                Report.WriteBox(13, cyHeight_mm, Breite, VpeControl.VFREE, My.Settings.Stationskennung)
            End If
            cyHeight_mm += Report.nHeight
        End If

        If DruckFormular(G_FormularIndex).EsBedienteSie = True Then
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            Report.WriteBox(13, cyHeight_mm, Breite, VpeControl.VFREE, "Bearbeiter:")
            Report.TextAlignment = VpeProfessional.TextAlignment.Right
            Report.WriteBox(13, cyHeight_mm, Breite, VpeControl.VFREE, Bediener(BedienerIndex).Name)
            cyHeight_mm += Report.nHeight
        End If

        ' The table starts below whichever column ended lower, but never above 10. For example, a
        ' left column ending at 10.4 and a right column at 9.6 give a start of 10.7.
        If RenderHoehe < 10 Then RenderHoehe = 10
        If cyHeight_mm > RenderHoehe Then RenderHoehe = cyHeight_mm
        RenderHoehe += 0.3

        Report.TextAlignment = VpeProfessional.TextAlignment.Left
        ' The header columns are: quantity, article number at Spalte+1.5, description at Spalte+3,
        ' then right-aligned unit price, total and tax. The same header is redrawn after each page
        ' break in the item loops.
        Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Menge")
        Report.WriteBox(Spalte + 1.5, RenderHoehe, Breite, VpeControl.VFREE, "PLU")
        Report.WriteBox(Spalte + 3, RenderHoehe, Breite, VpeControl.VFREE, "Artikelbezeichnung")
        Report.TextAlignment = VpeProfessional.TextAlignment.Right
        If DruckFormular(G_FormularIndex).Einzelpreise = True Then
            If My.Settings.NettoAufRechnung = True Then
                Report.WriteBox(Spalte, RenderHoehe, Breite - 3, VpeControl.VFREE, "Einzel netto")
            Else
                Report.WriteBox(Spalte, RenderHoehe, Breite - 3, VpeControl.VFREE, "Einzel")
            End If
        End If
        If My.Settings.NettoAufRechnung = True Then
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Gesamt netto")
        Else
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Gesamt")
        End If
        Report.WriteBox(Spalte, RenderHoehe, Breite - 6, VpeControl.VFREE, "Steuer")
        RenderHoehe += Report.nHeight
        RenderHoehe += 0.1
        Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)
        RenderHoehe += 0.2

        'extra Block für aufsummierung
        ReDim SteuersatzSammlung(100)
        ' gesamt accumulates the gross sum Menge*Preis of every printed item and sub-item. This
        ' holds even when line amounts are shown net.
        Dim gesamt As Double = 0
        Dim Steuerindex As Integer = 0
        If DruckFormular(G_FormularIndex).ZeilenabstandGroesser = True Then RenderHoehe += 0.1
        Report.PenSize = 0
        ' Every item's printed flag is cleared first. The main loop relies on it to skip items
        ' already printed as sub-items of an earlier parent.
        For I = 1 To 1000
            'Angezeigt-Flag zurücksetzen
            Rechnungsdaten.DruckArtikel(I).AngezeigtTemp = False
        Next
        For I = 1 To 1000
            ' All 1000 slots are scanned. An item counts only if it has a description, so empty
            ' slots and already printed sub-items are skipped.
            If Rechnungsdaten.DruckArtikel(I).Artikelbezeichnung <> "" And Rechnungsdaten.DruckArtikel(I).AngezeigtTemp = False Then
                ' A skipped zero-price item is marked as printed, but the sub-item loop below is
                ' bypassed. Its sub-items are therefore reached later by this outer loop and
                ' printed as standalone lines.
                If My.Settings.NullPreisArtikelNichtdrucken = True And Rechnungsdaten.DruckArtikel(I).Preis = 0 Then
                    Rechnungsdaten.DruckArtikel(I).AngezeigtTemp = True
                    Continue For
                End If
                Steuerindex = GetSteuerIndex(Rechnungsdaten.DruckArtikel(I).Steuer)
                ' Each printed item's tax rate, quantity and price are fed to the tax collection
                ' that the tax summary reads after the table.
                AddSteuersatzFuerBericht(Rechnungsdaten.DruckArtikel(I).Steuer, Rechnungsdaten.DruckArtikel(I).Menge, Rechnungsdaten.DruckArtikel(I).Preis)

                gesamt += Rechnungsdaten.DruckArtikel(I).Menge * Rechnungsdaten.DruckArtikel(I).Preis
                Report.TextAlignment = VpeProfessional.TextAlignment.Right
                ' The quantity is right-aligned in the box from 0 to Spalte+1 (3), so quantities
                ' line up on their last digit.
                Report.WriteBox(0, RenderHoehe, Spalte + 1, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(I).Menge.ToString)
                If DruckFormular(G_FormularIndex).Einzelpreise = True Then
                    Report.TextAlignment = VpeProfessional.TextAlignment.Right
                    '_______________________________________________________________________________________________________________
                    '   Einzelpreis netto
                    '_______________________________________________________________________________________________________________
                    If My.Settings.NettoAufRechnung = True Then
                        ' The net unit price removes the tax from the gross price. For example,
                        ' price 11.90 at 19 gives 11.90 / 119 * 100 = 10.00.
                        Report.WriteBox(Spalte, RenderHoehe, Breite - 3, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(I).Preis / (Rechnungsdaten.DruckArtikel(I).Steuer + 100) * 100, 2))
                    Else
                        Report.WriteBox(Spalte, RenderHoehe, Breite - 3, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(I).Preis, 2))
                    End If
                    'Einzelpreis brutto
                    '_______________________________________________________________________________________________________________
                End If
                Report.TextAlignment = VpeProfessional.TextAlignment.Right
                If My.Settings.NettoAufRechnung = True Then
                    ' The net line total multiplies the net unit price by the quantity. For
                    ' example, 2 × 11.90 at 19 prints 20.00, while gesamt still grows by 23.80.
                    Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(I).Preis / (Rechnungsdaten.DruckArtikel(I).Steuer + 100) * 100 * Rechnungsdaten.DruckArtikel(I).Menge, 2))
                Else
                    Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(I).Preis * Rechnungsdaten.DruckArtikel(I).Menge, 2))
                End If
                If DruckFormular(G_FormularIndex).Steuerflags = True Then
                    Report.TextAlignment = VpeProfessional.TextAlignment.Right
                    Report.WriteBox(Spalte, RenderHoehe, Breite - 6, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(I).Steuer, 2) & "%")
                End If

                If DruckFormular(G_FormularIndex).Artikelnummern = True Then
                    Report.TextAlignment = VpeProfessional.TextAlignment.Left
                    Report.WriteBox(Spalte + 1.5, RenderHoehe, Breite, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(I).Artikelnummer)
                End If

                Report.TextAlignment = VpeProfessional.TextAlignment.Left
                If DruckFormular(G_FormularIndex).ArtikelZusatztext = True And Rechnungsdaten.DruckArtikel(I).Zusatztext <> "" Then
                    'Optional für Gutscheine: Gutscheintoken ausblenden
                    If My.Settings.GutscheinAusblenden Then
                        ' The voucher token is removed case-insensitively and written back into
                        ' the item's Zusatztext, so the change stays in Rechnungsdaten after
                        ' printing.
                        Rechnungsdaten.DruckArtikel(I).Zusatztext = Trim(Replace(Rechnungsdaten.DruckArtikel(I).Zusatztext, "#GUTSCHEIN#", "", , , CompareMethod.Text))
                    End If
                    ' The description box ends at Breite-7 (13) so long texts wrap before the
                    ' price columns. nHeight then includes every wrapped line.
                    Report.WriteBox(Spalte + 3, RenderHoehe, Breite - 7, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(I).Artikelbezeichnung & vbNewLine & Rechnungsdaten.DruckArtikel(I).Zusatztext)
                Else
                    Report.WriteBox(Spalte + 3, RenderHoehe, Breite - 7, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(I).Artikelbezeichnung)
                End If
                RenderHoehe += Report.nHeight
                'wenn runtergesetzt wird ausgeben
                'prozentangbe zeigen/ausblenden
                Dim reduziert As String = ""
                If My.Settings.AlleReduziertenPreiseZeigen = True Then
                    ' A reduction is shown only when the price is below a nonzero normal price.
                    ' For example, normal price 10 and price 8 give "statt 10.00".
                    If Rechnungsdaten.DruckArtikel(I).Preis < Rechnungsdaten.DruckArtikel(I).Normalpreis And Rechnungsdaten.DruckArtikel(I).Normalpreis <> 0 Then
                        reduziert = "statt " & FormatNumber(Rechnungsdaten.DruckArtikel(I).Normalpreis, 2)
                    End If
                End If
                If My.Settings.AlleReduziertenProzenteZeigen = True Then
                    If Rechnungsdaten.DruckArtikel(I).Preis < Rechnungsdaten.DruckArtikel(I).Normalpreis And Rechnungsdaten.DruckArtikel(I).Normalpreis <> 0 Then
                        ' The percentage is the price relative to the normal price minus 100, so
                        ' it is negative for reductions. For example, 100 / 10 * 8 - 100 = -20,
                        ' printed as "(-20.00%)".
                        Dim prozente As Double = (100 / Rechnungsdaten.DruckArtikel(I).Normalpreis * Rechnungsdaten.DruckArtikel(I).Preis - 100)
                        reduziert &= " (" & FormatNumber(prozente, 2) & "%)"
                    End If
                End If
                If reduziert <> "" Then
                    Report.WriteBox(Spalte + 3, RenderHoehe, Breite, VpeControl.VFREE, Trim(reduziert))
                    RenderHoehe += Report.nHeight
                End If
                'Zeilenabstand für Zusatztext evlt. erhöhen
                If DruckFormular(G_FormularIndex).ZeilenabstandGroesser = True Then RenderHoehe += 0.1
                ' Marking the item here lets the sub-item search below skip the parent itself.
                Rechnungsdaten.DruckArtikel(I).AngezeigtTemp = True

                ' Past height 24, the page is closed with a line and the footer, then a page break
                ' follows. Drawing resumes at height 5 with the column header repeated. The check
                ' runs only after a whole item is printed, so one tall item may extend past 24.
                If RenderHoehe > 24 Then
                    'Linie unter Artikelliste
                    RenderHoehe += 0.1
                    Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)
                    RenderHoehe += 0.1
                    SchreibeA4Footer(Report, G_FormularIndex, Rechnungsdaten)

                    Report.PageBreak()

                    RenderHoehe = 5
                    Report.TextAlignment = VpeProfessional.TextAlignment.Left
                    Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Menge")
                    Report.WriteBox(Spalte + 1.5, RenderHoehe, Breite, VpeControl.VFREE, "PLU")
                    Report.WriteBox(Spalte + 3, RenderHoehe, Breite, VpeControl.VFREE, "Artikelbezeichnung")
                    Report.TextAlignment = VpeProfessional.TextAlignment.Right
                    If DruckFormular(G_FormularIndex).Einzelpreise = True Then
                        If My.Settings.NettoAufRechnung = True Then
                            Report.WriteBox(Spalte, RenderHoehe, Breite - 3, VpeControl.VFREE, "Einzel netto")
                        Else
                            Report.WriteBox(Spalte, RenderHoehe, Breite - 3, VpeControl.VFREE, "Einzel")
                        End If
                    End If
                    If My.Settings.NettoAufRechnung = True Then
                        Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Gesamt netto")
                    Else
                        Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Gesamt")
                    End If
                    Report.WriteBox(Spalte, RenderHoehe, Breite - 6, VpeControl.VFREE, "Steuer")
                    RenderHoehe += Report.nHeight
                    RenderHoehe += 0.1
                    Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)
                    RenderHoehe += 0.2
                End If
                ' After each parent, every unprinted item whose InterneSubID equals the parent's
                ' InterneID is printed directly below it. Sub-items stored before their parent in
                ' the array are instead printed earlier as standalone items by the outer loop.
                For X = 1 To 1000
                    If Rechnungsdaten.DruckArtikel(X).Artikelbezeichnung <> "" And Rechnungsdaten.DruckArtikel(X).AngezeigtTemp = False And Rechnungsdaten.DruckArtikel(X).InterneSubID = Rechnungsdaten.DruckArtikel(I).InterneID Then
                        ' Zero-price sub-items use their own setting, independent of the setting
                        ' for main items.
                        If My.Settings.NullPreisInfoartikelNichtdrucken = True And Rechnungsdaten.DruckArtikel(X).Preis = 0 Then
                            Rechnungsdaten.DruckArtikel(X).AngezeigtTemp = True
                            Continue For
                        End If
                        AddSteuersatzFuerBericht(Rechnungsdaten.DruckArtikel(X).Steuer, Rechnungsdaten.DruckArtikel(X).Menge, Rechnungsdaten.DruckArtikel(X).Preis)
                        Steuerindex = GetSteuerIndex(Rechnungsdaten.DruckArtikel(X).Steuer)
                        gesamt += Rechnungsdaten.DruckArtikel(X).Menge * Rechnungsdaten.DruckArtikel(X).Preis
                        Report.TextAlignment = VpeProfessional.TextAlignment.Right
                        Report.WriteBox(0, RenderHoehe, Spalte + 1, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(X).Menge.ToString)
                        If DruckFormular(G_FormularIndex).Einzelpreise = True Then
                            Report.TextAlignment = VpeProfessional.TextAlignment.Right
                            '_______________________________________________________________________________________________________________
                            '   Einzelpreis netto
                            '_______________________________________________________________________________________________________________
                            If My.Settings.NettoAufRechnung = True Then
                                Report.WriteBox(Spalte, RenderHoehe, Breite - 3, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(X).Preis / (Rechnungsdaten.DruckArtikel(X).Steuer + 100) * 100, 2))
                            Else
                                Report.WriteBox(Spalte, RenderHoehe, Breite - 3, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(X).Preis, 2))
                            End If
                            'Einzelpreis brutto
                            '_______________________________________________________________________________________________________________
                        End If
                        Report.TextAlignment = VpeProfessional.TextAlignment.Right
                        If My.Settings.NettoAufRechnung = True Then
                            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(X).Preis / (Rechnungsdaten.DruckArtikel(X).Steuer + 100) * 100 * Rechnungsdaten.DruckArtikel(X).Menge, 2))
                        Else
                            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(X).Preis * Rechnungsdaten.DruckArtikel(X).Menge, 2))
                        End If
                        If DruckFormular(G_FormularIndex).Steuerflags = True Then
                            Report.TextAlignment = VpeProfessional.TextAlignment.Right
                            Report.WriteBox(Spalte, RenderHoehe, Breite - 6, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(X).Steuer, 2) & "%")
                        End If

                        If DruckFormular(G_FormularIndex).Artikelnummern = True Then
                            Report.TextAlignment = VpeProfessional.TextAlignment.Left
                            Report.WriteBox(Spalte + 1.5, RenderHoehe, Breite, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(X).Artikelnummer)
                        End If

                        Report.TextAlignment = VpeProfessional.TextAlignment.Left
                        If DruckFormular(G_FormularIndex).ArtikelZusatztext = True And Rechnungsdaten.DruckArtikel(X).Zusatztext <> "" Then
                            'Optional für Gutscheine: Gutscheintoken ausblenden
                            If My.Settings.GutscheinAusblenden Then
                                Rechnungsdaten.DruckArtikel(X).Zusatztext = Trim(Replace(Rechnungsdaten.DruckArtikel(X).Zusatztext, "#GUTSCHEIN#", "", , , CompareMethod.Text))
                            End If
                            Report.WriteBox(Spalte + 3, RenderHoehe, Breite - 7, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(X).Artikelbezeichnung & vbNewLine & Rechnungsdaten.DruckArtikel(X).Zusatztext)
                        Else
                            Report.WriteBox(Spalte + 3, RenderHoehe, Breite - 7, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(X).Artikelbezeichnung)
                        End If
                        RenderHoehe += Report.nHeight
                        'wenn runtergesetzt wird ausgeben
                        If My.Settings.AlleReduziertenPreiseZeigen = True Then
                            ' Sub-items show only the "statt" normal price. The percentage setting
                            ' is not applied to them.
                            If Rechnungsdaten.DruckArtikel(X).Preis < Rechnungsdaten.DruckArtikel(X).Normalpreis And Rechnungsdaten.DruckArtikel(X).Normalpreis <> 0 Then
                                Report.WriteBox(Spalte + 3, RenderHoehe, Breite, VpeControl.VFREE, "statt " & FormatNumber(Rechnungsdaten.DruckArtikel(X).Normalpreis, 2))
                                RenderHoehe += Report.nHeight
                            End If
                        End If
                        'Zeilenabstand für Zusatztext evlt. erhöhen
                        If DruckFormular(G_FormularIndex).ZeilenabstandGroesser = True Then RenderHoehe += 0.1
                        Rechnungsdaten.DruckArtikel(X).AngezeigtTemp = True

                        ' The same page-break step as for main items runs after each sub-item, so
                        ' a long group can span pages.
                        If RenderHoehe > 24 Then
                            'Linie unter Artikelliste
                            RenderHoehe += 0.1
                            Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)
                            RenderHoehe += 0.1
                            SchreibeA4Footer(Report, G_FormularIndex, Rechnungsdaten)

                            Report.PageBreak()

                            RenderHoehe = 5
                            Report.TextAlignment = VpeProfessional.TextAlignment.Left
                            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Menge")
                            Report.WriteBox(Spalte + 1.5, RenderHoehe, Breite, VpeControl.VFREE, "PLU")
                            Report.WriteBox(Spalte + 3, RenderHoehe, Breite, VpeControl.VFREE, "Artikelbezeichnung")
                            Report.TextAlignment = VpeProfessional.TextAlignment.Right
                            If DruckFormular(G_FormularIndex).Einzelpreise = True Then
                                If My.Settings.NettoAufRechnung = True Then
                                    Report.WriteBox(Spalte, RenderHoehe, Breite - 3, VpeControl.VFREE, "Einzel netto")
                                Else
                                    Report.WriteBox(Spalte, RenderHoehe, Breite - 3, VpeControl.VFREE, "Einzel")
                                End If
                            End If
                            If My.Settings.NettoAufRechnung = True Then
                                Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Gesamt netto")
                            Else
                                Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Gesamt")
                            End If
                            Report.WriteBox(Spalte, RenderHoehe, Breite - 6, VpeControl.VFREE, "Steuer")
                            RenderHoehe += Report.nHeight
                            RenderHoehe += 0.1
                            Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)
                            RenderHoehe += 0.2
                        End If
                    End If
                Next
            End If
        Next
        Report.PenSize = 0
        RenderHoehe += 0.1
        ' This line closes the item table before the totals. No page-break check happens between
        ' the table and the sum.
        Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)
        RenderHoehe += 0.1

        'Summe
        '_______________________________________________________________________________________________________________
        If DruckFormular(G_FormularIndex).EndsummeGroesser = True Then
            ' A larger sum uses the middle-section font one point larger and bold. The footer font
            ' is restored after the sum lines.
            With DruckFormular(G_FormularIndex).SchriftartMittelteil
                Report.SetFont(.Name, CInt(.Size) + 1)
                Report.TextBold = True
                Report.TextItalic = False
            End With
        End If
        Report.TextAlignment = VpeProfessional.TextAlignment.Left
        ' With a cash part payment, the Zusatztextunten text moves from the sum line to the
        ' "Teilbetrag" line below.
        If Rechnungsdaten.BarTeilbetrag <> 0 Then
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Summe ") 'gesamtsumme
        Else
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Summe " & Rechnungsdaten.Zusatztextunten) 'gesamtsumme
        End If

        ' The currency code is written left-aligned at Breite-8 (12), in the same row as the
        ' right-aligned sum.
        Report.WriteBox((Breite - 8), RenderHoehe, Breite, VpeControl.VFREE, My.Settings.Waehrungskuerzel) 'waehrungskürzel
        Report.TextAlignment = VpeProfessional.TextAlignment.Right
        ' In demo mode, the sum is struck through and prefixed with "DEMO". Strike-out is switched
        ' off afterwards so later text is unaffected.
        If DemoModus = True Then
            Report.TextStrikeOut = True
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "DEMO " & FormatNumber(gesamt, 2))
        Else
            'Optional: 5-Rappen Rundung
            If My.Settings.FuenfRappenRundung Then
                Dim gesamtCORR As Double
                ' Swiss 5-rappen rounding only changes the printed sum. For example, 12.34 × 20 =
                ' 246.8 rounds to 247, and 247 / 20 = 12.35. gesamt itself stays unrounded for the
                ' lines that follow.
                gesamtCORR = RoundCorrect(gesamt * 20, 0) / 20
                Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, FormatNumber(gesamtCORR, 2))
            Else
                Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, FormatNumber(gesamt, 2))
            End If
        End If
        Report.TextStrikeOut = False

        ' A second currency amount is gesamt times the factor, printed in its own row. For
        ' example, 10.00 with factor 1.5 prints "(XX 15.00)", where XX stands for the configured
        ' currency code. A factor of 0 suppresses the row.
        If My.Settings.Zweitwaehrungaktiv And My.Settings.ZweitwaehrungFaktor <> 0 Then
            Dim teilbetrag As Double = gesamt * My.Settings.ZweitwaehrungFaktor
            RenderHoehe += Report.nHeight
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "(" & My.Settings.ZweitwaehrungKuerzel & " " & FormatNumber(teilbetrag, 2) & ")") 'gesamtsumme
        End If
        RenderHoehe += Report.nHeight
        RenderHoehe += 0.05
        If DruckFormular(G_FormularIndex).EndsummeGroesser = True Then
            With DruckFormular(G_FormularIndex).SchriftartFuss
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
        End If
        If NachdruckInfo <> "" Then
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Nachdruck-Zusatzinfo: " & NachdruckInfo)
            RenderHoehe += Report.nHeight
        End If
        ' With a cash part payment, the remainder is gesamt minus the cash part. For example,
        ' total 50.00 with 20.00 cash prints 30.00 for the other payment type and 20.00 as cash.
        If Rechnungsdaten.BarTeilbetrag <> 0 Then
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Teilbetrag " & Rechnungsdaten.Zusatztextunten & ":")
            Report.TextAlignment = VpeProfessional.TextAlignment.Right
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, FormatNumber(gesamt - Rechnungsdaten.BarTeilbetrag, 2))
            RenderHoehe += Report.nHeight
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Teilbetrag bar:")
            Report.TextAlignment = VpeProfessional.TextAlignment.Right
            Report.WriteBox(Spalte + 4, RenderHoehe, Breite, VpeControl.VFREE, FormatNumber(Rechnungsdaten.BarTeilbetrag, 2))
            RenderHoehe += Report.nHeight
            RenderHoehe += 0.2
        End If
        RenderHoehe += 0.1
        ' Two rules 0.15 apart form a double line under the totals.
        Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)
        RenderHoehe += 0.05
        RenderHoehe += 0.1
        Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)

        'Steuer
        RenderHoehe += 0.1
        ' One row is printed for each filled tax rate slot from 1 to 100, showing rate, net
        ' amount, tax, and gross amount as net plus tax. The page check runs before each row, but
        ' no header is repeated after a break here.
        If DruckFormular(G_FormularIndex).Steuer = True Then
            For I = 1 To 100
                If SteuersatzSammlung(I).Bezeichnung <> "" Then
                    If RenderHoehe > 24 Then
                        SchreibeA4Footer(Report, G_FormularIndex, Rechnungsdaten)

                        Report.PageBreak()
                        RenderHoehe = 5
                    End If
                    Report.TextAlignment = VpeProfessional.TextAlignment.Left
                    Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, SteuersatzSammlung(I).SteuersatzProzent.ToString & "% MwSt von")
                    Report.TextAlignment = VpeProfessional.TextAlignment.Right
                    Report.WriteBox(Spalte + 3, RenderHoehe, Spalte + 5.5, VpeControl.VFREE, FormatNumber(SteuersatzSammlung(I).Netto, 2) & " =")
                    Report.WriteBox(Spalte + 5, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, FormatNumber(SteuersatzSammlung(I).Steuerhoehe, 2))
                    Report.WriteBox(Spalte + 8, RenderHoehe, Spalte + 10.5, VpeControl.VFREE, "brutto " & SteuersatzSammlung(I).SteuersatzProzent.ToString & "%:")
                    Report.WriteBox(Spalte + 10.5, RenderHoehe, Spalte + 12.7, VpeControl.VFREE, FormatNumber(SteuersatzSammlung(I).Steuerhoehe + SteuersatzSammlung(I).Netto, 2))
                    RenderHoehe += Report.nHeight
                End If
            Next
            RenderHoehe += 0.2
        End If

        ' Amount given and change are printed only when an amount was given. Both are
        ' right-aligned to Spalte+7.2.
        If Rechnungsdaten.Gegeben <> 0 Then
            If RenderHoehe > 24 Then
                SchreibeA4Footer(Report, G_FormularIndex, Rechnungsdaten)

                Report.PageBreak()
                RenderHoehe = 5
            End If
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Gegeben " & Rechnungsdaten.Zahlart)
            Report.TextAlignment = VpeProfessional.TextAlignment.Right
            Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, FormatNumber(Rechnungsdaten.Gegeben, 2))
            RenderHoehe += Report.nHeight
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, "Rückgeld")
            Report.TextAlignment = VpeProfessional.TextAlignment.Right
            Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, FormatNumber(Rechnungsdaten.Rueckgeld, 2))
            RenderHoehe += Report.nHeight
            RenderHoehe += 0.2
        End If
        ' The QR payment code routine draws its own block and returns the new cursor height. It
        ' receives the unrounded gesamt.
        If Zahlungsarten(GlobalerZahlungsartIndex).Zahlungsterminal = "Zahlen mit Code (QR-Code)" Then
            RenderHoehe = DruckeZahlCode(Report, RenderHoehe, Rechnungsdaten.Rechnungsnummer, gesamt, G_FormularIndex, 7.2)
        End If
        ' This flag may have been set at the top of this sub for ZVT payments. The card data text
        ' is printed only when card data exists; the configured extra text goes above it after a
        ' blank line.
        If DruckFormular(G_FormularIndex).Zahlungsterminal = True Then
            If RenderHoehe > 24 Then
                SchreibeA4Footer(Report, G_FormularIndex, Rechnungsdaten)

                Report.PageBreak()
                RenderHoehe = 5
            End If
            If Rechnungsdaten.KartenDatenBankomatKredit <> "" Then
                Report.TextAlignment = VpeProfessional.TextAlignment.Left
                If ZVTKonfigDaten(1).Zusatztext <> "" Then
                    Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, ZVTKonfigDaten(1).Zusatztext & vbNewLine & vbNewLine & Rechnungsdaten.KartenDatenBankomatKredit)
                Else
                    Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, Rechnungsdaten.KartenDatenBankomatKredit)
                End If
                RenderHoehe += Report.nHeight
                RenderHoehe += 0.2
            End If
        End If

        'Treuegeschänke
        If DruckFormular(G_FormularIndex).DebitKredit = True And KundenInfo.KarteAktiv = True Then
            ' The loyalty block needs both the form option and an active customer card. It starts
            ' on a new page if the cursor is already past 24.
            If RenderHoehe > 24 Then
                SchreibeA4Footer(Report, G_FormularIndex, Rechnungsdaten)

                Report.PageBreak()
                RenderHoehe = 5
            End If
            RenderHoehe += 0.3
            RenderHoehe += 0.1
            Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)
            RenderHoehe += 0.1
            RenderHoehe += 0.05
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, "Kartennummer")
            Report.TextAlignment = VpeProfessional.TextAlignment.Right
            Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, KundenInfo.Kartennummer)
            RenderHoehe += Report.nHeight
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            ' Point values come from the module-level DruckDaten, not from Rechnungsdaten. For
            ' example, 100 old and 120 new points show a gain of 20.
            Dim Neupunkte As Double = DruckDaten.PunkteNeu - DruckDaten.PunkteAlt
            ' Point rows appear only when a points-per-amount rate is set and the points system is
            ' active.
            If KundenInfo.EinPunktProXEuro <> 0 And KundenInfo.PunkteSystemAktiv = True Then
                Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, "Punkte bisher")
                Report.TextAlignment = VpeProfessional.TextAlignment.Right
                Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, FormatNumber(DruckDaten.PunkteAlt, 0))
                RenderHoehe += Report.nHeight
                Report.TextAlignment = VpeProfessional.TextAlignment.Left
                Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, "Punktezuwachs")
                Report.TextAlignment = VpeProfessional.TextAlignment.Right
                Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, FormatNumber(Neupunkte, 0))
                RenderHoehe += Report.nHeight
                Report.TextAlignment = VpeProfessional.TextAlignment.Left
                Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, "Punktestand neu")
                Report.TextAlignment = VpeProfessional.TextAlignment.Right
                Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, FormatNumber(DruckDaten.PunkteNeu, 0))
                RenderHoehe += Report.nHeight
            End If
            ' The card balance row appears for debit or credit cards alike, labelled with the
            ' currency code.
            If KundenInfo.Debit Or KundenInfo.Kredit Then
                Report.TextAlignment = VpeProfessional.TextAlignment.Left
                Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, "Guthaben Kundenkarte " & My.Settings.Waehrungskuerzel)
                Report.TextAlignment = VpeProfessional.TextAlignment.Right
                Report.WriteBox(Spalte, RenderHoehe, Spalte + 7.2, VpeControl.VFREE, FormatNumber(KundenInfo.Kontostand, 2))
                RenderHoehe += Report.nHeight
            End If
            RenderHoehe += 0.05

            RenderHoehe += 0.1
            Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)
            RenderHoehe += 0.1
            RenderHoehe += 0.2
        End If

        'Bewirtungstext
        If DruckFormular(G_FormularIndex).Bewirtungstext = True Then
            ' Each optional text block repeats the page check, a rule and the footer font before
            ' writing its rich text. Hospitality uses text slot 3.
            If RenderHoehe > 24 Then
                SchreibeA4Footer(Report, G_FormularIndex, Rechnungsdaten)

                Report.PageBreak()
                RenderHoehe = 5
            End If
            RenderHoehe += 0.1
            Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)
            RenderHoehe += 0.1
            With DruckFormular(G_FormularIndex).SchriftartFuss
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, RTFTexteFuerRechnungen(3))
            RenderHoehe += Report.nHeight
        End If


        'Zimmerbuchung------------------------------------------------------------------------------------
        If DruckFormular(G_FormularIndex).Zimmerbuchunstext = True Then
            If RenderHoehe > 24 Then
                SchreibeA4Footer(Report, G_FormularIndex, Rechnungsdaten)

                Report.PageBreak()
                RenderHoehe = 5
            End If
            RenderHoehe += 0.1
            Report.Line(Spalte, RenderHoehe, Breite, RenderHoehe)
            RenderHoehe += 0.1
            With DruckFormular(G_FormularIndex).SchriftartFuss
                Report.SetFont(.Name, CInt(.Size))
                Report.TextBold = .Bold
                Report.TextItalic = .Italic
            End With
            Report.TextAlignment = VpeProfessional.TextAlignment.Left
            ' The room booking text comes from text slot 2, after the same page check and rule as
            ' above.
            Report.WriteBox(Spalte, RenderHoehe, Breite, VpeControl.VFREE, RTFTexteFuerRechnungen(2))
            RenderHoehe += Report.nHeight
        End If

        'EFSTA TRAC
        If EFSTA_TRAC_Link <> "" And My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 0 Then 'RKSV EFSTA TRA
            ' This block runs only for EFSTA with country 0 and a stored TRAC link. It shows
            ' either a QR code of the TRAC code, or, if configured, a Code128 barcode of the link
            ' 6.7 wide.
            If My.Settings.EFSTA_QRCode = True Then
                Report.QRCode(Spalte, RenderHoehe, Spalte + My.Settings.QRCodeSize, RenderHoehe + My.Settings.QRCodeSize, EFSTA_TRAC_Code)
                RenderHoehe += Report.nHeight
            Else
                If My.Settings.FiskalnummerAlsBarcode Then
                    RenderHoehe += 0.2
                    Report.BarcodeAlignment = VpeProfessional.BarcodeAlignment.Center
                    'Default Barcodetype is Code39
                    Report.Barcode(Spalte, RenderHoehe, Spalte + 6.7, RenderHoehe + 1.5, IdealSoftware.VpeProfessional.BarcodeType.Code128,
                                                   EFSTA_TRAC_Link, "")
                    RenderHoehe += Report.nHeight
                    RenderHoehe += 0.2
                End If
            End If
            ' When the label reports a failed security device, that label replaces the link text.
            ' Otherwise the link text is printed only in QR mode.
            If EFSTA_TRAC_Label = "Sicherheitseinrichtung ausgefallen" Then
                Report.TextAlignment = VpeProfessional.TextAlignment.Left
                Report.WriteBox(Spalte, RenderHoehe, 19, VpeControl.VFREE, "Sicherheitseinrichtung ausgefallen")
                RenderHoehe += Report.nHeight
            Else
                If My.Settings.EFSTA_QRCode = True Then
                    Report.TextAlignment = VpeProfessional.TextAlignment.Left
                    Report.WriteBox(Spalte, RenderHoehe, 19, VpeControl.VFREE, EFSTA_TRAC_Link)
                    RenderHoehe += Report.nHeight
                End If
            End If
        End If

        'finanzverwaltung Deutschland
        If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then
            ' For EFSTA country 2, up to 10 label/value pairs from the first transaction slot are
            ' joined. A pair is kept if either part is non-empty, and each pair is trimmed so a
            ' missing label leaves no leading blank.
            Dim fiskaltext As String = ""
            If My.Settings.EFSTAD_CompactBon Then
                For T = 1 To 10
                    ' The compact form puts all pairs on one line separated by " | ".
                    If EFSTA_D_TRA(1).Tag_Label(T) <> "" Or EFSTA_D_TRA(1).Tag_Value(T) <> "" Then fiskaltext &= Trim(EFSTA_D_TRA(1).Tag_Label(T) & " " & EFSTA_D_TRA(1).Tag_Value(T)) & " | "
                Next
                ' The trailing " | " is cut off. For example, "A 1 | B 2 | " becomes "A 1 | B 2".
                ' The length check avoids a negative length for an empty text.
                If fiskaltext.Length > 3 Then fiskaltext = Microsoft.VisualBasic.Left(fiskaltext, fiskaltext.Length - 3)
            Else
                For T = 1 To 10
                    If EFSTA_D_TRA(1).Tag_Label(T) <> "" Or EFSTA_D_TRA(1).Tag_Value(T) <> "" Then fiskaltext &= Trim(EFSTA_D_TRA(1).Tag_Label(T) & " " & EFSTA_D_TRA(1).Tag_Value(T)) & vbNewLine
                Next
            End If
            'qrcode für Finanzverwaltung
            If My.Settings.EFSTAD_DruckeQR = True And EFSTA_D_TRA(1).Code <> "" Then
                ' This QR code is one unit larger on each side than the Austrian one and is drawn
                ' only when a code exists.
                Report.QRCode(Spalte, RenderHoehe, Spalte + My.Settings.QRCodeSize + 1, RenderHoehe + My.Settings.QRCodeSize + 1, EFSTA_D_TRA(1).Code)
                RenderHoehe += Report.nHeight
            End If
            If My.Settings.EFSTAD_Fiscaltext = True Then
                If My.Settings.EFSTAD_CompactBon Then
                    ' The compact text is written two points smaller, and the size is raised by
                    ' two again afterwards. For example, 9 becomes 7 and then 9 again.
                    Report.SetFont(Report.Font.Name, CInt(Report.Font.Size - 2))
                End If

                Report.TextAlignment = VpeProfessional.TextAlignment.Left
                Report.WriteBox(Spalte, RenderHoehe, 19, VpeControl.VFREE, fiskaltext)
                RenderHoehe += Report.nHeight
                If My.Settings.EFSTAD_CompactBon Then
                    Report.SetFont(Report.Font.Name, CInt(Report.Font.Size + 2))
                End If
            End If
        End If

        ' The flag is True only during the final footer call and is reset right after, so every
        ' footer written at a page break runs with it False.
        IstLetzteSeite = True

        SchreibeA4Footer(Report, G_FormularIndex, Rechnungsdaten)

        IstLetzteSeite = False

    End Sub


End Module
