' Builds one internal receipt with the VPE report control and either previews it inside a panel or
' prints it to a printer. It first finds the printer's settings record in DruckerHardware and, if
' that printer is offline, switches to a replacement printer. It then draws the receipt from top
' to bottom: logo, header lines, the article lines (either in slot order or grouped by
' Speisenfolgen), the totals and a barcode. Each block is placed at the module-level cursor
' RenderHoehe, and each block moves that cursor down by the last object's nHeight. At the end the
' page height is cut to the drawn content and the receipt is shown or printed. OldPreviewScaleMode
' carries the user's preview zoom from one call to the next. Option Compare Text makes every
' string comparison here case-insensitive, including printer names, course names and the " - " and
' " * " prefix checks.
Option Compare Text
Imports System.IO

Partial Module mdl_vpe

    Public Sub BonErstellen(VPEReport As IDEALSoftware.VpeProfessional.VpeControl, Begrenzungspanel As Panel, BindenAnPanel As Boolean, Bondaten As DruckStructure)
        Dim i As Integer
        Dim Textbreite As Double
        Dim ersatzPrinter As String
        Dim PrinterName As String = Bondaten.DruckerFuerInternenBeleg

        Dim index As Integer
        ' Searches the 256 settings slots for the printer name. If no name matches, index keeps
        ' its default of 0, so the settings in entry 0 are used. An empty PrinterName matches the
        ' first entry whose Druckername is also empty.
        For i = 0 To 255
            If DruckerHardware(i).Druckername = PrinterName Then
                index = i
                Exit For
            End If
        Next

        ' An inactive printer record stops everything, even a panel preview, before any document
        ' is opened.
        If DruckerHardware(index).aktiv = False Then Exit Sub
        If PrinterName <> "" Then
            ' When the printer is offline, the job moves to the replacement printer. index is not
            ' looked up again, so the replacement still uses the layout, offsets and copy count of
            ' the original printer.
            If isPrinterOnline(PrinterName) = False Then
                ersatzPrinter = ErsatzDruckerVon(PrinterName)

                If ersatzPrinter = "" Then  'kein Ersatzdrucker
                    ' With no replacement, PrinterName stays unchanged, so the job is still sent
                    ' to the offline printer and waits in its queue.
                    ErrorLog("Drucker " + PrinterName + " und Reservedrucker nicht verfügbar. Druck in Spooler von " + PrinterName, False)
                Else  'Ersatzdrucker gefunden
                    ErrorLog("Druck von " + PrinterName + " wurde auf " + ersatzPrinter + " umgeleitet", False)
                    PrinterName = ersatzPrinter
                End If
            End If
        Else   'kein Druck
            ' With no printer configured, the method continues only to build a panel preview;
            ' otherwise there is nothing to do.
            If BindenAnPanel = False Then Exit Sub
        End If
        '----------PrintBonToPrinter (hardcopy) -----------------------------------------------------
        '--------------------------------------------------------------------------------------------
        '------------------------------ Code wurde übernommen aus: TorleViaDesigner 2.0.0.06 -----------
        '--------------------------------------------------------------------------------------------

        '------------------------Dokument öffnen--------------------------------------------------------

        If VPEReport.IsOpen Then
            ' Remembers the zoom the user chose in FullPage mode, so the new preview can reopen at
            ' the same zoom. Switching to PageWidth clears it so that the preview fits the width
            ' again.
            If VPEReport.ScaleMode = IDEALSoftware.VpeProfessional.ScaleMode.FullPage And OldPreviewScaleMode = 0 Then  'Only first time
                OldPreviewScaleMode = VPEReport.PreviewScale
            ElseIf VPEReport.ScaleMode = IDEALSoftware.VpeProfessional.ScaleMode.PageWidth Then 'Other case needs to be redraw!
                OldPreviewScaleMode = 0
            End If
            ' The previous document must be closed before OpenDoc; the check further below aborts
            ' if the close did not take effect.
            VPEReport.CloseDoc()
        End If

        If BindenAnPanel = True Then
            ' Docks the control inside the panel with a 1-unit offset and a size 4 smaller than
            ' the panel, so the panel edge stays visible. The toolbar shows only print setup, zoom
            ' and save.
            Begrenzungspanel.Controls.Add(VPEReport)
            VPEReport.Width = Begrenzungspanel.Width - 4
            VPEReport.Height = Begrenzungspanel.Height - 4
            VPEReport.ExternalWindow = False
            VPEReport.Left = 1
            VPEReport.Top = 1
            VPEReport.Rulers = False
            VPEReport.ToolBar = True

            VPEReport.tbClose = False
            VPEReport.tbGrid = False
            VPEReport.tbOpen = False
            VPEReport.tbPrintSetup = True
            VPEReport.tbPrint = False
            VPEReport.tbScale = True
            VPEReport.tbSave = True
            VPEReport.tbHelp = False
            VPEReport.tbNavigate = False
            VPEReport.tbAbout = False

            VPEReport.StatusBar = True
            VPEReport.PageScroller = True
            VPEReport.GridVisible = False
            VPEReport.BorderStyle = BorderStyle.None
            VPEReport.Text = "RL_TorleViaFlexX"
        End If
        If VPEReport.IsOpen Then
            ' The document is still open even though CloseDoc was called, for example after a
            ' double click. The method logs this and stops rather than drawing into the open
            ' document.
            ErrorLog(Bondaten.DruckerFuerInternenBeleg + " VPE Dokument noch offen (Doppelklick)", False)
            Exit Sub
        End If
        VPEReport.OpenDoc()
        ' Default file name offered by the Save toolbar button, which is enabled for the panel
        ' preview.
        VPEReport.SaveFileName = "RL_TorleViaFlexX.pdf"

        VPEReport.DevCopies = 1

        Dim OffX As Double = 0
        Dim OffY As Double = 0

        ' Printer offset and copy count apply only when a printer is named. A preview with no
        ' printer uses offset 0 and one copy.
        If PrinterName <> "" Then
            VPEReport.Device = PrinterName
            OffX = DruckerHardware(index).XOffsetRechnungen
            OffY = 0
            ' A stored copy count of 0 is changed to 1 in the shared settings array itself, so
            ' later calls also see 1.
            If DruckerHardware(index).Kopien = 0 Then DruckerHardware(index).Kopien = 1
            VPEReport.DevCopies = DruckerHardware(index).Kopien
        End If

        ' Uses a custom narrow page, 7.2 wide on device paper 7.6 wide. The 297 height is only a
        ' starting size and is replaced near the end by the height actually drawn.
        VPEReport.PageFormat = IDEALSoftware.VpeProfessional.PageFormat.UserDefined
        VPEReport.PageWidth = 7.2
        VPEReport.PageHeight = 297 - 0
        VPEReport.DevPaperWidth = 7.6
        VPEReport.DevPaperHeight = 297
        VPEReport.StatusText = "80 mm Bon"
        VPEReport.PrintOptions = 4 + 16
        VPEReport.PerformAutoScale()
        ' RenderHoehe is the vertical cursor for the whole receipt. Every block below draws at it
        ' and then moves it down by the block height taken from nHeight.
        RenderHoehe = 0
        VPEReport.PenSize = 0
        VPEReport.SetPrintOffset(OffX, OffY)

        Dim XposLinks As Double = 0
        Dim LeisteOben As Double = DruckerHardware(index).KlemmleisteOben
        ' Content starts below the configured top clamp strip plus a 0.1 gap. Example: a
        ' KlemmleisteOben of 1.5 puts the first object at 1.6.
        RenderHoehe = RenderHoehe + LeisteOben + 0.1
        If DruckerHardware(index).Logo <> "" Then
            ' All coordinate pairs here are left and right edges, not widths. Size 0 spans 0 to
            ' 7.2, size 1 spans 1 to 6.2, and size 2 spans 2 to 5.2, each centred on the 7.2-wide
            ' page, with the height following the image aspect. Any other LogoGroesse value draws
            ' no picture.
            Select Case DruckerHardware(index).LogoGroesse
                Case 0 '100%
                    VPEReport.Picture(XposLinks, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, DruckerHardware(index).Logo)
                Case 1  '90%
                    VPEReport.Picture(1, RenderHoehe, 6.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, DruckerHardware(index).Logo)
                Case 2  '75%
                    VPEReport.Picture(2, RenderHoehe, 5.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, DruckerHardware(index).Logo)
            End Select
            RenderHoehe = RenderHoehe + VPEReport.nHeight
            RenderHoehe = RenderHoehe + 0.2
        End If

        ' Optional cloakroom heading, centred in the large font. The Center alignment is not reset
        ' here, so the following header boxes keep it until a later block changes the alignment.
        If My.Settings.Garderobentextandrucken Then
            Dim fntGarderobe As Font
            fntGarderobe = DruckerHardware(index).SchriftartGross
            VPEReport.SetFont(fntGarderobe.Name, fntGarderobe.Size)
            VPEReport.TextBold = fntGarderobe.Bold
            VPEReport.TextItalic = fntGarderobe.Italic
            fntGarderobe = Nothing
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
            VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, My.Settings.GarderobenText)
            RenderHoehe = RenderHoehe + VPEReport.nHeight
            RenderHoehe = RenderHoehe + 0.2
        End If

        ' And binds tighter than Or. The issue number is therefore printed unless PDASync is on
        ' and the XPLOREKeineAusgabenummern setting is also on.
        If PDASync = False Or PDASync = True And My.Settings.XPLOREKeineAusgabenummern = False Then
            If DruckerHardware(index).Ausgabenummer And Bondaten.Ausgabenummer <> 0 Then
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
                Dim fntAusgabe As Font
                fntAusgabe = DruckerHardware(index).SchriftartGross
                ' Draws the issue number 10 points larger than the large font, in bold. The
                ' nonzero pen size draws a frame around its box, and the pen is set back to 0
                ' right after.
                VPEReport.SetFont(fntAusgabe.Name, fntAusgabe.Size + 10)
                VPEReport.TextBold = True
                fntAusgabe = Nothing
                VPEReport.PenSize = 0.05
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
                VPEReport.WriteBox(2, RenderHoehe, 5.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Bondaten.Ausgabenummer.ToString)
                RenderHoehe += VPEReport.nHeight + 0.3
                VPEReport.PenSize = 0
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            End If
        End If
        'Datum und Tischdaten initialising
        Dim fnt As Font
        ' Switches back to the small font for the header lines, whatever font the optional blocks
        ' above left in place.
        fnt = DruckerHardware(index).SchriftartKlein
        VPEReport.SetFont(fnt.Name, fnt.Size)
        VPEReport.TextBold = fnt.Bold
        VPEReport.TextItalic = fnt.Italic
        fnt = Nothing

        If DruckerHardware(index).TischErstbuchungsdatum = True Then
            ' A check-in date older than three days is shown as the current time instead.
            If Bondaten.Checkindatum < Now.AddDays(-3) Then Bondaten.Checkindatum = Now()
            VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Erstbuchung: " + Bondaten.Checkindatum.ToString)
            RenderHoehe = RenderHoehe + VPEReport.nHeight
        End If

        If DruckerHardware(index).Tischnummer = True Then
            ' The table line uses the large or the small font, depending on the printer setting.
            If DruckerHardware(index).TischnummerGross = True Then
                Dim fnt2 As Font
                fnt2 = DruckerHardware(index).SchriftartGross
                VPEReport.SetFont(fnt2.Name, fnt2.Size)
                VPEReport.TextBold = fnt2.Bold
                VPEReport.TextItalic = fnt2.Italic
                fnt2 = Nothing
            Else
                Dim fnt2 As Font
                fnt2 = DruckerHardware(index).SchriftartKlein
                VPEReport.SetFont(fnt2.Name, fnt2.Size)
                VPEReport.TextBold = fnt2.Bold
                VPEReport.TextItalic = fnt2.Italic
                fnt2 = Nothing
            End If
            ' Tischliste is indexed directly by the table number. A table with a screen name shows
            ' that name: framed and centred in cloakroom mode, otherwise followed by the number,
            ' for example "Bar (12)". A table without a name prints "Tisch: 12".
            If Tischliste(Bondaten.Tischnummer).NameBildschirm <> "" Then  'Name
                If My.Settings.Garderobentextandrucken Then
                    VPEReport.PenSize = 0.05
                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
                    VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Tischliste(Bondaten.Tischnummer).NameBildschirm)
                    RenderHoehe = RenderHoehe + VPEReport.nHeight
                    RenderHoehe = RenderHoehe + 0.5
                    VPEReport.PenSize = 0
                Else
                    VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Tischliste(Bondaten.Tischnummer).NameBildschirm + " (" + Bondaten.Tischnummer.ToString + ")")
                    RenderHoehe = RenderHoehe + VPEReport.nHeight
                End If
            Else  'Keine Name
                VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Tisch: " + Bondaten.Tischnummer.ToString)
                RenderHoehe = RenderHoehe + VPEReport.nHeight
            End If
        End If

        Dim fnt3 As Font
        ' Goes back to the small font, because the table block may have switched to the large one.
        fnt3 = DruckerHardware(index).SchriftartKlein
        VPEReport.SetFont(fnt3.Name, fnt3.Size)
        VPEReport.TextBold = fnt3.Bold
        VPEReport.TextItalic = fnt3.Italic
        fnt3 = Nothing

        If DruckerHardware(index).Bondatum = True Then
            VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Bondatum: " + Bondaten.Datum.ToString)
            RenderHoehe = RenderHoehe + VPEReport.nHeight
        End If

        If DruckerHardware(index).Bedienername = True Then
            VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Mitarbeiter: " + Bondaten.Bedienername)
            RenderHoehe = RenderHoehe + VPEReport.nHeight
        End If

        If DruckerHardware(index).Kassenkennung = True Then
            VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Stationskennung: " + Bondaten.Stationskennung)
            RenderHoehe = RenderHoehe + VPEReport.nHeight

        End If

        ' The guest line prints only when the setting is on and a name is present. It gets 0.2 of
        ' space above and 0.3 below.
        If DruckerHardware(index).Gastname = True And Bondaten.Gastname <> "" Then
            If DruckerHardware(index).GastnameGross = True Then
                Dim fnt4 As Font
                fnt4 = DruckerHardware(index).SchriftartGross
                VPEReport.SetFont(fnt4.Name, fnt4.Size)
                VPEReport.TextBold = fnt4.Bold
                VPEReport.TextItalic = fnt4.Italic
                fnt4 = Nothing
            Else
                Dim fnt4 As Font
                fnt4 = DruckerHardware(index).SchriftartKlein
                VPEReport.SetFont(fnt4.Name, fnt4.Size)
                VPEReport.TextBold = fnt4.Bold
                VPEReport.TextItalic = fnt4.Italic
                fnt4 = Nothing
            End If
            RenderHoehe = RenderHoehe + 0.2
            VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gast: " + Bondaten.Gastname)
            RenderHoehe = RenderHoehe + VPEReport.nHeight
            RenderHoehe = RenderHoehe + 0.3
        End If

        Dim fnt5 As Font
        ' Goes back to the small font after the guest block.
        fnt5 = DruckerHardware(index).SchriftartKlein
        VPEReport.SetFont(fnt5.Name, fnt5.Size)
        VPEReport.TextBold = fnt5.Bold
        VPEReport.TextItalic = fnt5.Italic
        fnt5 = Nothing

        If DruckerHardware(index).Bonnummer = True Then
            VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "ID-Nummer: " + Bondaten.Bonnummer)
            RenderHoehe = RenderHoehe + VPEReport.nHeight
        End If


        ' A full-width rule, with 0.1 of space on each side, separates the header from the
        ' articles.
        RenderHoehe = RenderHoehe + 0.1
        VPEReport.Line(0, RenderHoehe, 7.2, RenderHoehe)
        RenderHoehe = RenderHoehe + 0.1 ' Text in Halbzeile hoch
        '----------------- Artikel ----------------------------------------
        If DruckerHardware(index).Artikelgross = True Then
            Dim fnt6 As Font
            fnt6 = DruckerHardware(index).SchriftartGross
            VPEReport.SetFont(fnt6.Name, fnt6.Size)
            VPEReport.TextBold = fnt6.Bold
            VPEReport.TextItalic = fnt6.Italic
            fnt6 = Nothing
        Else
            Dim fnt6 As Font
            fnt6 = DruckerHardware(index).SchriftartKlein
            VPEReport.SetFont(fnt6.Name, fnt6.Size)
            VPEReport.TextBold = fnt6.Bold
            VPEReport.TextItalic = fnt6.Italic
            fnt6 = Nothing
        End If

        ' Running totals for the closing lines. Prices are summed as Preis × Menge over every
        ' printed line; quantities are counted only for main items.
        Dim ArtikelPreisSumme As Double = 0
        Dim ArtikelAnzahlSumme As Double = 0

        If DruckerHardware(index).Speisenfolgen = False Then 'Normaler Druck
            ' Article slots 1 to 1000 are read in order; slot 0 is never read. Slots with an empty
            ' name are skipped, so gaps between items are allowed.
            For i = 1 To 1000  'Artikelname     max. Artikel Page
                If Bondaten.DruckArtikel(i).Artikelbezeichnung <> "" Then  'Artikelname
                    ' Only main items (InterneSubID = -1) add to the item count. Example: a main
                    ' item with Menge 2 and its two sub-items add 2.
                    If Bondaten.DruckArtikel(i).InterneSubID = -1 Then ArtikelAnzahlSumme += Bondaten.DruckArtikel(i).Menge
                    ' When separation is on, each main item outside slot 1 gets 0.4 of space, a
                    ' rule and another 0.4. Every other item, including sub-items, gets only the
                    ' 0.4 gap. The test uses slot number 1, not the first printed item.
                    If DruckerHardware(index).Artikeltrennung = True And i <> 1 And Bondaten.DruckArtikel(i).InterneSubID = -1 Then
                        RenderHoehe = RenderHoehe + 0.4
                        VPEReport.Line(0, RenderHoehe, 7.2, RenderHoehe)
                        RenderHoehe = RenderHoehe + 0.4
                    ElseIf DruckerHardware(index).Artikeltrennung = True And i >= 1 Then
                        RenderHoehe = RenderHoehe + 0.4
                    End If


                    ' Lines with a negative quantity are struck through when
                    ' MinusPositionStreichen is on, unless the name starts with " * ".
                    If (Bondaten.DruckArtikel(i).Menge < 0 And My.Settings.MinusPositionStreichen = True) AndAlso Microsoft.VisualBasic.Left(Bondaten.DruckArtikel(i).Artikelbezeichnung, 3) <> " * " Then
                        VPEReport.TextStrikeOut = True
                    Else
                        VPEReport.TextStrikeOut = False
                    End If
                    If DruckerHardware(index).Artikelpreise = True Then
                        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right

                        ' A line whose name starts with " - " and whose price is 0 prints neither
                        ' a price nor a quantity. It also adds 0 to the price total.
                        If Microsoft.VisualBasic.Left(Bondaten.DruckArtikel(i).Artikelbezeichnung, 3) = " - " And Bondaten.DruckArtikel(i).Preis = 0 Then
                        Else
                            ' The line total is right-aligned in a box from 5 to 7.2, for example
                            ' 3 × 2.50 printed as 7.50. The name box then ends at 6, so long names
                            ' wrap before the price column.
                            VPEReport.WriteBox(5, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Bondaten.DruckArtikel(i).Preis * Bondaten.DruckArtikel(i).Menge, 2))
                        End If
                        Textbreite = 6
                    Else
                        Textbreite = 7.2
                    End If

                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left

                    If Microsoft.VisualBasic.Left(Bondaten.DruckArtikel(i).Artikelbezeichnung, 3) = " - " And Bondaten.DruckArtikel(i).Preis = 0 Then
                    Else
                        ' The quantity sits in a narrow box from 0 to 1; the name starts at 0.8.
                        VPEReport.WriteBox(0, RenderHoehe, 1, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Bondaten.DruckArtikel(i).Menge.ToString)
                    End If

                    Dim UntertischText As String = ""
                    ' A sub-table number is placed in front of the name, for example "#3: ".
                    If Bondaten.DruckArtikel(i).Untertisch <> 0 Then
                        UntertischText = "#" + Bondaten.DruckArtikel(i).Untertisch.ToString + ": "
                    End If

                    ' With add-on texts enabled, the extra text goes on a second line inside the
                    ' same name box, so nHeight covers both lines.
                    If DruckerHardware(index).Artikelzusatztexte = True Then
                        VPEReport.WriteBox(0.8, RenderHoehe, Textbreite, IDEALSoftware.VpeProfessional.VpeControl.VFREE, UntertischText + Bondaten.DruckArtikel(i).Artikelbezeichnung + vbCrLf + Bondaten.DruckArtikel(i).Zusatztext)
                    Else
                        VPEReport.WriteBox(0.8, RenderHoehe, Textbreite, IDEALSoftware.VpeProfessional.VpeControl.VFREE, UntertischText + Bondaten.DruckArtikel(i).Artikelbezeichnung)
                    End If
                    ' The cursor moves by the height of the name box only, the last object drawn;
                    ' the quantity and price boxes are shorter than the name box or the same
                    ' height.
                    RenderHoehe = RenderHoehe + VPEReport.nHeight
                    ArtikelPreisSumme = ArtikelPreisSumme + Bondaten.DruckArtikel(i).Preis * Bondaten.DruckArtikel(i).Menge


                    If Bondaten.DruckArtikel(i).Menge < 0 And My.Settings.MinusPositionStreichen = True AndAlso Microsoft.VisualBasic.Left(Bondaten.DruckArtikel(i).Artikelbezeichnung, 3) <> " * " Then
                        VPEReport.TextStrikeOut = True
                    Else
                        VPEReport.TextStrikeOut = False
                    End If

                    If Bondaten.DruckArtikel(i).HandschriftlichBildName <> "" Then
                        ' A handwritten note image is loaded from the temp folder under the data
                        ' directory as name + ".jpg" and drawn under the item, 7 wide.
                        VPEReport.Picture(0, RenderHoehe, 7, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Path.Combine(FlexX_Datenverzeichnis, "temp", Bondaten.DruckArtikel(i).HandschriftlichBildName + ".jpg"))
                        RenderHoehe = RenderHoehe + VPEReport.nHeight
                    End If

                End If
                ' Strike-through is switched off after every slot, so it cannot carry over to the
                ' next line.
                VPEReport.TextStrikeOut = False
            Next
        Else 'Alternativ, alle Artikel nach Reihenfolgen sortiert drucken, pro Folge eine Überschrift
            ' Grouped mode goes through the ten Speisenfolgen course names and, for each one,
            ' scans all slots for items in that course. Items whose course matches none of the ten
            ' names are not printed. Items are printed again under each repeated name, for example
            ' several empty names.
            For j = 1 To 10  ' max. 10 Speisenfolgen
                Dim Ueberschrift As Boolean = False
                For i = 1 To 1000  'Artikelname     max. Artikel Page
                    If Bondaten.DruckArtikel(i).Speisenfolge = Speisenfolgen(j) And Bondaten.DruckArtikel(i).Artikelbezeichnung <> "" Then  'Artikelname  'Speisenfolge 1 und nicht semikolonserror
                        ' The course heading is drawn once, before the first matching item. An
                        ' empty course name writes no text, but the cursor still moves by the last
                        ' object's nHeight.
                        If Ueberschrift = False Then  'Es gibt Artikel in der Kategorie
                            Dim fntspeise As Font
                            fntspeise = DruckerHardware(index).SchriftartKlein
                            VPEReport.SetFont(fntspeise.Name, fntspeise.Size)
                            VPEReport.TextBold = fntspeise.Bold
                            VPEReport.TextItalic = fntspeise.Italic
                            fntspeise = Nothing

                            If Speisenfolgen(j) <> "" Then
                                If DruckerHardware(index).Artikeltrennung = True Then
                                    RenderHoehe = RenderHoehe + 0.2
                                End If
                                VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Speisenfolgen(j) + ":")
                            End If

                            RenderHoehe = RenderHoehe + VPEReport.nHeight
                            Ueberschrift = True
                        End If

                        If Bondaten.DruckArtikel(i).InterneSubID = -1 Then ArtikelAnzahlSumme += Bondaten.DruckArtikel(i).Menge
                        ' The same separator rule as in the slot-order loop applies. It still
                        ' tests slot 1, so the first item of a later course usually gets a rule.
                        If DruckerHardware(index).Artikeltrennung = True And i <> 1 And Bondaten.DruckArtikel(i).InterneSubID = -1 Then
                            RenderHoehe = RenderHoehe + 0.4
                            VPEReport.Line(0, RenderHoehe, 7.2, RenderHoehe)
                            RenderHoehe = RenderHoehe + 0.4
                        ElseIf DruckerHardware(index).Artikeltrennung = True And i >= 1 Then
                            RenderHoehe = RenderHoehe + 0.4
                        End If
                        'SchriftartGross
                        If DruckerHardware(index).Artikelgross = True Then
                            Dim fnt6 As Font
                            fnt6 = DruckerHardware(index).SchriftartGross
                            VPEReport.SetFont(fnt6.Name, fnt6.Size)
                            VPEReport.TextBold = fnt6.Bold
                            VPEReport.TextItalic = fnt6.Italic
                            fnt6 = Nothing
                        Else
                            Dim fnt6 As Font
                            fnt6 = DruckerHardware(index).SchriftartKlein
                            VPEReport.SetFont(fnt6.Name, fnt6.Size)
                            VPEReport.TextBold = fnt6.Bold
                            VPEReport.TextItalic = fnt6.Italic
                            fnt6 = Nothing
                        End If

                        If (Bondaten.DruckArtikel(i).Menge < 0 And My.Settings.MinusPositionStreichen = True) AndAlso Microsoft.VisualBasic.Left(Bondaten.DruckArtikel(i).Artikelbezeichnung, 3) <> " * " Then
                            VPEReport.TextStrikeOut = True
                        Else
                            VPEReport.TextStrikeOut = False
                        End If
                        If DruckerHardware(index).Artikelpreise = True Then
                            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                            If Microsoft.VisualBasic.Left(Bondaten.DruckArtikel(i).Artikelbezeichnung, 3) = " - " And Bondaten.DruckArtikel(i).Preis = 0 Then
                            Else
                                VPEReport.WriteBox(5, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Bondaten.DruckArtikel(i).Preis * Bondaten.DruckArtikel(i).Menge, 2))
                            End If
                            Textbreite = 6
                        Else
                            Textbreite = 7.2
                        End If

                        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left

                        If Microsoft.VisualBasic.Left(Bondaten.DruckArtikel(i).Artikelbezeichnung, 3) = " - " And Bondaten.DruckArtikel(i).Preis = 0 Then
                        Else
                            VPEReport.WriteBox(0, RenderHoehe, 1, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Bondaten.DruckArtikel(i).Menge.ToString)
                        End If

                        Dim UntertischText As String = ""
                        If Bondaten.DruckArtikel(i).Untertisch <> 0 Then
                            UntertischText = "#" + Bondaten.DruckArtikel(i).Untertisch.ToString + ": "
                        End If

                        If DruckerHardware(index).Artikelzusatztexte = True Then
                            VPEReport.WriteBox(0.8, RenderHoehe, Textbreite, IDEALSoftware.VpeProfessional.VpeControl.VFREE, UntertischText + Bondaten.DruckArtikel(i).Artikelbezeichnung + vbCrLf + Bondaten.DruckArtikel(i).Zusatztext)
                        Else
                            VPEReport.WriteBox(0.8, RenderHoehe, Textbreite, IDEALSoftware.VpeProfessional.VpeControl.VFREE, UntertischText + Bondaten.DruckArtikel(i).Artikelbezeichnung)
                        End If

                        RenderHoehe = RenderHoehe + VPEReport.nHeight
                        ArtikelPreisSumme = ArtikelPreisSumme + Bondaten.DruckArtikel(i).Preis * Bondaten.DruckArtikel(i).Menge


                        If Bondaten.DruckArtikel(i).Menge < 0 And My.Settings.MinusPositionStreichen = True AndAlso Microsoft.VisualBasic.Left(Bondaten.DruckArtikel(i).Artikelbezeichnung, 3) <> " * " Then
                            VPEReport.TextStrikeOut = True
                        Else
                            VPEReport.TextStrikeOut = False
                        End If

                        If Bondaten.DruckArtikel(i).HandschriftlichBildName <> "" Then
                            VPEReport.Picture(0, RenderHoehe, 7, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Path.Combine(FlexX_Datenverzeichnis, "temp", Bondaten.DruckArtikel(i).HandschriftlichBildName + ".jpg"))
                            RenderHoehe = RenderHoehe + VPEReport.nHeight
                        End If
                    End If
                    VPEReport.TextStrikeOut = False
                Next
            Next


        End If

        ' A framed, centred item count, for example "## 5 ARTIKEL ##". Its right edge is
        ' Textbreite, whichever value the last printed article set: 6 with prices, 7.2 without.
        If DruckerHardware(index).ArtikelAnzahl = True Then

            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
            RenderHoehe = RenderHoehe + 0.6
            VPEReport.PenSize = 0.02
            VPEReport.WriteBox(0.8, RenderHoehe, Textbreite, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "## " + ArtikelAnzahlSumme.ToString + " ARTIKEL ##")
            VPEReport.PenSize = 0
            RenderHoehe = RenderHoehe + VPEReport.nHeight + 0.6
        End If

        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left

        ' Prints the price total under a rule, with the currency symbol from the settings, for
        ' example "Summe: EUR  12.50".
        If DruckerHardware(index).Gesamtsumme = True Then
            RenderHoehe = RenderHoehe + 0.1

            VPEReport.Line(0, RenderHoehe, 7.2, RenderHoehe)
            RenderHoehe = RenderHoehe + 0.1 ' Text in Halbzeile hoch
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
            VPEReport.WriteBox(0, RenderHoehe, 7.2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Summe: " + My.Settings.Waehrungskuerzel + "  " + FormatNumber(ArtikelPreisSumme, 2))
            RenderHoehe = RenderHoehe + VPEReport.nHeight
        End If

        Dim fnt7 As Font
        fnt7 = DruckerHardware(index).SchriftartKlein
        VPEReport.SetFont(fnt7.Name, fnt7.Size)
        VPEReport.TextBold = fnt7.Bold
        VPEReport.TextItalic = fnt7.Italic
        fnt7 = Nothing

        ' Prints the receipt number as a Code128 barcode, centred in a box from 0.5 to 6.7 and 1.5
        ' high.
        If DruckerHardware(index).Barcode Then
            RenderHoehe = RenderHoehe + 0.1
            VPEReport.Line(0, RenderHoehe, 7.2, RenderHoehe)
            RenderHoehe = RenderHoehe + 0.1 ' Text in Halbzeile hoch
            VPEReport.BarcodeAlignment = IDEALSoftware.VpeProfessional.BarcodeAlignment.Center
            VPEReport.Barcode(0.5, RenderHoehe, 6.7, RenderHoehe + 1.5, IDEALSoftware.VpeProfessional.BarcodeType.Code128, Bondaten.Bonnummer, "")
            RenderHoehe = RenderHoehe + VPEReport.nHeight
            RenderHoehe = RenderHoehe + 0.2
        End If

        If DemoModus = True Then
            ' The demo imprint draws at the current cursor and returns the new cursor.
            RenderHoehe = DruckeDemoAndruck(VPEReport, RenderHoehe)
        End If

        Dim LeisteUnten As Double = DruckerHardware(index).KlemmleisteUnten
        ' Adds the bottom clamp strip and draws a short 0.1-wide mark at its end, so the blank
        ' strip becomes part of the drawn content.
        If LeisteUnten <> 0 Then
            RenderHoehe = RenderHoehe + LeisteUnten
            VPEReport.Line(0, RenderHoehe, 0.1, RenderHoehe)
        End If

        ' Cuts the page to the drawn content plus 1, so the printer does not feed the full 297
        ' starting height.
        VPEReport.PageHeight = RenderHoehe + 1

        '-------------------------Skalierung------------------------------
        VPEReport.PrintScale = DruckerHardware(index).Skalierung / 100


        '--------------------------  Preview und Print  ------------------

        If BindenAnPanel Then
            ' Restores the zoom remembered from the last FullPage preview; otherwise the preview
            ' fits the page width.
            If OldPreviewScaleMode > 0 Then
                VPEReport.ScaleMode = IDEALSoftware.VpeProfessional.ScaleMode.FullPage
                VPEReport.PreviewScale = OldPreviewScaleMode
            Else
                VPEReport.ScaleMode = IDEALSoftware.VpeProfessional.ScaleMode.PageWidth
            End If
            VPEReport.Preview()
        Else
            ' Prints to the device chosen above. If signalling is enabled, the beeper is triggered
            ' on the printer actually used, which may be the replacement.
            VPEReport.PrintDoc(False)

            If DruckerHardware(index).Signalgeber Then Call Piepser(PrinterName)
        End If
    End Sub


End Module
