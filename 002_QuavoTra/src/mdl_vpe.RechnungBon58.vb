' Lays out a narrow till receipt on a VpeControl by stacking blocks from top to bottom: logo and
' header, customer and booking data, the item lines with their sub-items, totals, tax lines,
' tendered amount, payment-terminal text, loyalty-card data, barcode, footer texts and fiscal
' data. RenderHoehe is the vertical cursor and is shared outside the sub. Each block writes at the
' cursor and then advances it by Report.nHeight, the height of the object just placed, plus a gap.
' At the end, the page height is set to the cursor. Option Compare Text makes plain string
' comparisons here case-insensitive, including the printer-name, form-name and fiscal-label
' matches.
Option Compare Text

Imports System.Drawing.Printing
Imports IDEALSoftware.VpeProfessional
Imports System.Net.Mail
Imports System.Math
Imports System.Drawing
Imports System.Data.SqlClient
Imports System.Web
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.IO.Compression

Partial Module mdl_vpe

''' <summary>
''' Formular is matched against the form table by its first 12 characters, and Drucker against
''' DruckerHardware names. The offsets shift the whole page. Right-hand x values passed to WriteBox,
''' Line and Picture are edge coordinates, not widths, so 4.8 is the right edge of the text column.
''' </summary>
Public Sub GeneriereRechnungsdruckBON58(ByVal Report As VpeControl, ByVal Formular As String, ByVal LinkerOffset As Double, ByVal ObererOffset As Double, ByVal Rechnungsdaten As DruckStructure, ByVal Drucker As String)
	'Diese Routine dient als Test für einen neuen Algorithmus für Rechnungsdruck
	Dim Format As Integer = 0
	Dim i As Integer
	' The cursor is not local, so it must be reset here. Otherwise each receipt would start below
	' where the previous one ended.
	RenderHoehe = 0
	Report.PenSize = 0
	Report.SetPrintOffset(LinkerOffset, ObererOffset)
	Dim Druckerindex As Integer

	' Slots 0 to 255 are searched. If no name matches, Druckerindex keeps its default of 0, and
	' slot 0's clamp-strip values are used at the top and bottom.
	For i = 0 To 255
		If DruckerHardware(i).Druckername = Drucker Then
			Druckerindex = i
			Exit For
		End If
	Next

	' The printer's top clamp strip is skipped before any content. For example, KlemmleisteOben
	' 0.5 puts the first block at 0.6.
	Dim Klemmleiste = DruckerHardware(Druckerindex).KlemmleisteOben
	RenderHoehe += Klemmleiste + 0.1

	'Formularnummer suchen
	For w = 1 To 30
		' Only slots 1 to 30 are checked. If nothing matches, Format stays 0, which the next check
		' treats as an invalid form.
		If DruckFormular(w).Bezeichnung = Microsoft.VisualBasic.Left(Formular, 12) Then
			Format = w
			Exit For
		End If
	Next

	' This exit happens after the cursor has already moved and before PageHeight is set.
	If Format = 0 Then
		MsgBox("Der Druckroutine wurde kein gültiges Formular übergeben")
		Exit Sub
	End If

	' This writes into the shared form entry, so after one ZVT payment with register printing, the
	' terminal block stays switched on for that form in later calls too.
	If ZVTKonfigDaten(1).Kassedruck = 1 And Zahlungsarten(GlobalerZahlungsartIndex).Zahlungsterminal = "ZVT-Protokoll" Then
		DruckFormular(Format).Zahlungsterminal = True

		' The warning is only shown while the layout form is not visible, and only when the
		' payment type prints fewer than two copies.
		If Zahlungsarten(GlobalerZahlungsartIndex).Exemplare < 2 And Not frm_Rechnungslayout.Visible Then
			MessageboxSelf("Aktivieren Sie bei Kartenzahlung mit Belegdruck an der Kasse mehr als einen Beleg um auch einen Kundenbeleg zu erhalten!", "mind. 2 Belege empfohlen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End If

	End If

	'Logo drucken
	If Not DruckFormular(Format).Logo = "" Then
		' Each logo size is centred on x = 2.4: 0 spans 0–4.8, 1 spans 0.8–4.0 and 2 spans
		' 1.6–3.2. VFREE lets the picture's height follow its content. Any other value draws
		' nothing, yet the cursor still moves by the height of the previous object.
		Select Case DruckFormular(Format).Logogroesse
			Case 0
				Report.Picture(0, RenderHoehe, 4.8, VpeControl.VFREE, DruckFormular(Format).Logo)
			Case 1
				Report.Picture(0.8, RenderHoehe, 4.0, VpeControl.VFREE, DruckFormular(Format).Logo)
			Case 2
				Report.Picture(1.6, RenderHoehe, 3.2, VpeControl.VFREE, DruckFormular(Format).Logo)
		End Select
		RenderHoehe = RenderHoehe + Report.nHeight
		RenderHoehe += 0.2
	End If

	'Kopftext
	If DruckFormular(Format).Kopftext = True Then
		' VPE keeps font settings between calls on Report, so each block sets the full font it
		' needs.
		With DruckFormular(Format).SchriftartKopf
			Report.SetFont(.Name, .Size)
			Report.TextBold = .Bold
			Report.TextItalic = .Italic
		End With
		Report.TextAlignment = TextAlignment.Center
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, RTFTexteFuerRechnungen(RTFTXTRechnung.Kopftext))
		RenderHoehe = RenderHoehe + Report.nHeight
		RenderHoehe += 0.2
	End If

	'Adresse Kunde und Zimmerbuchung
	With DruckFormular(Format).SchriftartMittelteil
		' The middle-section font set here stays active for the customer, duplicate and booking
		' blocks until one of them changes it.
		Report.SetFont(.Name, .Size)
		Report.TextBold = .Bold
		Report.TextItalic = .Italic
	End With
	Report.TextAlignment = TextAlignment.Left

	If DruckFormular(Format).Kundenadresse = True Then
		If Not Rechnungsdaten.Kundennummer = "" Then
			' LadeKundenDatenbank fills KundenInfo. The loyalty-card block further down reads
			' KundenInfo too, so when this branch is skipped, that block sees whatever KundenInfo
			' last held.
			LadeKundenDatenbank(Rechnungsdaten.Kundennummer, "", "")

			Report.TextAlignment = TextAlignment.Left
			RenderHoehe += 0.4
			Report.TextUnderline = True
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Rechnungsempfänger:")
			Report.TextUnderline = False
			RenderHoehe = RenderHoehe + Report.nHeight

			' The inner Trim removes the gap left by an empty title, and the outer one the gap
			' left by an empty salutation. For example, Anrede "Herr", an empty Titel, and a first
			' and last name give "Herr" followed by the two names with single spaces. An empty
			' Firma still leaves an empty first line.
			Dim TempKundeninfo = KundenInfo.Firma & vbCrLf & Trim(KundenInfo.Anrede & " " & Trim(KundenInfo.Titel & " " & KundenInfo.Vorname & " " & KundenInfo.Nachname)) & vbCrLf & KundenInfo.Adresse & vbCrLf & KundenInfo.Plz & " " & KundenInfo.Ort & vbCrLf & KundenInfo.Land

			If My.Settings.TelefonAufA4 Then
				' Trim only cuts the ends, so empty fields in the middle of this line leave double
				' spaces.
				TempKundeninfo &= vbCrLf & Trim(KundenInfo.Telefon1 & " " & KundenInfo.Telefon2 & " " & KundenInfo.UID & " " & KundenInfo.Email)
			End If

			If My.Settings.Kundenfreifeld Then
				TempKundeninfo &= vbCrLf & Trim(KundenInfo.Freifeld)
			End If

			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, TempKundeninfo)

			RenderHoehe = RenderHoehe + Report.nHeight
			RenderHoehe += 0.4
		End If
	End If

	' The duplicate marker is printed at size 20 in the middle font. Afterwards the form's own
	' size is restored for the following blocks.
	If Rechnungskopie Then
		With DruckFormular(Format).SchriftartMittelteil
			Report.SetFont(.Name, 20)
			Report.TextBold = .Bold
			Report.TextItalic = .Italic
		End With
		RenderHoehe += 0.4
		Report.TextAlignment = TextAlignment.Center
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "DUPLIKAT")
		RenderHoehe = RenderHoehe + Report.nHeight + 0.4
		With DruckFormular(Format).SchriftartMittelteil
			Report.SetFont(.Name, .Size)
			Report.TextBold = .Bold
			Report.TextItalic = .Italic
		End With
	End If

	' The room block is skipped when the payment type is an info print. Because VPE draws a frame
	' around a WriteBox when the pen is wider than zero, PenSize is set to 0.05 only around the
	' room number and then set back to 0.
	If Not Rechnungsdaten.ZimmerBuchungsNummer = "" And Not Zahlungsarten(GlobalerZahlungsartIndex).Infoprint Then
		RenderHoehe += 0.6
		Report.TextAlignment = TextAlignment.Center
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Zimmerbuchung: " & Rechnungsdaten.ZimmerGast & " (" & Rechnungsdaten.ZimmerBuchungsNummer & ")")
		RenderHoehe = RenderHoehe + Report.nHeight + 0.2
		With DruckFormular(Format).SchriftartKopf
			Report.SetFont(.Name, .Size)
			Report.TextBold = True
		End With
		Report.PenSize = 0.05
		Report.TextAlignment = TextAlignment.Center
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Zimmer: " & Rechnungsdaten.Zimmernummer)
		RenderHoehe = RenderHoehe + Report.nHeight + 0.3
		Report.PenSize = 0
		RenderHoehe += 0.2
	End If

	'Ausgabenummer
	If PDASync = False Or (PDASync = True And My.Settings.XPLOREKeineAusgabenummern = False) Then
		If DruckFormular(Format).AusgabenummerDrucken And Rechnungsdaten.Ausgabenummer <> 0 Then
			If Not Rechnungsdaten.Rechnungsnummer = 698547 Then ExportiereAusgabenummer(Rechnungsdaten.Ausgabenummer.ToString())
			RenderHoehe += 0.4
			Report.TextAlignment = TextAlignment.Center
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, My.Settings.AusgabenummerPrefix)
			RenderHoehe = RenderHoehe + Report.nHeight + 0.3
			With DruckFormular(Format).SchriftartKopf
				' The number is drawn at the header size plus 10 points and framed by the 0.05
				' pen. CInt rounds a fractional font size first.
				Report.SetFont(.Name, CInt(.Size) + 10)
				Report.TextBold = True
			End With
			Report.PenSize = 0.05
			Report.TextAlignment = TextAlignment.Center
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, Rechnungsdaten.Ausgabenummer.ToString())
			RenderHoehe = RenderHoehe + Report.nHeight + 0.3
			Report.PenSize = 0
			RenderHoehe += 0.2
		End If
	End If

	' The header font may still be active and bold from the room or output-number block, so the
	' middle font is restored before the detail lines.
	With DruckFormular(Format).SchriftartMittelteil
		Report.SetFont(.Name, .Size)
		Report.TextBold = .Bold
		Report.TextItalic = .Italic
	End With
	Report.TextAlignment = TextAlignment.Left

	If DruckFormular(Format).Datum = True Then
		' The date and time use the current culture's short formats.
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Datum: " & Rechnungsdaten.Datum.ToShortDateString & " / " & Rechnungsdaten.Datum.ToShortTimeString)
		RenderHoehe = RenderHoehe + Report.nHeight
	End If

	If DruckFormular(Format).Tischnummer = True Then
		Dim Sitzplatz As String = ""

		' A seat of -1 means no seat. Otherwise "/seat" is appended, so table 12 with seat 3
		' prints "Tisch: 12/3".
		If Not Rechnungsdaten.Sitzplatz = -1 Then
			Sitzplatz = "/" & Rechnungsdaten.Sitzplatz.ToString()
		End If

		Dim Tischnummer As String

		' Tischliste is indexed directly by the table number. The screen name takes precedence
		' over the plain number.
		If Not Tischliste(Rechnungsdaten.Tischnummer).NameBildschirm = "" Then
			Tischnummer = Tischliste(Rechnungsdaten.Tischnummer).NameBildschirm
		Else
			Tischnummer = Rechnungsdaten.Tischnummer.ToString()
		End If

		' With the cloakroom setting on, only the name or number is printed, without the "Tisch:"
		' label and without the seat.
		If My.Settings.Garderobentextandrucken Then
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, Tischnummer)
		Else
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Tisch: " & Tischnummer & Sitzplatz)
		End If

		RenderHoehe = RenderHoehe + Report.nHeight
	End If

	If DruckFormular(Format).Belegnummer = True Then
		' A receipt number of 0 prints only the prefix.
		If Rechnungsdaten.Rechnungsnummer = 0 Then
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, Rechnungsdaten.RechnungsPrefix)
		Else
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, Rechnungsdaten.RechnungsPrefix & " " & Rechnungsdaten.Rechnungsnummer.ToString())
		End If

		RenderHoehe = RenderHoehe + Report.nHeight
	End If

	RenderHoehe += 0.1
	Report.Line(0.0, RenderHoehe, 4.8, RenderHoehe)
	RenderHoehe += 0.1

	'Steuersätze initialisieren
	ReDim SteuersatzSammlung(100)

	' Netto collects Menge × Preis for every line that is actually printed, main items and
	' sub-items alike. It becomes the printed total and feeds the second-currency line, the
	' partial-payment split and the payment code. The ReDim above empties SteuersatzSammlung so
	' that AddSteuersatzFuerBericht starts from scratch for this receipt.
	Dim Netto As Double = 0.0
	Dim SteuersatzIndex = 0
	Dim Groessenzugabe As Double = 0

	' Each font point above 8 widens the quantity column by 0.1. For example, size 10 gives 0.2,
	' so quantities span 0–0.8 and item text starts at 0.8.
	If DruckFormular(Format).SchriftartMittelteil.Size > 8 Then
		Groessenzugabe = (DruckFormular(Format).SchriftartMittelteil.Size - 8) / 10
	End If

	If DruckFormular(Format).ZeilenabstandGroesser Then
		RenderHoehe += 0.1
	End If

	Report.PenSize = 0

	'Positionen ausgeben
	For i = 1 To 1000
		' AngezeigtTemp marks lines that have already been printed, so that sub-items printed
		' under their parent are not printed again at their own index. Resetting all 1000 slots
		' first keeps flags from an earlier run on the same data from hiding lines.
		Rechnungsdaten.DruckArtikel(i).AngezeigtTemp = False
	Next

	Dim Artikelnummer As String
	Dim Zusatztext As String

	For i = 1 To 1000
		' Slots 1 to 1000 are visited in order. Empty names and already printed lines are skipped.
		If Not Rechnungsdaten.DruckArtikel(i).Artikelbezeichnung = "" And Rechnungsdaten.DruckArtikel(i).AngezeigtTemp = False Then

			'Bei aktiver Einstellung werden Nullpreisartikel ausgeblendet
			If My.Settings.NullPreisArtikelNichtdrucken And Rechnungsdaten.DruckArtikel(i).Preis = 0 Then
				' A hidden zero-price item never searches for its children, so its sub-items stay
				' unflagged and are printed later at their own index as ordinary lines.
				Rechnungsdaten.DruckArtikel(i).AngezeigtTemp = True
			Else
				'Hauptartikel

				SteuersatzIndex = GetSteuerIndex(Rechnungsdaten.DruckArtikel(i).Steuer)
				' Every printed line passes its rate, quantity and unit price to
				' AddSteuersatzFuerBericht. The entries this builds in SteuersatzSammlung are what
				' the tax section prints after the totals.
				AddSteuersatzFuerBericht(Rechnungsdaten.DruckArtikel(i).Steuer, Rechnungsdaten.DruckArtikel(i).Menge, Rechnungsdaten.DruckArtikel(i).Preis)
				Netto += Rechnungsdaten.DruckArtikel(i).Menge * Rechnungsdaten.DruckArtikel(i).Preis

				Report.TextAlignment = TextAlignment.Center
				Dim Text = ""

				' A quantity string longer than three characters, such as "1000" or "12,5", does
				' not fit the narrow column. The column then gets a blank, and the quantity moves
				' to the top of the item text as "qty x" followed by a line break. The unit price
				' is added there only when Einzelpreise is off.
				If Rechnungsdaten.DruckArtikel(i).Menge.ToString().Length > 3 Then
					If DruckFormular(Format).Einzelpreise Then
						Text = Rechnungsdaten.DruckArtikel(i).Menge.ToString() & " x " & vbCrLf
					Else
						Text = Rechnungsdaten.DruckArtikel(i).Menge.ToString() & " x " & FormatNumber(Rechnungsdaten.DruckArtikel(i).Preis, 2) & vbCrLf
					End If

					Report.WriteBox(0.0, RenderHoehe, 0.6 + Groessenzugabe, VpeControl.VFREE, " ")
				Else
					Report.WriteBox(0.0, RenderHoehe, 0.6 + Groessenzugabe, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(i).Menge.ToString())
				End If

				Report.TextAlignment = TextAlignment.Right

				If Not Rechnungsdaten.DruckArtikel(i).Preis = 0 Then
					' The line total is right-aligned against 4.8. Lines with a price of 0 show no
					' amount at all.
					Report.WriteBox(1.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(i).Preis * Rechnungsdaten.DruckArtikel(i).Menge, 2))
				End If

				' The marker is removed case-insensitively and written back into the array, so
				' later readers of this item also see the text without it.
				If My.Settings.GutscheinAusblenden Then Rechnungsdaten.DruckArtikel(i).Zusatztext = Trim(Replace(Rechnungsdaten.DruckArtikel(i).Zusatztext, "#GUTSCHEIN#", "", , , CompareMethod.Text))

				' When enabled, the article number gets its own line above the name, and the
				' additional text goes on a line below it.
				If DruckFormular(Format).Artikelnummern Then
					Artikelnummer = Rechnungsdaten.DruckArtikel(i).Artikelnummer & vbCrLf
				Else
					Artikelnummer = ""
				End If

				If DruckFormular(Format).ArtikelZusatztext Then
					Zusatztext = vbCrLf & Rechnungsdaten.DruckArtikel(i).Zusatztext
				Else
					Zusatztext = ""
				End If

				Report.TextAlignment = TextAlignment.Left

				' On info receipts, the counting option adds one "O " per unit as boxes to tick.
				' CInt rounds the quantity, so 3 gives "O O O ", 2.5 gives two, and 0 or a
				' negative quantity gives none.
				If My.Settings.ZaehlfunktionInfobeleg And Zahlungsarten(GlobalerZahlungsartIndex).Infoprint Then
					Zusatztext = Zusatztext & vbCrLf

					For k = 1 To CInt(Rechnungsdaten.DruckArtikel(i).Menge)
						Zusatztext = Zusatztext & "O "
					Next
				End If

				Report.WriteBox(0.6 + Groessenzugabe, RenderHoehe, 3.8, VpeControl.VFREE, Text & Artikelnummer & Rechnungsdaten.DruckArtikel(i).Artikelbezeichnung & Zusatztext)

				' After this WriteBox, nHeight is the height of the description box. The quantity
				' and price boxes on the same row do not move the cursor.
				RenderHoehe = RenderHoehe + Report.nHeight
				If DruckFormular(Format).ZeilenabstandGroesser Then
					RenderHoehe += 0.1
				End If
				Rechnungsdaten.DruckArtikel(i).AngezeigtTemp = True

				'Untergeordnete Posten suchen

				For j = 1 To 1000
					If Not Rechnungsdaten.DruckArtikel(j).Artikelbezeichnung = "" And Rechnungsdaten.DruckArtikel(j).AngezeigtTemp = False And Rechnungsdaten.DruckArtikel(j).InterneSubID = Rechnungsdaten.DruckArtikel(i).InterneID Then

						' Zero-price sub-items have their own hide setting, separate from the one
						' for main items.
						If My.Settings.NullPreisInfoartikelNichtdrucken And Rechnungsdaten.DruckArtikel(j).Preis = 0 Then
							Rechnungsdaten.DruckArtikel(j).AngezeigtTemp = True
						Else
							AddSteuersatzFuerBericht(Rechnungsdaten.DruckArtikel(j).Steuer, Rechnungsdaten.DruckArtikel(j).Menge, Rechnungsdaten.DruckArtikel(j).Preis)
							SteuersatzIndex = GetSteuerIndex(Rechnungsdaten.DruckArtikel(j).Steuer)
							Netto += Rechnungsdaten.DruckArtikel(j).Menge * Rechnungsdaten.DruckArtikel(j).Preis

							Report.TextAlignment = TextAlignment.Center
							Text = ""

							If Rechnungsdaten.DruckArtikel(j).Menge.ToString().Length > 3 Then
								If DruckFormular(Format).Einzelpreise Then
									Text = Rechnungsdaten.DruckArtikel(j).Menge.ToString() & " x " & vbCrLf
								Else
									Text = Rechnungsdaten.DruckArtikel(j).Menge.ToString() & " x " & FormatNumber(Rechnungsdaten.DruckArtikel(j).Preis, 2) & vbCrLf
								End If

								Report.WriteBox(0.0, RenderHoehe, 0.6 + Groessenzugabe, VpeControl.VFREE, " ")
							Else
								Report.WriteBox(0.0, RenderHoehe, 0.6 + Groessenzugabe, VpeControl.VFREE, Rechnungsdaten.DruckArtikel(j).Menge.ToString())
							End If

							Report.TextAlignment = TextAlignment.Right

							If Not Rechnungsdaten.DruckArtikel(j).Preis = 0 Then
								Report.WriteBox(1.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(Rechnungsdaten.DruckArtikel(j).Preis * Rechnungsdaten.DruckArtikel(j).Menge, 2))
							End If

							If My.Settings.GutscheinAusblenden Then Rechnungsdaten.DruckArtikel(j).Zusatztext = Trim(Replace(Rechnungsdaten.DruckArtikel(j).Zusatztext, "#GUTSCHEIN#", "", , , CompareMethod.Text))

							If DruckFormular(Format).Artikelnummern Then
								Artikelnummer = Rechnungsdaten.DruckArtikel(j).Artikelnummer & vbCrLf
							Else
								Artikelnummer = ""
							End If

							If DruckFormular(Format).ArtikelZusatztext Then
								Zusatztext = vbCrLf & Rechnungsdaten.DruckArtikel(j).Zusatztext
							Else
								Zusatztext = ""
							End If

							Report.TextAlignment = TextAlignment.Left
							' The " - " prefix marks the line as belonging to the main item above
							' it. The quantity and price layout is the same as for main items.
							Report.WriteBox(0.6 + Groessenzugabe, RenderHoehe, 3.8, VpeControl.VFREE, " - " & Text & Artikelnummer & Rechnungsdaten.DruckArtikel(j).Artikelbezeichnung & Zusatztext)
							RenderHoehe = RenderHoehe + Report.nHeight

							If DruckFormular(Format).ZeilenabstandGroesser Then
								RenderHoehe += 0.1
							End If

							Rechnungsdaten.DruckArtikel(j).AngezeigtTemp = True
						End If
					End If
				Next
			End If
		End If
	Next

	Report.PenSize = 0
	RenderHoehe += 0.1
	Report.Line(0.0, RenderHoehe, 5.6, RenderHoehe)
	RenderHoehe += 0.1
	Report.TextAlignment = TextAlignment.Left

	' When part of the amount was paid in cash, the total is labelled "Summe", and Zusatztextunten
	' moves into the partial-amount line below. Otherwise Zusatztextunten is the total's label.
	If Not Rechnungsdaten.BarTeilbetrag = 0 Then
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Summe ")
	Else
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, Rechnungsdaten.Zusatztextunten)
	End If

	Report.WriteBox(2.0, RenderHoehe, 5.6, VpeControl.VFREE, My.Settings.Waehrungskuerzel)

	' The larger bold total font is undone further down, after the second-currency line.
	If DruckFormular(Format).EndsummeGroesser Then
		With DruckFormular(Format).SchriftartMittelteil
			Report.SetFont(.Name, CInt(.Size) + 1)
			Report.TextBold = True
			Report.TextItalic = False
		End With
	End If

	Report.TextAlignment = TextAlignment.Right

	' Five-rappen rounding scales to twentieths, rounds to a whole number and scales back. For
	' example, 12.37 → 247.4 → 247 → 12.35. Only the printed figure is rounded: Netto itself stays
	' exact for the following lines.
	If My.Settings.FuenfRappenRundung Then
		Dim Summe As Double = RoundCorrect(Netto * 20, 0) / 20
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(Summe, 2))
	Else
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(Netto, 2))
	End If

	If DemoModus Then Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "DEMO -------")

	'Zweitwährungssumme
	If My.Settings.Zweitwaehrungaktiv And Not My.Settings.ZweitwaehrungFaktor = 0 Then
		Dim RechnungsBruttoZW As Double = Netto * My.Settings.ZweitwaehrungFaktor

		' At this point nHeight still belongs to the total's box, so the second-currency line
		' lands directly below it.
		RenderHoehe = RenderHoehe + Report.nHeight
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "(" & My.Settings.ZweitwaehrungKuerzel & " " & FormatNumber(RechnungsBruttoZW, 2) & ")")
	End If

	RenderHoehe = RenderHoehe + Report.nHeight

	RenderHoehe += 0.05

	If DruckFormular(Format).EndsummeGroesser Then
		With DruckFormular(Format).SchriftartMittelteil
			Report.SetFont(.Name, CInt(.Size))
			Report.TextBold = .Bold
			Report.TextItalic = .Italic
		End With
	End If

	' NachdruckInfo is not part of Rechnungsdaten. Any non-empty value is printed in brackets
	' below the total.
	If Not NachdruckInfo = "" Then
		Report.TextAlignment = TextAlignment.Left
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "(" & NachdruckInfo & ")")
		RenderHoehe = RenderHoehe + Report.nHeight
	End If

	' The non-cash share is derived as Netto minus the cash part. For example, Netto 50 with
	' BarTeilbetrag 20 prints 30.00 on the first line and 20.00 as "Teilbetrag bar".
	If Not Rechnungsdaten.BarTeilbetrag = 0 Then
		Report.TextAlignment = TextAlignment.Left
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Teilbetrag " & Rechnungsdaten.Zusatztextunten & ":")
		Report.TextAlignment = TextAlignment.Right
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(Netto - Rechnungsdaten.BarTeilbetrag, 2))
		RenderHoehe = RenderHoehe + Report.nHeight

		Report.TextAlignment = TextAlignment.Left
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Teilbetrag bar:")
		Report.TextAlignment = TextAlignment.Right
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(Rechnungsdaten.BarTeilbetrag, 2))
		RenderHoehe = RenderHoehe + Report.nHeight
		RenderHoehe += 0.2
	End If

	' The two rules 0.05 apart form a double line under the totals.
	Report.Line(0.0, RenderHoehe, 4.8, RenderHoehe)
	RenderHoehe += 0.05
	Report.Line(0.0, RenderHoehe, 4.8, RenderHoehe)
	RenderHoehe += 0.1

	If DruckFormular(Format).Steuer Then
		'Steuersatzausgabe
		For j = 1 To 100
			If Not SteuersatzSammlung(j).Bezeichnung = "" Then
				Report.TextAlignment = TextAlignment.Right
				Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, SteuersatzSammlung(j).SteuersatzProzent.ToString() & "% MwSt von " & FormatNumber(SteuersatzSammlung(j).Netto, 2) & " = " & FormatNumber(SteuersatzSammlung(j).Steuerhoehe, 2))
				RenderHoehe = RenderHoehe + Report.nHeight
			End If
		Next

		RenderHoehe += 0.2
	End If

	' Change is taken from Rueckgeld as passed in and is not computed from Gegeben here.
	If Not Rechnungsdaten.Gegeben = 0 Then
		Report.TextAlignment = TextAlignment.Left
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Gegeben " & Rechnungsdaten.Zahlart)
		Report.TextAlignment = TextAlignment.Right
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(Rechnungsdaten.Gegeben, 2))
		RenderHoehe = RenderHoehe + Report.nHeight
		Report.TextAlignment = TextAlignment.Left
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Rückgeld")
		Report.TextAlignment = TextAlignment.Right
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(Rechnungsdaten.Rueckgeld, 2))
		RenderHoehe = RenderHoehe + Report.nHeight
		RenderHoehe += 0.2
	End If

	'Payment Rechnungstext
	If Zahlungsarten(GlobalerZahlungsartIndex).Zahlungsterminal = "Zahlen mit Code (QR-Code)" Then
		' DruckeZahlCode draws the code and returns the new cursor. It receives the unrounded
		' Netto.
		RenderHoehe = DruckeZahlCode(Report, RenderHoehe, Rechnungsdaten.Rechnungsnummer, Netto, Format, 5)
	End If

	'Zahlungsterminaldruck

	If DruckFormular(Format).Zahlungsterminal Then

		' The form flag may have been set by the ZVT check at the top, either in this call or in
		' an earlier one. Even then, the terminal text is only printed when card data exists. An
		' optional ZVT text is placed above it, followed by an empty line.
		If Not Rechnungsdaten.KartenDatenBankomatKredit = "" Then

			RenderHoehe += 0.5
			Report.Line(0.0, RenderHoehe, 4.8, RenderHoehe)
			RenderHoehe += 0.2

			Report.TextAlignment = TextAlignment.Left

			If ZVTKonfigDaten(1).Zusatztext <> "" Then
				Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, ZVTKonfigDaten(1).Zusatztext & vbCrLf & vbCrLf & Rechnungsdaten.KartenDatenBankomatKredit)
			Else
				Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, Rechnungsdaten.KartenDatenBankomatKredit)
			End If

			RenderHoehe = RenderHoehe + Report.nHeight
			RenderHoehe += 0.2

			Report.Line(0.0, RenderHoehe, 5.6, RenderHoehe)
			RenderHoehe += 0.5
		End If
	End If

	'Kassenkennung drucken
	If DruckFormular(Format).Kassenkennung Then
		' The station id is the EFSTA register number when EFSTA is active, otherwise
		' Stationskennung, in each case followed by the five-digit serial prefix.
		Report.TextAlignment = TextAlignment.Center
		If My.Settings.EFSTA_active Then
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, My.Settings.EFSTA_Kassennummer & " | " & Programmseriennummer.Prefix5Stellig.ToString())
		Else
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, My.Settings.Stationskennung & " | " & Programmseriennummer.Prefix5Stellig.ToString())
		End If
		RenderHoehe = RenderHoehe + Report.nHeight
		RenderHoehe += 0.2
	End If

	If DruckFormular(Format).EsBedienteSie Then
		Report.TextAlignment = TextAlignment.Center
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Es bediente Sie " & Rechnungsdaten.Bedienername)
		RenderHoehe = RenderHoehe + Report.nHeight
		RenderHoehe += 0.2
	End If

	'Kartenbuchungen drucken
	If DruckFormular(Format).DebitKredit And KundenInfo.KarteAktiv Then
		' KarteAktiv and the balance come from KundenInfo, which is filled by LadeKundenDatenbank
		' or left over from the last load.
		RenderHoehe += 0.3
		Report.Line(0.0, RenderHoehe, 4.8, RenderHoehe)
		RenderHoehe += 0.05
		Report.TextAlignment = TextAlignment.Left
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Kartennummer")
		Report.TextAlignment = TextAlignment.Right
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, KundenInfo.Kartennummer)
		RenderHoehe = RenderHoehe + Report.nHeight

		Report.TextAlignment = TextAlignment.Left
		' The point values come from DruckDaten, not from Rechnungsdaten. For example, old 100 and
		' new 120 print a gain of 20.
		Dim PunkteMehr As Double = DruckDaten.PunkteNeu - DruckDaten.PunkteAlt

		' The three point lines appear only when the points system is active and EinPunktProXEuro
		' is non-zero.
		If Not KundenInfo.EinPunktProXEuro = 0 And KundenInfo.PunkteSystemAktiv Then

			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Punkte bisher")
			Report.TextAlignment = TextAlignment.Right
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(DruckDaten.PunkteAlt, 0))
			RenderHoehe = RenderHoehe + Report.nHeight

			Report.TextAlignment = TextAlignment.Left
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Punktezuwachs")
			Report.TextAlignment = TextAlignment.Right
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(PunkteMehr, 0))
			RenderHoehe = RenderHoehe + Report.nHeight

			Report.TextAlignment = TextAlignment.Left
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Punktestand neu")
			Report.TextAlignment = TextAlignment.Right
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(DruckDaten.PunkteNeu, 0))
			RenderHoehe = RenderHoehe + Report.nHeight
		End If

		If KundenInfo.Debit Or KundenInfo.Kredit Then
			Report.TextAlignment = TextAlignment.Left
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, "Guthaben " & My.Settings.Waehrungskuerzel)
			Report.TextAlignment = TextAlignment.Right
			Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, FormatNumber(KundenInfo.Kontostand, 2))
			RenderHoehe = RenderHoehe + Report.nHeight
		End If

		RenderHoehe += 0.05
		Report.Line(0.0, RenderHoehe, 4.8, RenderHoehe)
		RenderHoehe += 0.2
	End If

	If DruckFormular(Format).Barcode Then
		Report.BarcodeAlignment = BarcodeAlignment.Center
		' The Code128 barcode of Bonnummer gets a box 1.5 high, and the cursor then moves by the
		' height VPE reports.
		Report.Barcode(0.0, RenderHoehe, 4.8, RenderHoehe + 1.5, BarcodeType.Code128, Rechnungsdaten.Bonnummer, "")
		RenderHoehe = RenderHoehe + Report.nHeight
		RenderHoehe += 0.2
	End If

	' Footer texts come from fixed slots of RTFTexteFuerRechnungen: 1 here, then 3, 2, 4 and,
	' after the fiscal data, 5. Every block after this one has a rule above it.
	If DruckFormular(Format).Fusstext = True Then
		With DruckFormular(Format).SchriftartFuss
			Report.SetFont(.Name, .Size)
			Report.TextBold = .Bold
			Report.TextItalic = .Italic
		End With
		Report.TextAlignment = TextAlignment.Center
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, RTFTexteFuerRechnungen(1))
		RenderHoehe = RenderHoehe + Report.nHeight
	End If

	If DruckFormular(Format).Bewirtungstext = True Then
		RenderHoehe += 0.1
		Report.Line(0.0, RenderHoehe, 4.8, RenderHoehe)
		RenderHoehe += 0.1

		With DruckFormular(Format).SchriftartFuss
			Report.SetFont(.Name, .Size)
			Report.TextBold = .Bold
			Report.TextItalic = .Italic
		End With

		Report.TextAlignment = TextAlignment.Center
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, RTFTexteFuerRechnungen(3))
		RenderHoehe = RenderHoehe + Report.nHeight
	End If

	If DruckFormular(Format).Zimmerbuchunstext = True Then
		RenderHoehe += 0.1
		Report.Line(0.0, RenderHoehe, 4.8, RenderHoehe)
		RenderHoehe += 0.1

		With DruckFormular(Format).SchriftartFuss
			Report.SetFont(.Name, .Size)
			Report.TextBold = .Bold
			Report.TextItalic = .Italic
		End With

		Report.TextAlignment = TextAlignment.Center
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, RTFTexteFuerRechnungen(2))
		RenderHoehe = RenderHoehe + Report.nHeight
	End If

	If DruckFormular(Format).Infotext1 = True Then
		RenderHoehe += 0.1
		Report.Line(0.0, RenderHoehe, 4.8, RenderHoehe)
		RenderHoehe += 0.1

		With DruckFormular(Format).SchriftartFuss
			Report.SetFont(.Name, .Size)
			Report.TextBold = .Bold
			Report.TextItalic = .Italic
		End With

		Report.TextAlignment = TextAlignment.Center
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, RTFTexteFuerRechnungen(4))
		RenderHoehe = RenderHoehe + Report.nHeight
	End If

	' This Austrian-style path (Land 0) runs only when a TRAC link exists. With the barcode
	' setting on, the QR option decides between a QR code of EFSTA_TRAC_Code and a Code128 of the
	' link. The ElseIf repeats the outer condition, so the barcode is drawn whenever QR is off.
	If EFSTA_TRAC_Link <> "" And My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 0 Then
		If My.Settings.FiskalnummerAlsBarcode Then
			If My.Settings.EFSTA_QRCode = True Then
				RenderHoehe = DruckeQrCode(Report, RenderHoehe, 5.002, My.Settings.QRCodeSize, EFSTA_TRAC_Code)
			ElseIf My.Settings.FiskalnummerAlsBarcode Then
				'Fiscal-Barcode am Rechnungsende drucken
				RenderHoehe += 0.2
				Report.BarcodeAlignment = BarcodeAlignment.Center
				' The barcode is drawn at font size 6, and the size is then set back to the footer
				' font's size.
				Report.FontSize = 6
				Report.Barcode(0.0, RenderHoehe, 4.8, RenderHoehe + 1.5, BarcodeType.Code128, EFSTA_TRAC_Link, String.Empty)
				Report.FontSize = CInt(DruckFormular(Format).SchriftartFuss.Size)
				RenderHoehe = RenderHoehe + Report.nHeight
				RenderHoehe += 0.2
			End If
		End If
		' The outage label is compared case-insensitively. When it matches, the outage notice is
		' printed in place of the link text. Otherwise the link is printed as text only when the
		' QR option is on.
		If EFSTA_TRAC_Label = "Sicherheitseinrichtung ausgefallen" Then
			Report.TextAlignment = TextAlignment.Center
			Report.WriteBox(0, RenderHoehe, 4.8, VpeControl.VFREE, "Sicherheitseinrichtung ausgefallen")
			RenderHoehe = RenderHoehe + Report.nHeight
		Else
			If My.Settings.EFSTA_QRCode = True Then
				Report.TextAlignment = TextAlignment.Center
				Report.WriteBox(0, RenderHoehe, 4.8, VpeControl.VFREE, EFSTA_TRAC_Link)
				RenderHoehe = RenderHoehe + Report.nHeight
			End If
		End If
	End If

	' For Land 2, up to ten label/value pairs from EFSTA_D_TRA(1) are collected. Pairs where both
	' parts are empty are skipped.
	If My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 2 Then
		Dim Fiscs As String = ""
		If My.Settings.EFSTAD_CompactBon Then            '--Zeilen zusammenfassen
			For i = 1 To 10
				If EFSTA_D_TRA(1).Tag_Label(i) <> "" Or EFSTA_D_TRA(1).Tag_Value(i) <> "" Then
					Fiscs = Fiscs & Trim(EFSTA_D_TRA(1).Tag_Label(i) & " " & EFSTA_D_TRA(1).Tag_Value(i)) & " | "
				End If
			Next
			' The compact format joins the pairs with " | " and then drops the last three
			' characters, which are the trailing separator. For example, "A 1 | B 2 | " becomes "A
			' 1 | B 2". The length check leaves an empty result untouched.
			If Fiscs.Length > 3 Then Fiscs = Microsoft.VisualBasic.Left(Fiscs, Fiscs.Length - 3)

		Else
			For i = 1 To 10
				If EFSTA_D_TRA(1).Tag_Label(i) <> "" Or EFSTA_D_TRA(1).Tag_Value(i) <> "" Then
					Fiscs = Fiscs & Trim(EFSTA_D_TRA(1).Tag_Label(i) & " " & EFSTA_D_TRA(1).Tag_Value(i)) & vbCrLf
				End If
			Next
		End If
		' DruckeQrCode returns the new cursor below the QR code, which is drawn only when a code
		' is present.
		If My.Settings.EFSTAD_DruckeQR And EFSTA_D_TRA(1).Code <> "" Then RenderHoehe = DruckeQrCode(Report, RenderHoehe, 5.002, My.Settings.QRCodeSize, EFSTA_D_TRA(1).Code)
		If My.Settings.EFSTAD_Fiscaltext Then
			' The compact text is set two points smaller than the current font, which is whatever
			' the last footer block left, and is grown back by two afterwards.
			If My.Settings.EFSTAD_CompactBon Then Report.SetFont(Report.Font.Name, Report.Font.Size - 2)
			Report.TextAlignment = TextAlignment.Left
			Report.WriteBox(0, RenderHoehe, 4.8, VpeControl.VFREE, Fiscs)
			RenderHoehe = RenderHoehe + Report.nHeight
			If My.Settings.EFSTAD_CompactBon Then Report.SetFont(Report.Font.Name, Report.Font.Size + 2)
		End If

	End If

	If DruckFormular(Format).Infotext2 = True Then
		RenderHoehe += 0.1
		Report.Line(0.0, RenderHoehe, 4.8, RenderHoehe)
		RenderHoehe += 0.1

		With DruckFormular(Format).SchriftartFuss
			Report.SetFont(.Name, .Size)
			Report.TextBold = .Bold
			Report.TextItalic = .Italic
		End With

		Report.TextAlignment = TextAlignment.Center
		Report.WriteBox(0.0, RenderHoehe, 4.8, VpeControl.VFREE, RTFTexteFuerRechnungen(5))
		RenderHoehe = RenderHoehe + Report.nHeight
	End If

	' The printer's bottom clamp strip is added below the last content, and a short line is drawn
	' at that new height.
	Dim EndKlemmleiste = DruckerHardware(Druckerindex).KlemmleisteUnten

	If EndKlemmleiste <> 0.0 Then
		RenderHoehe += EndKlemmleiste
		Report.Line(0.0, RenderHoehe, 0.1, RenderHoehe)
	End If

	' The page is exactly as long as the content laid out above, so the receipt ends at the
	' cursor.
	Report.PageHeight = RenderHoehe

End Sub

End Module
