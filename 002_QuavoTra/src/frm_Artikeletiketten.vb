' Builds a preview of one article price label and prints it through a VPE Professional control
' held in a single field. Form load, Enter in a text box, the search and preview buttons and combo
' text changes all lead to EtikettenErstellen. It validates the inputs, saves them to My.Settings,
' finds the article in Artikelliste and lays out the chosen form type. Printing only sends the
' document that the last successful EtikettenErstellen call left open, so a preview must exist
' first. Option Compare Text makes the string comparisons below case-insensitive, including the
' Select Case on the form type.
Option Compare Text

Imports System.ComponentModel
Imports IDEALSoftware.VpeProfessional

Public Class frm_Artikeletiketten
    ''' <summary>
    ''' Reused for every rebuild: EtikettenErstellen closes any open document on it before opening a
    ''' new one, and the print handler prints whatever document it holds at that moment.
    ''' </summary>
    Private VPEReport As New VpeControl


    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the preview from the current inputs in a fixed order: validate, save settings, find
    ''' the article, reset and configure the control, lay out one form type, then set the page
    ''' height to the height used. It returns silently when the printer, form type or article number
    ''' is empty, so handlers can call it while the form is only partly filled.
    ''' </summary>
    Sub EtikettenErstellen()
        If ComboBox_drucker.Text = "" Or ComboBox_formulartyp.Text = "" Or TextBox_Artikelnummer.Text = "" Then Exit Sub

        ' Stueckzahl is only checked here and is neither saved nor used for the layout; the copy
        ' count is applied when printing.
        If Not IsNumeric(TextBox_breite.Text) Or Not IsNumeric(TextBox_Linkerrand.Text) Or Not IsNumeric(TextBox_Obererrand.Text) Or Not IsNumeric(TextBox_Stueckzahl.Text) Then
            MessageboxSelf("Falsche Bemaßungen!", "",
                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' The placeholder entry that opens the printer dialog is never stored as the label
        ' printer; an empty setting is stored instead.
        If ComboBox_drucker.Text <> "add printer ..." Then
            My.Settings.Etikettendrucker = ComboBox_drucker.Text
        Else
            My.Settings.Etikettendrucker = ""
        End If
        My.Settings.Etikette = ComboBox_formulartyp.Text
        My.Settings.EtikettBreite = TextBox_breite.Text
        My.Settings.EtikettLinkerRand = TextBox_Linkerrand.Text
        My.Settings.EtikettObererRand = TextBox_Obererrand.Text
        My.Settings.Save()

        lbl_warnung.Visible = False
        ' This only shows a warning, and the build continues. Example with width 5.7: a left
        ' margin above 3.2 (5.7 - 2.5), a top margin above 3, a negative margin or a width below 1
        ' makes the label visible.
        If My.Settings.EtikettLinkerRand > My.Settings.EtikettBreite - 2.5 Or My.Settings.EtikettObererRand > 3 Or My.Settings.EtikettLinkerRand < 0 Or My.Settings.EtikettBreite < 1 Or My.Settings.EtikettObererRand < 0 Then
            lbl_warnung.Visible = True
        End If

        ' Loads by the typed number; the code then reads the article from index
        ' MaxArtikelAnzahlEver, the slot that supplies all label content below.
        LadeArtikelDatenbank(MaxArtikelAnzahlEver, TextBox_Artikelnummer.Text)

        ' No article has that number, so the typed text is tried as an EAN. Doubling the quotes
        ' keeps the value inside the SQL string literal, e.g. 12'3 becomes '12''3'. The filter is
        ' cleared right after the single filtered load so later loads are unfiltered, and the
        ' first filtered hit is read from index 1.
        If Artikelliste(MaxArtikelAnzahlEver).Artikelnummer <> TextBox_Artikelnummer.Text Then
            ArtikelSucheSQLGlobal = " WHERE EAN='" & Replace(TextBox_Artikelnummer.Text, "'", "''") & "'"
            LadeArtikelDatenbank(0, "")
            ArtikelSucheSQLGlobal = ""
            ' With no EAN match either, the box is cleared, the list is reloaded unfiltered and no
            ' preview is built.
            If Artikelliste(1).EAN <> TextBox_Artikelnummer.Text Then
                TextBox_Artikelnummer.Text = ""
                LadeArtikelDatenbank(0, "")
                Exit Sub
            Else
                ' An EAN match replaces the box text with the article number, so the label, the
                ' saved state and later rebuilds use the number; the list is reloaded unfiltered
                ' before the article goes into its slot.
                TextBox_Artikelnummer.Text = Artikelliste(1).Artikelnummer
                LadeArtikelDatenbank(0, "")
                LadeArtikelDatenbank(MaxArtikelAnzahlEver, TextBox_Artikelnummer.Text)
            End If
        End If


        Dim Linkerrand As Double = 0
        Dim Breite As Double = 0
        Dim Oberererrand As Double = 0

        Linkerrand = CDbl(TextBox_Linkerrand.Text)
        ' Breite is the right edge, not the width: every text box and barcode runs from Linkerrand
        ' to Breite. Example: width 5.7 and left margin 0.2 give Breite 5.9, a box 5.7 wide and a
        ' page width of 5.9.
        Breite = CDbl(TextBox_breite.Text) + CDbl(TextBox_Linkerrand.Text)
        Oberererrand = CDbl(TextBox_Obererrand.Text)

        ' An old document must be closed before OpenDoc; the second IsOpen check below handles the
        ' case where it is still open.
        If VPEReport.IsOpen() = True Then
            VPEReport.CloseDoc()
        End If

        ' VpeControl auf das Formular setzen
        Begrenzungspanel.Controls.Add(VPEReport)

        ' VpeControl skalieren
        VPEReport.Width = Begrenzungspanel.Width - 4
        VPEReport.Height = Begrenzungspanel.Height - 4
        VPEReport.ExternalWindow = False
        VPEReport.Left = 1
        VPEReport.Top = 1

        ' VpeControl konfigurieren
        VPEReport.Rulers = False
        VPEReport.ToolBar = False
        VPEReport.tbClose = False
        VPEReport.tbGrid = False
        VPEReport.tbOpen = False
        VPEReport.tbPrintSetup = False
        VPEReport.tbPrint = False
        VPEReport.tbScale = False
        VPEReport.tbSave = False
        VPEReport.tbMail = False
        VPEReport.tbHelp = False
        VPEReport.tbNavigate = False
        VPEReport.tbAbout = False
        VPEReport.StatusBar = False
        VPEReport.PageScroller = False
        VPEReport.GridVisible = False
        VPEReport.BorderStyle = BorderStyle.None
        VPEReport.Text = "Etikette.pdf"
        ' If the document is still open after the close above, the whole layout is skipped and
        ' only a log entry and a debug message box appear.
        If VPEReport.IsOpen() = True Then
            ErrorLog(" VPE Dokument noch offen Tagab (Doppelklick)", False)
            MsgBox("Debug-Info: zu schnell hintereinander, vpe dokument noch offen")
        Else
        VPEReport.OpenDoc()
        ' Speicherdateiname festlegen
        VPEReport.SaveFileName = "Etikette.pdf"

        VPEReport.DevCopies = 1

        ' These page and paper sizes are provisional: after the form type is laid out, the height
        ' is replaced by the height actually used.
        VPEReport.PageFormat = PageFormat.UserDefined
        ' Breite/Höhe für optimale Vorschaudarstellung setzen
        VPEReport.PageWidth = Breite
        VPEReport.PageHeight = 5

        ' Papierbreite/-höhe für den Ausdruck festlegen
        VPEReport.DevPaperWidth = Breite
        VPEReport.DevPaperHeight = 297

        ' Statustext für den Druckvorgang setzen
        VPEReport.StatusText = "Etikette"

        ' Druckoptionen festlegen
        VPEReport.PrintOptions = CType(20, PrintOptions)

        ' Position und Ausmaße (Breite, Höhe) des Ausdrucks
        ' am Papier auf Originalgröße lassen
        VPEReport.SetPrintOffset(0, 0)
        VPEReport.ScaleMode = ScaleMode.PageWidth ' Seite an Fensterbreite anpassen
        VPEReport.ScalePercent = 134

        ' Vorschau einrichten:
        '     (Fenster- und Symbolleisten)
        VPEReport.PreviewWithScrollers = False         ' Fensterleisten verbergen
        VPEReport.PerformAutoScale() ' für ScaleMode = TextWidth, PageFit, PageWidth

        ' etwas zeichnen:

        VPEReport.PenSize = 0 ' Haarlinien

        ' Formulartyp
        Select Case ComboBox_formulartyp.Text
            ' Form types are matched by their display text; any other text falls to the default
            ' layout with price, currency, barcode and two text lines. This narrow type repeats
            ' the page and paper sizes, and its paper height of 20 is overwritten after the Select
            ' like every other height.
            Case "Etiketten schmal 1"
                VPEReport.PageWidth = Breite
                VPEReport.PageHeight = 5

                ' Papierbreite/-höhe für den Ausdruck festlegen
                VPEReport.DevPaperWidth = Breite
                VPEReport.DevPaperHeight = 20

                VPEReport.SetFont("Arial", 16)
                VPEReport.TextBold = True
                VPEReport.TextItalic = False
                VPEReport.TextAlignment = TextAlignment.Right

                ' Each WriteBox has a free height, and nHeight is then added to the running top
                ' position so the next line starts below the box just written.
                VPEReport.WriteBox(Linkerrand, Oberererrand, Breite, VpeControl.VFREE, FormatNumber(Artikelliste(MaxArtikelAnzahlEver).Preis1, 2))
                Oberererrand += VPEReport.nHeight

                VPEReport.SetFont("Arial", 7)
                VPEReport.TextBold = False
                VPEReport.TextAlignment = TextAlignment.Left
                ' The currency line starts 0.3 above the bottom of the price, and the next line
                ' starts 0.3 below it. Example: a price box ending at 1.0 puts the currency at 0.7
                ' and the article line at 1.3; the currency box's nHeight is not used.
                VPEReport.WriteBox(Linkerrand, Oberererrand - 0.3, Breite, VpeControl.VFREE, My.Settings.Waehrungskuerzel)

                Oberererrand += 0.3

                VPEReport.SetFont("Arial", 8)
                VPEReport.TextBold = True
                VPEReport.TextAlignment = TextAlignment.Left
                VPEReport.WriteBox(Linkerrand, Oberererrand, Breite, VpeControl.VFREE, Artikelliste(MaxArtikelAnzahlEver).Artikelnummer & " " & Artikelliste(MaxArtikelAnzahlEver).Artikelbezeichnung)

                ' In this type the running position becomes the final page height, so the label is
                ' as tall as its lines plus 0.01.
                Oberererrand += VPEReport.nHeight + 0.01


            ' Types 2 and 3 use larger fonts and place Zusatztext at a fixed top of 2.6, then set
            ' the page height to 3 however far the lines above reached.
            Case "Etikettenformular 2"
                VPEReport.SetFont("Arial", 22)
                VPEReport.TextBold = True
                VPEReport.TextItalic = False
                VPEReport.TextAlignment = TextAlignment.Right

                VPEReport.WriteBox(Linkerrand, Oberererrand, Breite, VpeControl.VFREE, FormatNumber(Artikelliste(MaxArtikelAnzahlEver).Preis1, 2))
                Oberererrand += VPEReport.nHeight

                VPEReport.SetFont("Arial", 8)
                VPEReport.TextBold = False
                VPEReport.TextAlignment = TextAlignment.Left
                VPEReport.WriteBox(Linkerrand, Oberererrand - 0.3, Breite, VpeControl.VFREE, My.Settings.Waehrungskuerzel)

                Oberererrand += 0.3

                VPEReport.SetFont("Arial", 12)
                VPEReport.TextBold = True
                VPEReport.TextAlignment = TextAlignment.Left
                VPEReport.WriteBox(Linkerrand, Oberererrand, Breite, VpeControl.VFREE, Artikelliste(MaxArtikelAnzahlEver).Artikelnummer & " " & Artikelliste(MaxArtikelAnzahlEver).Artikelbezeichnung)

                Oberererrand += VPEReport.nHeight + 0.01

                VPEReport.SetFont("Arial", 8)
                VPEReport.TextBold = False
                VPEReport.TextAlignment = TextAlignment.Right
                VPEReport.WriteBox(Linkerrand, 2.6, Breite, VpeControl.VFREE, Artikelliste(MaxArtikelAnzahlEver).Zusatztext)
                Oberererrand = 3
            Case "Etikettenformular 3"
                VPEReport.SetFont("Arial", 24)
                VPEReport.TextBold = True
                VPEReport.TextItalic = False
                VPEReport.TextAlignment = TextAlignment.Right

                VPEReport.WriteBox(Linkerrand, Oberererrand, Breite, VpeControl.VFREE, FormatNumber(Artikelliste(MaxArtikelAnzahlEver).Preis1, 2))
                Oberererrand += VPEReport.nHeight

                VPEReport.SetFont("Arial", 8)
                VPEReport.TextBold = False
                VPEReport.TextAlignment = TextAlignment.Left
                VPEReport.WriteBox(Linkerrand, Oberererrand - 0.3, Breite, VpeControl.VFREE, My.Settings.Waehrungskuerzel)

                Oberererrand += 0.3

                VPEReport.SetFont("Arial", 12)
                VPEReport.TextBold = True
                VPEReport.TextAlignment = TextAlignment.Left
                ' Unlike type 2, the bold line shows only the description, without the article
                ' number.
                VPEReport.WriteBox(Linkerrand, Oberererrand, Breite, VpeControl.VFREE, Artikelliste(MaxArtikelAnzahlEver).Artikelbezeichnung)

                Oberererrand += VPEReport.nHeight + 0.01

                VPEReport.SetFont("Arial", 8)
                VPEReport.TextBold = False
                VPEReport.TextAlignment = TextAlignment.Right
                VPEReport.WriteBox(Linkerrand, 2.6, Breite, VpeControl.VFREE, Artikelliste(MaxArtikelAnzahlEver).Zusatztext)
                Oberererrand = 3
            Case "Etikettenformular 4"
                ' The barcode encodes the EAN, or the article number when the EAN is empty. It
                ' spans the full label width, is 1.6 tall from the typed top margin, and the page
                ' height is then set to 2.
                Dim Barcodetext As String = Artikelliste(MaxArtikelAnzahlEver).EAN
                If Barcodetext = "" Then Barcodetext = Artikelliste(MaxArtikelAnzahlEver).Artikelnummer
                VPEReport.BarcodeAlignment = BarcodeAlignment.Left
                VPEReport.Barcode(Linkerrand, CDbl(TextBox_Obererrand.Text), Breite, CDbl(TextBox_Obererrand.Text) + 1.6, IDEALSoftware.VpeProfessional.BarcodeType.Code128, Barcodetext, "")

                Oberererrand = 2
            Case Else
                ' A price of 1000 or more is written in 18 instead of 22 point, which leaves room
                ' for the extra digit in the same box width.
                If Artikelliste(MaxArtikelAnzahlEver).Preis1 < 1000 Then
                    VPEReport.SetFont("Arial", 22)
                Else
                    VPEReport.SetFont("Arial", 18)
                End If
                VPEReport.TextBold = True
                VPEReport.TextItalic = False
                VPEReport.TextAlignment = TextAlignment.Right

                VPEReport.WriteBox(Linkerrand, Oberererrand, Breite, VpeControl.VFREE, FormatNumber(Artikelliste(MaxArtikelAnzahlEver).Preis1, 2))
                Oberererrand += VPEReport.nHeight

                VPEReport.SetFont("Arial", 8)
                VPEReport.TextBold = False
                VPEReport.TextAlignment = TextAlignment.Right
                VPEReport.WriteBox(Linkerrand, Oberererrand, Breite, VpeControl.VFREE, My.Settings.Waehrungskuerzel)
                Oberererrand += VPEReport.nHeight

                Dim Barcodetext As String = Artikelliste(MaxArtikelAnzahlEver).EAN
                If Barcodetext = "" Then Barcodetext = Artikelliste(MaxArtikelAnzahlEver).Artikelnummer
                VPEReport.BarcodeAlignment = BarcodeAlignment.Left
                ' The default barcode ends at half the right edge plus 0.5, e.g. 3.45 for Breite
                ' 5.9, and is 1.2 tall from the typed top margin. The running position only
                ' advances by 0.1, so the text lines below are placed from the price and currency
                ' heights, not from the barcode.
                VPEReport.Barcode(Linkerrand, CDbl(TextBox_Obererrand.Text), Breite / 2 + 0.5, CDbl(TextBox_Obererrand.Text) + 1.2, IDEALSoftware.VpeProfessional.BarcodeType.Code128, Barcodetext, "")
                Oberererrand += 0.1


                VPEReport.SetFont("Arial", 10)
                VPEReport.TextBold = True
                VPEReport.TextAlignment = TextAlignment.Left
                VPEReport.WriteBox(Linkerrand, Oberererrand, Breite, VpeControl.VFREE, Artikelliste(MaxArtikelAnzahlEver).Artikelbezeichnung)

                Oberererrand += VPEReport.nHeight + 0.01
                VPEReport.SetFont("Arial", 8)
                VPEReport.TextBold = False
                VPEReport.TextAlignment = TextAlignment.Left
                VPEReport.WriteBox(Linkerrand, Oberererrand, Breite, VpeControl.VFREE, Artikelliste(MaxArtikelAnzahlEver).Zusatztext)

                Oberererrand = 3

        End Select


        ' Page and paper height become the last running position: 3 for types 2, 3 and the
        ' default, 2 for type 4, and the accumulated height for the narrow type.
        VPEReport.PageHeight = Oberererrand
        VPEReport.DevPaperHeight = Oberererrand
        VPEReport.Preview()


        End If

    End Sub

    ''' <summary>
    ''' Prints the document left by the last preview. The printer must exist and a document must be
    ''' open; a non-numeric or zero quantity is replaced by 1 in the box itself before it becomes
    ''' the copy count.
    ''' </summary>
    Private Sub btn_Etikettendrucken_Click(sender As Object, e As EventArgs) Handles btn_Etikettendrucken.Click

        If PrinterExists(ComboBox_drucker.Text) = False Then
            MessageboxSelf("Der gewählte Drucker '" & ComboBox_drucker.Text & "' existiert nicht. Bitte wählen Sie zuerst einen Drucker aus der Liste, welcher auf Ihrem Computer installiert ist!", "Drucker '" & ComboBox_drucker.Text & "' nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If VPEReport.IsOpen() = False Then Exit Sub

        ' Druckweg einstellen
        VPEReport.Device = ComboBox_drucker.Text

        If IsNumeric(TextBox_Stueckzahl.Text) = False Then TextBox_Stueckzahl.Text = "1"
        If CInt(TextBox_Stueckzahl.Text) = 0 Then TextBox_Stueckzahl.Text = "1"

        ' Formular drucken
        VPEReport.DevCopies = CInt(TextBox_Stueckzahl.Text)
        VPEReport.PrintDoc(False)

    End Sub

    Private Sub frm_Artikeletiketten_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the standard help mode so the form's own help is shown
        ' instead, and the cursor is then reset to the default.
        e.Cancel = True

        ZeigeHilfe(Me.Name)


        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Restores the last saved choices. Assigning the combo texts raises their TextChanged
    ''' handlers, which call EtikettenErstellen before the text boxes are filled; the call at the
    ''' end builds the preview with every field set.
    ''' </summary>
    Private Sub frm_Artikeletiketten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BefuelleComboMitDruckern(ComboBox_drucker)
        ComboBox_drucker.Text = My.Settings.Etikettendrucker
        ComboBox_formulartyp.Text = My.Settings.Etikette
        TextBox_breite.Text = My.Settings.EtikettBreite.ToString
        TextBox_Linkerrand.Text = My.Settings.EtikettLinkerRand.ToString
        TextBox_Obererrand.Text = My.Settings.EtikettObererRand.ToString

        ' Only numeric values are compared, so an empty stored setting is left as it is instead
        ' of failing the numeric conversion, and negative values convert as well.
        If IsNumeric(TextBox_breite.Text) AndAlso CDbl(TextBox_breite.Text) > 10 Then TextBox_breite.Text = "5,7"
        ' Like the width above, margins larger than 1 fall back to the defaults that
        ' PictureBox_Standardraender also sets; these are written with a decimal comma, which CDbl
        ' reads according to the current culture.
        If IsNumeric(TextBox_Linkerrand.Text) AndAlso CDbl(TextBox_Linkerrand.Text) > 1 Then TextBox_Linkerrand.Text = "0,2"
        If IsNumeric(TextBox_Obererrand.Text) AndAlso CDbl(TextBox_Obererrand.Text) > 1 Then TextBox_Obererrand.Text = "0,2"
        ' The form starts with the article held in GlobalSuchArtikel.
        TextBox_Artikelnummer.Text = GlobalSuchArtikel
        EtikettenErstellen()
    End Sub

    Private Sub btn_Artikelsuchen_Click(sender As Object, e As EventArgs) Handles btn_Artikelsuchen.Click
        ' Cleared first so a stale value is not reused; if the search leaves it empty,
        ' EtikettenErstellen returns at its first check.
        GlobalSuchArtikel = ""
        frm_ArtikelSuche.ShowDialog()
        TextBox_Artikelnummer.Text = GlobalSuchArtikel
        EtikettenErstellen()
    End Sub

    ''' <summary>
    ''' Shared by all five input boxes: Enter rebuilds the preview, and other keys only edit the
    ''' text.
    ''' </summary>
    Private Sub TextBox_breite_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_breite.KeyUp, TextBox_Linkerrand.KeyUp, TextBox_Obererrand.KeyUp, TextBox_Artikelnummer.KeyUp, TextBox_Stueckzahl.KeyUp
        'Keycode = 13 = ENTER
        If e.KeyCode = Keys.Enter Then EtikettenErstellen()
    End Sub

    Private Sub ComboBox_drucker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_drucker.SelectedIndexChanged
        ' Choosing the placeholder entry opens the printer dialog, then refills the list so a
        ' printer added there appears.
        If ComboBox_drucker.Text = "add printer ..." Then
            frm_drucker.ShowDialog()
            BefuelleComboMitDruckern(ComboBox_drucker)
        End If
    End Sub

    Private Sub btn_vorschau_Click(sender As Object, e As EventArgs) Handles btn_vorschau.Click
        EtikettenErstellen()
    End Sub

    ''' <summary>
    ''' Every change of the form type text, including typing, rebuilds the preview.
    ''' </summary>
    Private Sub ComboBox_formulartyp_TextChanged(sender As Object, e As EventArgs) Handles ComboBox_formulartyp.TextChanged
        EtikettenErstellen()
    End Sub

    ''' <summary>
    ''' A printer change rebuilds the preview, which also saves the new choice to My.Settings at
    ''' once.
    ''' </summary>
    Private Sub ComboBox_drucker_TextChanged(sender As Object, e As EventArgs) Handles ComboBox_drucker.TextChanged
        EtikettenErstellen()
    End Sub

    ''' <summary>
    ''' Only resets the three fields; the preview changes on the next Enter, preview click or other
    ''' rebuild.
    ''' </summary>
    Private Sub PictureBox_Standardraender_Click(sender As Object, e As EventArgs) Handles PictureBox_Standardraender.Click
        TextBox_breite.Text = "5,7"
        TextBox_Linkerrand.Text = "0,2"
        TextBox_Obererrand.Text = "0,2"
    End Sub
End Class
