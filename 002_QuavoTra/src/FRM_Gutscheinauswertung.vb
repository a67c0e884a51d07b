' Builds a voucher report from sales rows in the Umsaetze table of a password-protected Jet
' database and shows it in a VPE preview embedded in the form. ZeigeGutscheinAuswertung reads
' every voucher row and totals them per article number and price in GutscheinListe. It then draws
' either an A4 layout or a narrow receipt layout into the shared VPEReport control. Load and the
' receipt checkbox rebuild the report. The print and PDF buttons only act on a document a build
' has already opened. Option Compare Text makes every string comparison here case-insensitive,
' including the article-number matching and the printer-name lookup.
Option Compare Text

Imports System.Data.OleDb
Imports IDEALSoftware.VpeProfessional

Public Class FRM_Gutscheinauswertung
    ''' <summary>
    ''' A single control is reused for every rebuild: the open document is closed, the control is
    ''' configured again and then reopened, so print and PDF always use the most recent build.
    ''' </summary>
    Private VPEReport As New VpeControl
    ''' <summary>
    ''' Verkauft sums positive quantities and Eingeloest sums negative ones, so Eingeloest is zero
    ''' or below. imUmlauf is their sum, and Wert is the unit price that forms part of the grouping
    ''' key.
    ''' </summary>
    Structure GutscheinlisteStructure1
        Dim Artikelnummer As String
        Dim Bezeichnung As String
        Dim Eingeloest As Double
        Dim Verkauft As Double
        Dim imUmlauf As Double
        Dim Wert As Double
    End Structure

    ''' <summary>
    ''' Slot 0 is never used, since every loop starts at 1. The ReDim in ZeigeGutscheinAuswertung
    ''' resizes this to slots 0..5000 and clears earlier contents, so each rebuild starts from an
    ''' empty list.
    ''' </summary>
    Public GutscheinListe(1) As GutscheinlisteStructure1

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The combo is filled before the saved printer name is assigned so the name can match an
    ''' entry. The checkbox is restored before the build because the layout depends on it, and
    ''' setting Checked in code does not raise the Click handler.
    ''' </summary>
    Private Sub FRM_Gutscheinauswertung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BefuelleComboMitDruckern(ComboBox_drucker)
        ComboBox_drucker.Text = My.Settings.TagAbDrucker
        CheckBox_Bondrucker.Checked = My.Settings.BerichtIstBonDrucker

        ZeigeGutscheinAuswertung()
    End Sub

    Private Sub btn_drucken_Click(sender As Object, e As EventArgs) Handles btn_drucken.Click
        ' Nothing is printed until a build has opened the document.
        If VPEReport.IsOpen = False Then Exit Sub

        If Not PrinterExists(ComboBox_drucker.Text) Then
            MessageBox.Show("Der gewählte Drucker '" & ComboBox_drucker.Text & "' existiert nicht. Bitte wählen Sie zuerst einen Drucker aus der Liste, welcher auf Ihrem Computer installiert ist!", "Drucker '" & ComboBox_drucker.Text & "' nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            VPEReport.Device = ComboBox_drucker.Text
            ' The check only warns. Printing goes ahead even when the receipt printer reports a
            ' physical page height below 100.
            If CheckBox_Bondrucker.Checked = True And CDbl(VPEReport.DevPhysPageHeight.ToString) < 100 Then
                MessageBox.Show("Bitte stellen Sie das Papierformat Ihres Bondruckers auf die längste Länge (meist 3276mm), damit der vollständige Report gedruckt werden kann!" & vbCrLf & vbCrLf & "Möglicherweise wird dieser Report nicht vollständig gedruckt!", "Papierformat falsch", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            VPEReport.PrintDoc(False)
        End If
    End Sub

    Private Sub btn_pdf_Click(sender As Object, e As EventArgs) Handles btn_pdf.Click
        If VPEReport.IsOpen = False Then Exit Sub
        ' The PDF is always written to the same temp.pdf in the PDF subfolder, which overwrites
        ' the previous export.
        VPEReport.WriteDoc(IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"))
        ZeigePDF(IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"), VPEReport)
    End Sub

    ''' <summary>
    ''' Reads the data, aggregates it and lays out the whole report in one pass, so every toggle
    ''' reruns the query and redraws from scratch.
    ''' </summary>
    Sub ZeigeGutscheinAuswertung()
        Dim objOleDBConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & IO.Path.Combine(FlexX_Datenverzeichnis, "Umsaetze.bfp") & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim objOleDBCommand As New OleDbCommand
        Dim objOleDBDataReader As OleDbDataReader
        Dim MaxArtikel As Integer

        objOleDBCommand.Connection = objOleDBConnection
        ' The LIKE pattern matches any group containing "utschein" anywhere, and rows with PLU
        ' 'FIS' are excluded. Sorting by PLU only orders the rows; the aggregation below does not
        ' depend on it.
        objOleDBCommand.CommandText = "SELECT * FROM Umsaetze WHERE Artikelgruppe like '%utschein%' AND PLU <> 'FIS' ORDER By PLU"

        objOleDBConnection.Open()
        objOleDBDataReader = objOleDBCommand.ExecuteReader()

        'Nur so viele Artikel anzeigen als maxArtikel angegeben ist
        MaxArtikel = 5000
        'Maximale Artikelanzahl in der Datenbank
        ReDim GutscheinListe(MaxArtikel)

        Dim ArtikelNr As String = ""
        Dim ArtikelBezeichnung As String = ""
        Dim ArtikelPreis As Double = 0
        Dim Artikelmenge As Double = 0
        Dim ArtikelExistiert As Boolean = False

        ' Rows are grouped by the pair of PLU and price. For example, rows (G50, 50, +2), (G50,
        ' 50, -1) and (G50, 50, +1) give one entry with Verkauft 3 and Eingeloest -1. The same PLU
        ' at price 25 gets its own entry.
        While objOleDBDataReader.Read = True
            ArtikelNr = objOleDBDataReader("PLU").ToString
            ArtikelBezeichnung = objOleDBDataReader("Bezeichnung").ToString
            ' Verkauftspreis and Menge must be numeric, because the implicit conversion to Double
            ' fails on a null value.
            ArtikelPreis = objOleDBDataReader("Verkaufspreis")
            Artikelmenge = objOleDBDataReader("Menge")
            ArtikelExistiert = False

            'Noch keine Artikel in der Liste
            If GutscheinListe(1).Artikelnummer = "" Then
                ArtikelExistiert = False
            Else
                'sonst: jede Zeile auf Bestand von vorhandenen Artikeln vergleichen
                For I = 1 To MaxArtikel
                    'wenn ja, dann Menge zum vorhandenen Artikel zuzählen
                    If GutscheinListe(I).Artikelnummer = ArtikelNr And GutscheinListe(I).Wert = ArtikelPreis Then
                        Select Case Artikelmenge
                            Case Is > 0
                                GutscheinListe(I).Verkauft += Artikelmenge
                            Case Is < 0
                                GutscheinListe(I).Eingeloest += Artikelmenge
                        End Select
                        ArtikelExistiert = True

                        Exit For
                    End If
                Next

            End If

            If ArtikelExistiert = False Then
                'wenn nein, dann Artikel neu hinzufügen
                For I = 1 To MaxArtikel
                    If GutscheinListe(I).Artikelnummer = "" Then
                        GutscheinListe(I).Artikelnummer = ArtikelNr
                        GutscheinListe(I).Bezeichnung = ArtikelBezeichnung
                        GutscheinListe(I).Wert = ArtikelPreis
                        Select Case Artikelmenge
                            Case Is > 0
                                GutscheinListe(I).Verkauft = Artikelmenge
                            Case Is < 0
                                GutscheinListe(I).Eingeloest = Artikelmenge
                        End Select
                        Exit For
                    End If
                Next
            End If
        End While

        Dim SummeImUmlauf As Double = 0
        Dim SummeVerkauft As Double = 0
        Dim SummeEingeloest As Double = 0

        ' Stops at the first empty slot, relying on that contiguity. For example, Verkauft 3 plus
        ' Eingeloest -1 gives 2 in circulation, and at Wert 50 this adds 100 to SummeImUmlauf.
        ' SummeVerkauft and SummeEingeloest stay quantities, not money.
        For I = 1 To MaxArtikel
            If GutscheinListe(I).Artikelnummer <> "" Then
                GutscheinListe(I).imUmlauf = (GutscheinListe(I).Verkauft + GutscheinListe(I).Eingeloest)
                SummeImUmlauf += (GutscheinListe(I).imUmlauf * GutscheinListe(I).Wert)
                SummeVerkauft += GutscheinListe(I).Verkauft
                SummeEingeloest += GutscheinListe(I).Eingeloest
            Else
                Exit For
            End If
        Next

        objOleDBDataReader.Close()
        objOleDBConnection.Close()

        'Start der Berichtsparameter
        Dim ReportX As Double = 0
        Dim ReportY As Double = 0
        ' ReportX is the left edge: 0 on a receipt and 2 on A4. ReportRände is the right end of
        ' the separator lines and the footer width: 7.2 on a receipt and 19 on A4.
        If CheckBox_Bondrucker.Checked = True Then
            ReportX = 0
        Else
            ReportX = 2
        End If

        Dim ReportRände As Double = 0
        If CheckBox_Bondrucker.Checked = True Then
            ReportRände = 7.2
        Else
            ReportRände = 19
        End If

        'Holt den seitenverkehrten x-Offset aus der Tabelle
        For B = 0 To 255
            If DruckerHardware(B).Druckername = ComboBox_drucker.Text Then
                'Drucker mit der Tabelle vergleichen und Offset addieren
                ReportX = ReportX + DruckerHardware(B).XOffsetBerichte
                ReportRände = ReportRände + DruckerHardware(B).XOffsetBerichte
                Exit For
            End If
        Next


        'Create and open the document
        If VPEReport.IsOpen Then VPEReport.CloseDoc()
        Panel_vorschau.Controls.Add(VPEReport)
        VPEReport.Width = Panel_vorschau.Width - 4
        VPEReport.Height = Panel_vorschau.Height - 4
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

        VPEReport.Text = "Gutscheine_QuavoTra"

        ' If the document is still open after the close above, the build is logged and abandoned,
        ' and the previous preview stays.
        If VPEReport.IsOpen Then
            ErrorLog(" VPE Dokument noch offen Lagerbestandsliste (Doppelklick)", False)
            MsgBox("Debug-Info: zu schnell hintereinander, vpe dokument noch offen")
            Exit Sub
        Else
            VPEReport.OpenDoc()
        End If

        VPEReport.SaveFileName = "Gutscheine_QuavoTra.pdf"

        VPEReport.DevCopies = 1

        ' On a receipt, the page width grows by twice the left offset; for example, ReportX 0.3
        ' gives 7.8. The height of 297 is only a starting value, and the height is trimmed to the
        ' content at the end.
        If CheckBox_Bondrucker.Checked = True Then
            ReportY = 0
            VPEReport.PageFormat = PageFormat.UserDefined
            VPEReport.PageWidth = 7.2 + (ReportX * 2)
            VPEReport.PageHeight = 297
            VPEReport.DevPaperWidth = 7.6
            VPEReport.DevPaperHeight = 297
            VPEReport.StatusText = "80 mm Bon"
            VPEReport.PrintOptions = CType(20, PrintOptions)
            VPEReport.PerformAutoScale()
        Else
            ReportY = 1.5
            VPEReport.PageFormat = PageFormat.A4
            VPEReport.StatusText = "A4"
            VPEReport.PrintOptions = CType(20, PrintOptions)
            VPEReport.PerformAutoScale()
        End If

        VPEReport.Device = ComboBox_drucker.Text

        VPEReport.SetPrintOffset(0, 0)
        VPEReport.PenSize = 0

        'Logo und Firmenadresse schreiben!
        Dim bildspeicher As String = IO.Path.Combine(FlexX_Datenverzeichnis, "xXlogo.jpg")
        If Not IO.File.Exists(bildspeicher) Then
            IO.File.WriteAllBytes(bildspeicher, My.Resources.xXlogo)
        End If
        If IO.File.Exists(bildspeicher) = True And CheckBox_Bondrucker.Checked = False Then
            VPEReport.Picture(17, ReportY, 19, VpeControl.VFREE, bildspeicher)
            VPEReport.SetFont("Arial", 10)
            VPEReport.TextBold = False
            VPEReport.TextAlignment = TextAlignment.Right
            VPEReport.WriteBox(ReportX, 3, 19, VpeControl.VFREE, "TorleVia FlexX PRO")
        End If


        VPEReport.SetFont("Arial", 18)
        VPEReport.TextBold = True
        VPEReport.TextAlignment = TextAlignment.Left
        VPEReport.WriteBox(ReportX, ReportY, 19, VpeControl.VFREE, "Gutscheinübersicht")
        ' nHeight is the height of the box just written, so adding it plus a gap moves ReportY
        ' below that text.
        ReportY = ReportY + VPEReport.nHeight + 1

        VPEReport.SetFont("Arial", 10)

        VPEReport.TextBold = False
        VPEReport.WriteBox(ReportX, ReportY, 19, VpeControl.VFREE, "Druckdatum:")
        VPEReport.WriteBox(ReportX + 3, ReportY, 19, VpeControl.VFREE, Now.ToString)
        ReportY = ReportY + VPEReport.nHeight + 0.2

        VPEReport.WriteBox(ReportX, ReportY, 19, VpeControl.VFREE, "Gedruckt von:")
        VPEReport.WriteBox(ReportX + 3, ReportY, 19, VpeControl.VFREE, Bediener(BedienerIndex).Name)
        ReportY = ReportY + VPEReport.nHeight + 1


        ' Right-aligned boxes all start at ReportX and differ only in their right edge, and that
        ' right edge fixes the column position.
        If CheckBox_Bondrucker.Checked = True Then
            VPEReport.TextAlignment = TextAlignment.Left
            VPEReport.WriteBox(ReportX, ReportY, 19, VpeControl.VFREE, "Gutschein")
            VPEReport.TextAlignment = TextAlignment.Right
            VPEReport.SetFont("Arial", 8)
            VPEReport.WriteBox(ReportX, ReportY, 4.8, VpeControl.VFREE, "Preis")
            VPEReport.WriteBox(ReportX, ReportY, 6, VpeControl.VFREE, "verkauft")
            VPEReport.WriteBox(ReportX, ReportY, 7.2, VpeControl.VFREE, "eingelöst")
            VPEReport.SetFont("Arial", 10)
            ReportY = ReportY + VPEReport.nHeight + 0.2
        Else
            VPEReport.TextAlignment = TextAlignment.Left
            VPEReport.WriteBox(ReportX, ReportY, 19, VpeControl.VFREE, "Artikelnr.")
            VPEReport.WriteBox(ReportX + 2, ReportY, 19, VpeControl.VFREE, "Gutschein")
            VPEReport.TextAlignment = TextAlignment.Right
            VPEReport.WriteBox(ReportX, ReportY, 13, VpeControl.VFREE, "Preis")
            VPEReport.WriteBox(ReportX, ReportY, 15, VpeControl.VFREE, "verkauft")
            VPEReport.WriteBox(ReportX, ReportY, 17, VpeControl.VFREE, "eingelöst")
            VPEReport.WriteBox(ReportX, ReportY, 19, VpeControl.VFREE, "im Umlauf")
            ReportY = ReportY + VPEReport.nHeight + 0.2
        End If

        ReportY = ReportY + 0.1
        VPEReport.Line(ReportX, ReportY, ReportRände, ReportY)
        ReportY = ReportY + 0.1


        Dim Cursorposition As Double = 0
        Dim PLUNummer As String = ""

        ' Unlike the totals loop, this scans all slots and skips empty ones. Eingeloest is negated
        ' so that redeemed counts print as positive numbers.
        For I = 1 To MaxArtikel
            If GutscheinListe(I).Artikelnummer <> "" Then
                If CheckBox_Bondrucker.Checked = True Then
                    VPEReport.TextAlignment = TextAlignment.Right
                    VPEReport.WriteBox(ReportX, ReportY, 5.2, VpeControl.VFREE, FormatNumber(GutscheinListe(I).Wert, 2))
                    VPEReport.WriteBox(ReportX, ReportY, 6.2, VpeControl.VFREE, FormatNumber(GutscheinListe(I).Verkauft, 2))
                    VPEReport.WriteBox(ReportX, ReportY, 7.2, VpeControl.VFREE, FormatNumber(GutscheinListe(I).Eingeloest * -1, 2))
                    VPEReport.TextAlignment = TextAlignment.Left
                    VPEReport.WriteBox(ReportX, ReportY, 4.5, VpeControl.VFREE, GutscheinListe(I).Bezeichnung)
                    ReportY = ReportY + VPEReport.nHeight
                Else
                    VPEReport.TextAlignment = TextAlignment.Right
                    VPEReport.WriteBox(ReportX, ReportY, 13, VpeControl.VFREE, FormatNumber(GutscheinListe(I).Wert, 2))
                    VPEReport.WriteBox(ReportX, ReportY, 15, VpeControl.VFREE, FormatNumber(GutscheinListe(I).Verkauft, 2))
                    VPEReport.WriteBox(ReportX, ReportY, 17, VpeControl.VFREE, FormatNumber(GutscheinListe(I).Eingeloest * -1, 2))
                    VPEReport.WriteBox(ReportX, ReportY, 19, VpeControl.VFREE, FormatNumber(GutscheinListe(I).imUmlauf, 2))
                    VPEReport.TextAlignment = TextAlignment.Left
                    VPEReport.WriteBox(ReportX, ReportY, 19, VpeControl.VFREE, GutscheinListe(I).Artikelnummer)
                    VPEReport.WriteBox(ReportX + 2, ReportY, 12, VpeControl.VFREE, GutscheinListe(I).Bezeichnung)
                    ReportY = ReportY + VPEReport.nHeight
                    ' Only the A4 layout breaks pages. Past 26 it writes a continuation note and
                    ' restarts the next page at 1.5, while a receipt keeps growing as one long
                    ' page.
                    If ReportY > 26 Then
                        VPEReport.WriteBox(ReportX, ReportY + 0.4, 19, VpeControl.VFREE, "Fortsetzung nächste Seite >>>>")
                        ReportY = 1.5
                        VPEReport.PageBreak()
                    End If


                End If
            End If
        Next

        ReportY = ReportY + 0.1
        VPEReport.Line(ReportX, ReportY, ReportRände, ReportY)
        ReportY = ReportY + 0.1

        If CheckBox_Bondrucker.Checked = True Then
            VPEReport.TextAlignment = TextAlignment.Right
            VPEReport.WriteBox(ReportX, ReportY, 6.2, VpeControl.VFREE, FormatNumber(SummeVerkauft, 2))
            VPEReport.WriteBox(ReportX, ReportY, 7.2, VpeControl.VFREE, FormatNumber(SummeEingeloest * -1, 2))
            ReportY = ReportY + VPEReport.nHeight

        Else
            VPEReport.TextAlignment = TextAlignment.Right
            VPEReport.WriteBox(ReportX, ReportY, 15, VpeControl.VFREE, FormatNumber(SummeVerkauft, 2))
            VPEReport.WriteBox(ReportX, ReportY, 17, VpeControl.VFREE, FormatNumber(SummeEingeloest * -1, 2))
            ' This A4 column total is a quantity: sold plus the negative redeemed count. The money
            ' value in circulation is printed separately below.
            VPEReport.WriteBox(ReportX, ReportY, 19, VpeControl.VFREE, FormatNumber(SummeEingeloest + SummeVerkauft, 2))
            ReportY = ReportY + VPEReport.nHeight
            If ReportY > 26 Then
                VPEReport.WriteBox(ReportX, ReportY + 0.4, 19, VpeControl.VFREE, "Fortsetzung nächste Seite >>>>")
                ReportY = 1.5
                VPEReport.PageBreak()
            End If
        End If


        ' Adds an extra gap of one line height plus 0.5 before the value line.
        ReportY = ReportY + VPEReport.nHeight + 0.5

        VPEReport.TextAlignment = TextAlignment.Left
        VPEReport.WriteBox(ReportX, ReportY, 19, VpeControl.VFREE, "Summe im Umlauf:")
        VPEReport.TextAlignment = TextAlignment.Right
        ' The value total is right-aligned at 7.2 in both layouts, so on A4 it sits left of the
        ' table columns.
        VPEReport.WriteBox(ReportX, ReportY, 7.2, VpeControl.VFREE, FormatNumber(SummeImUmlauf, 2))

        ReportY = ReportY + VPEReport.nHeight + 0.5

        ' A final A4 page break keeps the footer from running past 26.
        If ReportY > 26 And CheckBox_Bondrucker.Checked = False Then
            VPEReport.WriteBox(ReportX, ReportY + 0.4, 19, VpeControl.VFREE, "Fortsetzung nächste Seite >>>>")
            ReportY = 1.5
            VPEReport.PageBreak()
        End If

        'PAGE FOOTER
        ReportY = ReportY + 1
        VPEReport.TextBold = False
        VPEReport.SetFont("Arial", 8)


        VPEReport.TextAlignment = TextAlignment.Center
        ' The footer is centered across the full width from ReportX to ReportRände.
        VPEReport.WriteBox(ReportX, ReportY, ReportRände, VpeControl.VFREE, "TorleVia FlexX PRO " & ChrW(169) & Now.Year.ToString & " torlevia.at Software OG")

        'Seitenlänge an Länge des Rachnungsausdrucks anpassen
        VPEReport.PageHeight = ReportY + 1

        ' Since ExternalWindow is off, the preview appears inside Panel_vorschau.
        VPEReport.Preview()
    End Sub

    ''' <summary>
    ''' The setting is saved before the rebuild so the next load uses the same layout. The form is
    ''' disabled during the rebuild so repeated clicks cannot start another build while the document
    ''' is open.
    ''' </summary>
    Private Sub CheckBox_Bondrucker_Click(sender As Object, e As EventArgs) Handles CheckBox_Bondrucker.Click
        My.Settings.BerichtIstBonDrucker = CheckBox_Bondrucker.Checked
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ZeigeGutscheinAuswertung()
        Me.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' The "add printer ..." entry opens the printer dialog, refills the list and clears the
    ''' selection. Any other choice is only saved and does not rebuild the report, so the hardware
    ''' offset from the last build stays until the next rebuild.
    ''' </summary>
    Private Sub ComboBox_drucker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_drucker.SelectedIndexChanged
        If ComboBox_drucker.Text = "add printer ..." Then
            frm_drucker.ShowDialog()
            BefuelleComboMitDruckern(ComboBox_drucker)
            ComboBox_drucker.Text = ""
        Else
            My.Settings.TagAbDrucker = ComboBox_drucker.Text
        End If
    End Sub
End Class
