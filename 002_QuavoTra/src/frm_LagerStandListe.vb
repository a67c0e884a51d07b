' Shows a stock list for the loaded articles in an embedded VPE preview and lets the user print it
' or save it as a PDF. There are three views: all articles, articles with nonzero stock, and an
' order proposal for articles below their minimum stock. Each view builds a WHERE clause in
' ArtikelSucheSQLGlobal, reloads the articles through LadeArtikelDatenbank, and clears the shared
' search and sort globals. It then calls ErstelleLagerStandReport, which lays out the report from
' Artikelliste and MaxArtikelAnzahlLoaded. The selected view is remembered only by which view
' button is painted GreenYellow, and other controls use that to re-run it. Option Compare Text
' makes string comparisons here case-insensitive, including printer-name matches and the "add
' printer ..." check.
Option Compare Text
Imports System.ComponentModel

Public Class frm_LagerStandListe
    ''' <summary>
    ''' One report control is reused for every rebuild: each rebuild closes its old document,
    ''' re-adds the control to the preview panel and opens a new document.
    ''' </summary>
    Private VPEReport As New IDEALSoftware.VpeProfessional.VpeControl
    ''' <summary>
    ''' Set by each view button before the report is built, and printed as the report heading when
    ''' no supplier is chosen.
    ''' </summary>
    Private Titel_Lagerbestandsliste As String = "Lagerbestandsliste"


    Private Sub frm_LagerStandListe_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the form's built-in help mode, and the form's own help is
        ' shown for its name instead.
        e.Cancel = True

        ZeigeHilfe(Me.Name)

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_LagerStandListe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the saved options before the first report is built, so that build already uses
        ' them.
        CheckBox_NurArtikelMitGebinde.Checked = My.Settings.NurArtikelMitGebindeZeigen
        TextBox_Schlusstext.Text = My.Settings.Schlusstext

        BefuelleComboMitDruckern(ComboBox_drucker)
        BefuelleComboMitLieferant(ComboBox_lieferant)
        ' The printer is selected only after the combo has been filled, so the saved name can
        ' match an entry.
        ComboBox_drucker.Text = My.Settings.TagAbDrucker
        CheckBox_Bondrucker.Checked = My.Settings.BerichtIstBonDrucker

        ' Opens with the all-articles view, which also builds the first preview.
        btn_alleArtikel_Click(sender, e)
    End Sub


    Private Sub btn_schließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_schließen.Click
        ' Clears this form's filter and reloads the articles unfiltered, so the shared article
        ' data is not left narrowed after the form closes.
        ArtikelSucheSQLGlobal = ""
        LadeArtikelDatenbank(0, "")
        Me.Close()
    End Sub

    Private Sub CheckBox_Bondrucker_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Bondrucker.CheckedChanged

    End Sub

    Private Sub CheckBox_Bondrucker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Bondrucker.Click
        ' Handled on Click rather than CheckedChanged, so code that changes Checked (as the
        ' order-proposal view does) neither saves the setting nor rebuilds the report.
        My.Settings.BerichtIstBonDrucker = CheckBox_Bondrucker.Checked
        ErstelleLagerStandReport()
    End Sub

    Private Sub ComboBox_drucker_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_drucker.SelectedIndexChanged
        ' Picking the pseudo entry opens the printer dialog instead of selecting a printer. The
        ' combo is then refilled and cleared, so the entry is neither kept as the choice nor saved
        ' to settings.
        If ComboBox_drucker.Text = "add printer ..." Then
            frm_drucker.ShowDialog()
            'Combo neu mit Druckern befüllen
            BefuelleComboMitDruckern(ComboBox_drucker)
            'combo auf leer setzen
            ComboBox_drucker.Text = ""
        Else
            My.Settings.TagAbDrucker = ComboBox_drucker.Text
        End If

    End Sub

    Private Sub btn_drucken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_drucken.Click
        ' Nothing can be printed until a report document is open.
        If Not VPEReport.IsOpen() Then
            Exit Sub
        End If

        ' The selected name must belong to an installed printer before it is assigned as the
        ' output device.
        If Not PrinterExists(ComboBox_drucker.Text) Then
            MessageboxSelf("Der gewählte Drucker '" & ComboBox_drucker.Text & "' existiert nicht. Bitte wählen Sie zuerst einen Drucker aus der Liste, welcher auf Ihrem Computer installiert ist!", "Drucker '" & ComboBox_drucker.Text & "' nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Else
            VPEReport.Device = ComboBox_drucker.Text

            ' For receipt printers, a short physical page height means the long report may be cut
            ' off, so the user is warned but printing still continues.
            If CheckBox_Bondrucker.Checked And CDbl(VPEReport.DevPhysPageHeight.ToString) < 100 Then
                MessageboxSelf("Bitte stellen Sie das Papierformat Ihres Bondruckers auf die längste Länge (meist 3276mm), damit der vollständige Report gedruckt werden kann!" & vbCrLf & vbCrLf & _
                    "Möglicherweise wird dieser Report nicht vollständig gedruckt!", "Papierformat falsch", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            VPEReport.PrintDoc(False)
        End If
    End Sub

    Private Sub btn_pdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_pdf.Click
        If Not VPEReport.IsOpen Then
            Exit Sub
        End If

        ' The PDF is always written to the same temp.pdf path under the PDF folder, and that file
        ' is then handed to ZeigePDF to display.
        VPEReport.WriteDoc(IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"))

        ZeigePDF(IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"), VPEReport)
    End Sub

    Private Sub btn_alleArtikel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_alleArtikel.Click
        ' The supplier combo, closing text and show button are hidden in this view, but any
        ' supplier text still in the combo is still applied as a filter below.
        CheckBox_NurArtikelMitGebinde.Visible = False

        Label1.Visible = False
        Label2.Visible = False
        ComboBox_lieferant.Visible = False
        TextBox_Schlusstext.Visible = False
        btn_anzeigen.Visible = False

        ' The GreenYellow colour marks the active view; the Lagerwerte and supplier handlers and
        ' the report's row spacing all test it.
        btn_alleArtikel.BackColor = Color.GreenYellow
        btn_ungleichNull.BackColor = Color.White
        btn_Bestellvorschlag.BackColor = Color.White

        Titel_Lagerbestandsliste = "Lagerbestand alle Artikel"

        ' The button stays disabled while the articles reload and the report is built.
        btn_alleArtikel.Enabled = False

        ArtikelSucheSQLGlobal = ""

        If ComboBox_lieferant.Text <> "" Then
            ' Because the filter starts empty here, the supplier condition opens the WHERE clause
            ' itself. Single quotes are doubled so the name stays inside the SQL string literal,
            ' and the name is matched as a substring through the % wildcards.
            ArtikelSucheSQLGlobal = ArtikelSucheSQLGlobal & " WHERE Lieferant like'%" & Replace(ComboBox_lieferant.Text, "'", "''") & "%'"
        End If

        LadeArtikelDatenbank(0, "")

        ' One is subtracted because the loaded articles are counted from index 1:
        ' MaxArtikelAnzahlLoaded = 5 means articles 1 to 4, so "4 Artikel gefunden".
        Label_Artikelanzahl.Text = CStr(MaxArtikelAnzahlLoaded - 1) & " Artikel gefunden"

        ' The shared search and sort strings are cleared after loading, so later loads elsewhere
        ' do not keep this view's filter.
        ArtikelSucheSQLGlobal = ""
        ArtikelSortierungSQLGlobal = ""

        ErstelleLagerStandReport()

        btn_alleArtikel.Enabled = True
    End Sub

    Private Sub btn_ungleichNull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ungleichNull.Click
        CheckBox_NurArtikelMitGebinde.Visible = True

        Label1.Visible = False
        Label2.Visible = False
        ComboBox_lieferant.Visible = False
        TextBox_Schlusstext.Visible = False
        btn_anzeigen.Visible = False

        btn_alleArtikel.BackColor = Color.White
        btn_ungleichNull.BackColor = Color.GreenYellow
        btn_Bestellvorschlag.BackColor = Color.White

        Titel_Lagerbestandsliste = "Lagerbestand <> 0"

        btn_ungleichNull.Enabled = False

        If CheckBox_NurArtikelMitGebinde.Checked Then
            ' An article counts as in stock if any of its three stock fields is nonzero. With the
            ' Gebinde box ticked, articles with an empty Gebinde are also excluded.
            ArtikelSucheSQLGlobal = " WHERE (Lager1 <> 0 OR Lager2 <> 0 OR Lager3 <> 0) AND Gebinde not like ''"
        Else
            ArtikelSucheSQLGlobal = " WHERE (Lager1 <> 0 OR Lager2 <> 0 OR Lager3 <> 0)"
        End If

        If ComboBox_lieferant.Text <> "" Then
            ' Appended with "and" because a WHERE clause already exists in this view.
            ArtikelSucheSQLGlobal = ArtikelSucheSQLGlobal & " and Lieferant like'%" & Replace(ComboBox_lieferant.Text, "'", "''") & "%'"
        End If

        LadeArtikelDatenbank(0, "")

        Label_Artikelanzahl.Text = CStr(MaxArtikelAnzahlLoaded - 1) & " Artikel gefunden"

        ArtikelSucheSQLGlobal = ""
        ArtikelSortierungSQLGlobal = ""

        ErstelleLagerStandReport()
        btn_ungleichNull.Enabled = True
    End Sub

    Private Sub frm_LagerStandListe_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Draws the whole report into VPEReport from the articles already loaded, without querying
    ''' anything. Positions are in report units with Y increasing down the page; YPosition is
    ''' advanced after every row by the height of the last text box (nHeight) plus a gap. Layout is
    ''' chosen by the receipt-printer box (narrow roll) and the supplier combo (order list with
    ''' entry fields). The finished document is shown in the preview panel.
    ''' </summary>
    Sub ErstelleLagerStandReport()
        Dim ReportLinksX1 As Double
        Dim ReportRechtsX As Double
        Dim YPosition As Double = 0
        Dim FussYPosition As Double
        Dim ArtNumGruppe As Integer
        Dim bdi As Integer
        Dim logoimage As String

        Dim AlleArtikelGesamtWertEK As Double = 0
        Dim AlleArtikelGesamtWertVK As Double = 0

        ' Receipt layout spans 0 to 7.2; A4 layout spans 2 to 19.
        If CheckBox_Bondrucker.Checked Then
            ReportLinksX1 = 0
        Else
            ReportLinksX1 = 2
        End If

        If CheckBox_Bondrucker.Checked Then
            ReportRechtsX = 7.2
        Else
            ReportRechtsX = 19
        End If

        ' The first printer-hardware entry whose name matches the selected printer shifts both
        ' margins by its report offset. For example, A4 with an offset of 0.3 gives margins 2.3
        ' and 19.3. With no match, the margins stay unshifted.
        For bdi = 0 To 255
            If DruckerHardware(bdi).Druckername = ComboBox_drucker.Text Then
                ReportLinksX1 = ReportLinksX1 + DruckerHardware(bdi).XOffsetBerichte
                ReportRechtsX = ReportRechtsX + DruckerHardware(bdi).XOffsetBerichte
                Exit For
            End If
        Next

        ' Any earlier document is closed so a fresh one can be opened for this build.
        If VPEReport.IsOpen Then
            VPEReport.CloseDoc()
        End If
        Panel_vorschau.Controls.Add(VPEReport)
        VPEReport.Width = CInt(Panel_vorschau.Width) - 4
        VPEReport.Height = CInt(Panel_vorschau.Height) - 4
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
        VPEReport.tbMail = False
        VPEReport.tbHelp = False
        VPEReport.tbNavigate = False
        VPEReport.tbAbout = False
        VPEReport.StatusBar = True
        VPEReport.PageScroller = True
        VPEReport.GridVisible = False
        VPEReport.BorderStyle = System.Windows.Forms.BorderStyle.None
        VPEReport.Text = "Lagerbestandsliste_TorleViaFlexX"

        ' If the document is still open after closing, it is logged and reported, and no report is
        ' drawn in this call.
        If VPEReport.IsOpen() Then
            ErrorLog(" VPE Dokument noch offen Lagerbestandsliste (Doppelklick)", False)
            MsgBox("Debug-Info: zu schnell hintereinander, vpe dokument noch offen")

        Else
            VPEReport.OpenDoc()
            VPEReport.SaveFileName = "Lagerbestandsliste_TorleViaFlexX.pdf"

            VPEReport.DevCopies = 1

            If CheckBox_Bondrucker.Checked Then
                YPosition = 0

                VPEReport.PageFormat = IDEALSoftware.VpeProfessional.PageFormat.UserDefined
                ' The receipt page is as wide as the content plus equal margins on both sides. Its
                ' height is only a starting value, because it is reset to the used height at the
                ' end.
                VPEReport.PageWidth = 7.2 + ReportLinksX1 * 2
                VPEReport.PageHeight = 297
                VPEReport.DevPaperWidth = 7.6
                VPEReport.DevPaperHeight = 297
                VPEReport.StatusText = "80 mm Bon"
                VPEReport.PrintOptions = CType(20, IDEALSoftware.VpeProfessional.PrintOptions)
                VPEReport.PerformAutoScale()

            Else
                YPosition = 1.5
                VPEReport.PageFormat = IDEALSoftware.VpeProfessional.PageFormat.A4
                VPEReport.StatusText = "A4"
                VPEReport.PrintOptions = CType(20, IDEALSoftware.VpeProfessional.PrintOptions)
                VPEReport.PerformAutoScale()
            End If

            VPEReport.Device = ComboBox_drucker.Text
            VPEReport.SetPrintOffset(0, 0)
            VPEReport.PenSize = 0

            ' Same printer search as above, but it keeps the index. With no match, ArtNumGruppe
            ' stays 0 and entry 0's top and bottom margins are used.
            For bdi = 0 To 255
                If DruckerHardware(bdi).Druckername = ComboBox_drucker.Text Then
                    ArtNumGruppe = bdi
                    Exit For
                End If
            Next
            Dim oberereLinieinCM As Double
            oberereLinieinCM = DruckerHardware(ArtNumGruppe).KlemmleisteOben
            ' On receipt printers, content starts below the printer's top clamp height plus 0.1.
            If CheckBox_Bondrucker.Checked Then YPosition = YPosition + oberereLinieinCM + 0.1

            logoimage = IO.Path.Combine(FlexX_Datenverzeichnis, "xXlogo.jpg")
            ' The logo is written out from the embedded resource the first time it is missing.
            If Not IO.File.Exists(logoimage) Then
                IO.File.WriteAllBytes(logoimage, My.Resources.xXlogo)
            End If

            ' The logo is placed at the top right only on A4 pages.
            If IO.File.Exists(logoimage) And Not CheckBox_Bondrucker.Checked Then
                VPEReport.Picture(17, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, logoimage)
            End If
            If CheckBox_Bondrucker.Checked Then
                VPEReport.SetFont("Arial", 16)
            Else
                VPEReport.SetFont("Arial", 18)
            End If
            ' Without a supplier, the header shows the view title and the article count. With a
            ' supplier, it shows an order-list title for that supplier instead.
            If ComboBox_lieferant.Text = "" Then
                VPEReport.TextBold = True
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(ReportLinksX1, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Titel_Lagerbestandsliste)
                VPEReport.SetFont("Arial", 10)
                VPEReport.TextBold = False

                YPosition = YPosition + VPEReport.nHeight + 0.6

                VPEReport.WriteBox(ReportLinksX1, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Artikelanzahl:")
                ' The count uses the same minus-one rule as Label_Artikelanzahl.
                VPEReport.WriteBox(ReportLinksX1 + 3, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, CStr(MaxArtikelAnzahlLoaded - 1))
                YPosition = YPosition + VPEReport.nHeight + 0.2
            Else
                VPEReport.TextBold = True
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(ReportLinksX1, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Bestellliste " & ComboBox_lieferant.Text)

                YPosition = YPosition + VPEReport.nHeight + 0.5
                VPEReport.SetFont("Arial", 10)
                VPEReport.TextBold = False
            End If

            VPEReport.WriteBox(ReportLinksX1, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Druckdatum:")
            VPEReport.WriteBox(ReportLinksX1 + 3, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Now().ToString)

            YPosition = YPosition + VPEReport.nHeight + 0.2
            VPEReport.WriteBox(ReportLinksX1, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gedruckt von:")
            VPEReport.WriteBox(ReportLinksX1 + 3, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Bediener(BedienerIndex).Name)

            YPosition = YPosition + VPEReport.nHeight + 0.5

            ' The closing text is printed only for a supplier order list, and only when it is not
            ' empty.
            If TextBox_Schlusstext.Text <> "" And ComboBox_lieferant.Text <> "" Then
                YPosition = YPosition + 1
                VPEReport.TextBold = True
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX, IDEALSoftware.VpeProfessional.VpeControl.VFREE, TextBox_Schlusstext.Text)
                VPEReport.TextBold = False
                YPosition = YPosition + VPEReport.nHeight + 0.5
            End If


            If CheckBox_Bondrucker.Checked Then

                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(ReportLinksX1, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "PLU")
                VPEReport.WriteBox(ReportLinksX1 + 1.2, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Artikel")
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                ' Right-aligned boxes all start at the left margin and differ only in their right
                ' edge, so each value lines up against its own column edge.
                VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Lager-123")
                YPosition = YPosition + VPEReport.nHeight + 0.2
            Else
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(ReportLinksX1, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "PLU")
                VPEReport.WriteBox(ReportLinksX1 + 1.5, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Artikelbezeichnung [Mind.Lager]")

                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                If ComboBox_lieferant.Text = "" Then
                    ' A4 columns end 8, 6, 4, 2 and 0 units left of the right margin. With a right
                    ' margin of 19 they end at 11, 13, 15, 17 and 19.
                    VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 8, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gebinde")
                    VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 6, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gesamt")
                    VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 4, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Lager1")
                    VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Lager2")
                    VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Lager3")
                Else
                    VPEReport.TextBold = True
                    ' Order lists replace the Gebinde and stock columns with a bold order-quantity
                    ' heading and a remarks heading.
                    VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 7.8, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Bestellmenge")
                    VPEReport.TextBold = False
                    VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 6, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Gesamt")
                    VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 2.9, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Bemerkungen")
                End If
                YPosition = YPosition + VPEReport.nHeight + 0.2
            End If

            YPosition = YPosition + 0.1
            VPEReport.Line(ReportLinksX1, YPosition, ReportRechtsX, YPosition)
            YPosition = YPosition + 0.1

            Dim AnzahlArtikel As Double = 0
            ' Walks articles 1 to MaxArtikelAnzahlLoaded - 1. If only one article slot is filled,
            ' the loop does not run and only the header and totals appear.
            For pg As Integer = 1 To MaxArtikelAnzahlLoaded - 1

                ' Stock values are added up for every listed article, whether or not they are
                ' printed. With EK 2.50 and stocks 4, 0 and 1, the article adds 12.50 to the
                ' purchase value.
                AlleArtikelGesamtWertEK = AlleArtikelGesamtWertEK + (Artikelliste(pg).EK * (Artikelliste(pg).Lager1 + Artikelliste(pg).Lager2 + Artikelliste(pg).Lager3))

                AlleArtikelGesamtWertVK = AlleArtikelGesamtWertVK + (Artikelliste(pg).Preis1 * (Artikelliste(pg).Lager1 + Artikelliste(pg).Lager2 + Artikelliste(pg).Lager3))

                ' Total stock over the three stock fields; the receipt quantity and the Gesamt
                ' column show it, printed as "-" when it is zero.
                AnzahlArtikel = Artikelliste(pg).Lager1 + Artikelliste(pg).Lager2 + Artikelliste(pg).Lager3

                If CheckBox_Bondrucker.Checked Then
                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                    If AnzahlArtikel = 0 Then
                        VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "-")
                    Else
                        VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(AnzahlArtikel, 2))
                    End If



                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                    VPEReport.WriteBox(ReportLinksX1, YPosition, ReportLinksX1 + 2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Artikelliste(pg).Artikelnummer)
                    VPEReport.WriteBox(ReportLinksX1 + 1.2, YPosition, ReportLinksX1 + 6, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Artikelliste(pg).Artikelbezeichnung)
                    ' Receipt rows advance by the text height only, with no extra gap.
                    YPosition = YPosition + VPEReport.nHeight
                    ' Past 280 a continuation note is written below the last row, and Y restarts
                    ' at 1.5 on a new page.
                    If YPosition > 280 Then
                        VPEReport.WriteBox(ReportLinksX1, YPosition + 0.4, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Fortsetzung nächste Seite >>>>")
                        YPosition = 1.5
                        VPEReport.PageBreak()
                    End If

                Else

                    'Listen in Sachen Abstand untereinander anpassen
                    VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                    ' Order-proposal rows get 0.3 extra spacing, leaving room to write in the
                    ' framed field.
                    If btn_Bestellvorschlag.BackColor = Color.GreenYellow Then YPosition = YPosition + 0.3
                    If ComboBox_lieferant.Text = "" Then
                        VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 8, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Artikelliste(pg).Gebinde)

                        If AnzahlArtikel = 0 Then
                            VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 6, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "-")
                        Else
                            VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 6, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(AnzahlArtikel, 3))
                        End If

                        If Artikelliste(pg).Lager1 = 0 Then
                            VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 4, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "-")
                        Else
                            VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 4, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Artikelliste(pg).Lager1, 3))
                        End If

                        If Artikelliste(pg).Lager2 = 0 Then
                            VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "-")
                        Else
                            VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 2, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Artikelliste(pg).Lager2, 3))
                        End If

                        If Artikelliste(pg).Lager3 = 0 Then
                            VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "-")
                        Else
                            VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(Artikelliste(pg).Lager3, 3))
                        End If

                        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                        VPEReport.WriteBox(ReportLinksX1, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Artikelliste(pg).Artikelnummer)
                        ' The minimum stock is shown in brackets after the description, matching
                        ' the column heading.
                        VPEReport.WriteBox(ReportLinksX1 + 1.5, YPosition, ReportLinksX1 + 8, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Artikelliste(pg).Artikelbezeichnung & " [" & Artikelliste(pg).Mindestlagerstand.ToString & "]")

                    Else

                        ' Draws an empty framed box with a thin pen as the field for entering the
                        ' order quantity, then resets the pen. With a right margin of 19, the box
                        ' runs from 9 to 11.
                        VPEReport.PenSize = 0.06
                        VPEReport.WriteBox(9, YPosition, ReportRechtsX - 8, YPosition + 0.5, "")
                        VPEReport.PenSize = 0


                        If AnzahlArtikel = 0 Then
                            VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 6, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "-")
                        Else
                            VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX - 6, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(AnzahlArtikel, 3))
                        End If

                        ' An underscore line at the right edge gives space for handwritten
                        ' remarks.
                        VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "__________________________")

                        VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                        VPEReport.WriteBox(ReportLinksX1, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Artikelliste(pg).Artikelnummer)
                        VPEReport.WriteBox(ReportLinksX1 + 1.5, YPosition, ReportLinksX1 + 8, IDEALSoftware.VpeProfessional.VpeControl.VFREE, Artikelliste(pg).Artikelbezeichnung & " [" & Artikelliste(pg).Mindestlagerstand.ToString & "]")

                    End If

                    YPosition = YPosition + VPEReport.nHeight + 0.1


                    ' A4 pages break once Y passes 26; a continuation note is printed and Y
                    ' restarts at 1.5.
                    If YPosition > 26 Then
                        VPEReport.WriteBox(ReportLinksX1, YPosition + 0.4, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Fortsetzung nächste Seite >>>>")
                        YPosition = 1.5
                        VPEReport.PageBreak()
                    End If

                End If
            Next

            ' The stock-value totals are printed only when the Lagerwerte box is ticked. On A4, a
            ' new page is started first if Y is already past 25.
            If CheckBox_Lagerwerte.Checked Then
                YPosition = YPosition + VPEReport.nHeight + 0.5
                If CheckBox_Bondrucker.Checked = False And YPosition > 25 Then
                    VPEReport.WriteBox(ReportLinksX1, YPosition + 0.4, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Fortsetzung nächste Seite >>>>")
                    YPosition = 1.5
                    VPEReport.PageBreak()
                End If

                YPosition = YPosition + 0.1
                VPEReport.Line(ReportLinksX1, YPosition, ReportRechtsX, YPosition)
                YPosition = YPosition + 0.1

                YPosition = YPosition + VPEReport.nHeight + 0.2
                VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                ' EK totals use the purchase price and VK totals use Preis1, each times the total
                ' stock, and both are shown with two decimals.
                VPEReport.WriteBox(ReportLinksX1, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Lagerwert EK netto:")
                VPEReport.WriteBox(ReportLinksX1 + 4, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(AlleArtikelGesamtWertEK, 2))

                YPosition = YPosition + VPEReport.nHeight + 0.2
                VPEReport.WriteBox(ReportLinksX1, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "Lagerwert VK brutto:")
                VPEReport.WriteBox(ReportLinksX1 + 4, YPosition, 19, IDEALSoftware.VpeProfessional.VpeControl.VFREE, FormatNumber(AlleArtikelGesamtWertVK, 2))

                YPosition = YPosition + VPEReport.nHeight + 0.2
                YPosition = YPosition + 0.1
                VPEReport.Line(ReportLinksX1, YPosition, ReportRechtsX, YPosition)
                YPosition = YPosition + 0.1
            End If

            YPosition = YPosition + 1
            VPEReport.TextBold = False
            VPEReport.SetFont("Arial", 8)
            VPEReport.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
            ' A centred footer line in a small font, with the current year.
            VPEReport.WriteBox(ReportLinksX1, YPosition, ReportRechtsX, IDEALSoftware.VpeProfessional.VpeControl.VFREE, "TorleVia FlexX PRO ©" & Now().Year.ToString & " torlevia.at Software OG")

            FussYPosition = DruckerHardware(ArtNumGruppe).KlemmleisteUnten
            ' On receipt printers with a bottom clamp height, Y is moved down by that amount and a
            ' tiny line is drawn there. This makes the used height, and so the page, extend past
            ' the clamp area.
            If FussYPosition <> 0 And CheckBox_Bondrucker.Checked Then
                YPosition = YPosition + FussYPosition
                VPEReport.Line(0, YPosition, 0.1, YPosition)
            End If

            ' The page height is cut to the content actually used plus 1, so a receipt roll is not
            ' fed for the unused rest of the starting height.
            VPEReport.PageHeight = YPosition + 1

            VPEReport.Preview
        End If
    End Sub


    Private Sub btn_Bestellvorschlag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Bestellvorschlag.Click
        CheckBox_NurArtikelMitGebinde.Visible = False

        Label1.Visible = True
        Label2.Visible = True
        ComboBox_lieferant.Visible = True
        TextBox_Schlusstext.Visible = True
        btn_anzeigen.Visible = True
        ' The order proposal uses only the A4 layout, so the receipt box is cleared here; because
        ' it is cleared in code, its Click handler and setting are not touched.
        CheckBox_Bondrucker.Checked = False

        btn_alleArtikel.BackColor = Color.White
        btn_ungleichNull.BackColor = Color.White
        btn_Bestellvorschlag.BackColor = Color.GreenYellow

        Titel_Lagerbestandsliste = "Bestellvorschlag"

        btn_ungleichNull.Enabled = False

        ' Selects articles whose total stock is below a nonzero minimum. Minimum 10 with stocks 3,
        ' 2 and 4 (total 9) is listed; minimum 0 is never listed.
        ArtikelSucheSQLGlobal = " WHERE ((Lager1 + Lager2 + Lager3) < mindestlagerstand AND mindestlagerstand <> 0)"

        If ComboBox_lieferant.Text <> "" Then
            ArtikelSucheSQLGlobal = ArtikelSucheSQLGlobal & " and Lieferant like'%" & Replace(ComboBox_lieferant.Text, "'", "''") & "%'"
        End If

        LadeArtikelDatenbank(0, "")

        Label_Artikelanzahl.Text = CStr(MaxArtikelAnzahlLoaded - 1) & " Artikel gefunden"

        ArtikelSucheSQLGlobal = ""
        ArtikelSortierungSQLGlobal = ""

        ErstelleLagerStandReport()
        btn_ungleichNull.Enabled = True
    End Sub

    Private Sub CheckBox_Lagerwerte_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Lagerwerte.CheckedChanged

    End Sub

    Private Sub CheckBox_Lagerwerte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Lagerwerte.Click
        ' Re-runs whichever view is marked active, so the report is rebuilt with or without the
        ' value totals.
        If btn_alleArtikel.BackColor = Color.GreenYellow Then btn_alleArtikel.PerformClick()
        If btn_ungleichNull.BackColor = Color.GreenYellow Then btn_ungleichNull.PerformClick()
        If btn_Bestellvorschlag.BackColor = Color.GreenYellow Then btn_Bestellvorschlag.PerformClick()
    End Sub

    Private Sub ComboBox_lieferant_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_lieferant.SelectedIndexChanged
        ' A supplier change likewise re-runs the active view with the new supplier filter.
        If btn_alleArtikel.BackColor = Color.GreenYellow Then btn_alleArtikel.PerformClick()
        If btn_ungleichNull.BackColor = Color.GreenYellow Then btn_ungleichNull.PerformClick()
        If btn_Bestellvorschlag.BackColor = Color.GreenYellow Then btn_Bestellvorschlag.PerformClick()
    End Sub

    Private Sub TextBox_Schlusstext_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Schlusstext.TextChanged
        ' The closing text is saved on every change, but it appears in the report only after a
        ' view is rebuilt, for example through btn_anzeigen.
        My.Settings.Schlusstext = TextBox_Schlusstext.Text
    End Sub

    Private Sub btn_anzeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_anzeigen.Click
        ' Rebuilds the order proposal with the current supplier and closing text.
        btn_Bestellvorschlag.PerformClick()
    End Sub

    Private Sub Panel_vorschau_Paint(sender As Object, e As PaintEventArgs) Handles Panel_vorschau.Paint

    End Sub

    Private Sub CheckBox_NurArtikelMitGebinde_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_NurArtikelMitGebinde.CheckedChanged

    End Sub

    Private Sub CheckBox_NurArtikelMitGebinde_Click(sender As Object, e As EventArgs) Handles CheckBox_NurArtikelMitGebinde.Click
        ' Saves the Gebinde option and rebuilds the nonzero-stock view, the only view that uses
        ' it.
        My.Settings.NurArtikelMitGebindeZeigen = CheckBox_NurArtikelMitGebinde.Checked
        btn_ungleichNull_Click(sender, e)
    End Sub
End Class
