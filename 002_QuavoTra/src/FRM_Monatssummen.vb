' Builds a printable control list of daily closings (Tagesabschlüsse) from a sales database. The
' list covers either one calendar month or an inclusive range of closing numbers.
' btn_erstellen_Click checks the choice and calls ErstellePeriodenBericht, which queries the Jet
' database and fills the shared Tagesabschluesse array, keeping the largest sum in slot 9999.
' GenerierePeriodenKontrolliste then lays out the VPE preview from that array. The form-level
' Report control serves the preview, PDF, print and email handlers, and each of them does nothing
' until a document is open; RadioButton1 selects month mode and RadioButton2 range mode.
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Imports IDEALSoftware.VpeProfessional
Public Class FRM_Monatssummen

#Region "Vorbereitungen"

    ''' <summary>
    ''' One VPE control is reused for every generated list; it is added to Panel_vorschau on each
    ''' generation, and its IsOpen state decides whether the export, print and email buttons act.
    ''' </summary>
    Dim Report As New IDEALSoftware.VpeProfessional.VpeControl

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form starts in month mode on the current month and fills the printer, database and both
    ''' day pickers; the day pickers load from the default database Umsaetze.bfp until another one
    ''' is chosen.
    ''' </summary>
    Private Sub FRM_Monatssummen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Now
        lbl_datum.Text = Format(DateTimePicker1.Value, "MMMM yyyy")

        BefuelleComboMitDruckern(ComboBox_drucker)
        BefuelleComboMitUmsatzDatenbanken(ComboBox_Datenbank, False)
        BefuelleComboMitTagesabschluessen(ComboBox_TagVon, "Umsaetze.bfp", False, False)
        BefuelleComboMitTagesabschluessen(ComboBox_TagBis, "Umsaetze.bfp", False, False)

    End Sub

    ''' <summary>
    ''' Moves the month forward and forces month mode, since the month only applies with
    ''' RadioButton1; handling DoubleClick as well lets a quick second click count as another step.
    ''' </summary>
    Private Sub PictureBox_ArtNrPlus_Click(sender As Object, e As EventArgs) Handles PictureBox_ArtNrPlus.Click, PictureBox_ArtNrPlus.DoubleClick
        RadioButton1.Checked = True
        RadioButton1.Focus()

        DateTimePicker1.Value = DateTimePicker1.Value.AddMonths(1)
        lbl_datum.Text = Format(DateTimePicker1.Value, "MMMM yyyy")
    End Sub

    ''' <summary>
    ''' Works like the plus button but goes one month back; AddMonths clamps the day, so 31 March
    ''' minus one month gives the last day of February.
    ''' </summary>
    Private Sub PictureBox_ArtNrMinus_Click(sender As Object, e As EventArgs) Handles PictureBox_ArtNrMinus.Click, PictureBox_ArtNrMinus.DoubleClick
        RadioButton1.Checked = True
        RadioButton1.Focus()

        DateTimePicker1.Value = DateTimePicker1.Value.AddMonths(-1)
        lbl_datum.Text = Format(DateTimePicker1.Value, "MMMM yyyy")
    End Sub

    ''' <summary>
    ''' Returns to the default database, month mode and the current month; the database text is only
    ''' assigned when it differs.
    ''' </summary>
    Private Sub btn_reset_Click(sender As Object, e As EventArgs) Handles btn_reset.Click
        If ComboBox_Datenbank.Text <> "Umsaetze.bfp" Then
            ComboBox_Datenbank.Text = "Umsaetze.bfp"
        End If
        RadioButton1.Checked = True
        RadioButton1.Focus()

        DateTimePicker1.Value = Now
        lbl_datum.Text = Format(DateTimePicker1.Value, "MMMM yyyy")
    End Sub

    Private Sub btn_erstellen_Click(sender As Object, e As EventArgs) Handles btn_erstellen.Click
        ' DoEvents lets the wait cursor appear before the query blocks the UI thread.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' In month mode the picked month goes straight to the report with both numbers zero, which
        ' ErstellePeriodenBericht reads as a query by date.
        If RadioButton1.Checked = True Then
            ErstellePeriodenBericht(0, 0, DateTimePicker1.Value)
        Else
            ' In range mode each day entry needs at least three characters before its number can
            ' be parsed.
            If ComboBox_TagVon.Text.Length < 3 Or ComboBox_TagBis.Text.Length < 3 Then
                MessageboxSelf("Bitte wählen Sie einen Start-Tagesabschluss und einen End-Tagesabschluss für die Summenbildung.", "Wichtige Angaben fehlen!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim Start As Integer
            Dim Ende As Integer
            Dim pos As Integer

            ' The closing number is the text before the first "|", trimmed and converted to
            ' Integer, so a text starting with "12 |" yields 12.
            pos = InStr(ComboBox_TagVon.Text, "|", CompareMethod.Text)
            Start = (ComboBox_TagVon.Text.Substring(0, pos - 1)).Trim
            pos = InStr(ComboBox_TagBis.Text, "|", CompareMethod.Text)
            Ende = (ComboBox_TagBis.Text.Substring(0, pos - 1)).Trim

            ' A range needs two different closings.
            If Start = Ende Then
                MessageboxSelf("Sie müssen mindestens 2 Tage auswählen", "Wichtige Angaben fehlen!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Reversed choices are swapped, so picking 20 and then 15 reports 15 to 20.
            If Start > Ende Then
                Dim tag As Integer
                tag = Start
                Start = Ende
                Ende = tag
            End If

            ' Now only fills the parameter; with nonzero numbers the date is not used.
            ErstellePeriodenBericht(Start, Ende, Now)
        End If

        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Kontrollliste erstellen"

    ''' <summary>
    ''' Reloads the shared Tagesabschluesse array for either mode and then renders the list. ReDim
    ''' without Preserve resets all 10001 elements, so earlier results and the maximum kept in slot
    ''' 9999 start from default values on each run.
    ''' </summary>
    Sub ErstellePeriodenBericht(ByVal TagabVon As Integer, ByVal TagabBis As Integer, ByVal Monat As Date)
        'Lade auszuwertende TAs in Variable.. 

        ReDim Tagesabschluesse(10000)
        ' Rows are stored from index 1 onward, and slot 0 stays empty.
        Dim Index As Integer = 0

        Dim dbConn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; " & "Data Source=" & FlexX_Datenverzeichnis & ComboBox_Datenbank.Text & "; Jet OLEDB:Database Password=" & DatenbankPasswort.ToString & ";")
        Dim cmd As New OleDbCommand With {.Connection = dbConn}
        Dim DBReader As OleDbDataReader

        ' Range mode shifts each bound by one and uses strict comparisons, so Von 5 and Bis 8
        ' become TagabNr > 4 AND TagabNr < 9, which selects 5 through 8 inclusive.
        If TagabVon <> 0 Then
            cmd.CommandText = "SELECT * FROM Tagesabschluesse WHERE TagabNr >" & (TagabVon - 1).ToString & " AND TagabNr <" & (TagabBis + 1).ToString & " ORDER BY TagabNr"
        Else
            ' Month mode selects closings whose Startdatum lies in the month. For February 2024,
            ' DaysInMonth gives 29, so the range runs from 01.02.2024 00:00:00 to 29.02.2024
            ' 23:59:59, written as Jet #yyyy-MM-dd# literals.
            Dim anzahltage As Integer
            anzahltage = DateTime.DaysInMonth(Monat.Year, Monat.Month)

            Dim d1 As Date = Date.Parse("01." & Format(Monat, "MM.yyyy") & " 00:00:00")
            Dim d2 As Date = Date.Parse(Format(anzahltage, "00") & "." & Format(Monat, "MM.yyyy") & " 23:59:59")
            cmd.CommandText = "SELECT * FROM Tagesabschluesse WHERE Startdatum BETWEEN #" & d1.ToString("yyyy-MM-dd 00:00:00") & "# AND #" & d2.ToString("yyyy-MM-dd 23:59:59") & "# ORDER BY TagabNr"
        End If

        dbConn.Open()

        DBReader = cmd.ExecuteReader()
        Do While DBReader.Read()
            'gefundene Tagesabschlüsse eintragen
            Index += 1

            Tagesabschluesse(Index).TagabNr = DBReader.Item("TagabNr")
            Tagesabschluesse(Index).AnzahlRechnungen = DBReader.Item("AnzahlRechnungen")
            Tagesabschluesse(Index).StartDatum = DBReader.Item("Startdatum")
            Tagesabschluesse(Index).EndDatum = DBReader.Item("EndDatum")
            Tagesabschluesse(Index).DatumDurchfuehrung = DBReader.Item("DatumDurchfuehrung")
            Tagesabschluesse(Index).Summe = DBReader.Item("Summe")
            ' Slot 9999 keeps the largest Summe seen, and GenerierePeriodenKontrolliste scales the
            ' bar chart by it.
            If Tagesabschluesse(9999).Summe < Tagesabschluesse(Index).Summe Then Tagesabschluesse(9999).Summe = Tagesabschluesse(Index).Summe

        Loop
        ' The reader and connection are closed before rendering, which only reads the array.
        DBReader.Close()
        dbConn.Close()
        cmd.Dispose()

        GenerierePeriodenKontrolliste()


    End Sub

#End Region

    ''' <summary>
    ''' Clicking the month label selects month mode.
    ''' </summary>
    Private Sub lbl_datum_Click(sender As Object, e As EventArgs) Handles lbl_datum.Click
        RadioButton1.Checked = True
        RadioButton1.Focus()
    End Sub

    ''' <summary>
    ''' Leaving either day picker selects range mode, so choosing days switches the mode without
    ''' touching the radio buttons.
    ''' </summary>
    Private Sub ComboBox_TagVon_LostFocus(sender As Object, e As EventArgs) Handles ComboBox_TagVon.LostFocus, ComboBox_TagBis.LostFocus
        RadioButton2.Checked = True
    End Sub

    ''' <summary>
    ''' Both day pickers are refilled from the newly chosen database, so the closing numbers match
    ''' the database the report will query.
    ''' </summary>
    Private Sub ComboBox_Datenbank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Datenbank.SelectedIndexChanged

        BefuelleComboMitTagesabschluessen(ComboBox_TagVon, ComboBox_Datenbank.Text, False, False)
        BefuelleComboMitTagesabschluessen(ComboBox_TagBis, ComboBox_Datenbank.Text, False, False)

    End Sub

#Region "Periodenkontrolliste"

    ''' <summary>
    ''' Lays out the list in VPE page coordinates, with MargO as the running vertical cursor.
    ''' WriteBox and Line take a left and a right x value, as the rule from margL to Breite shows,
    ''' so the right-aligned columns end at 15.5, 17.1 and 19.
    ''' </summary>
    Sub GenerierePeriodenKontrolliste()
        ' The scale makes the largest sum draw a bar 2.5 long; with a maximum of 1000, Faktor is
        ' 0.0025.
        Dim Faktor As Double = 2.5 / Tagesabschluesse(9999).Summe
        Dim Summe As Double = 0

        Dim margL As Double = 2
        Dim Breite As Double = 19
        Dim MargO As Double = 2

        ' Any previous document is closed before the control is reconfigured and reopened.
        If Report.IsOpen Then Report.CloseDoc()
        Panel_vorschau.Controls.Add(Report)
        Report.Width = Panel_vorschau.Width - 4
        Report.Height = Panel_vorschau.Height - 4
        Report.ExternalWindow = False
        Report.Left = 1
        Report.Top = 1
        Report.Rulers = False
        Report.ToolBar = True
        Report.tbClose = False
        Report.tbGrid = False
        Report.tbOpen = False
        Report.tbPrintSetup = True
        Report.tbPrint = False
        Report.tbScale = True
        Report.tbSave = True
        Report.tbHelp = False
        Report.tbNavigate = False
        Report.tbAbout = False
        Report.tbMail = False
        Report.StatusBar = True
        Report.PageScroller = True
        Report.GridVisible = False
        Report.BorderStyle = System.Windows.Forms.BorderStyle.None
        Report.Text = "Perioden_Kontrollliste_QuavoTra"

        ' If the close did not take effect, the list is not rebuilt; the case is logged and the
        ' cursors and the form are reset instead.
        If Report.IsOpen = True Then
            ErrorLog(" VPE Dokument noch offen PeriodenKontrollliste (Doppelklick)", False)
            MsgBox("Debug-Info: zu schnell hintereinander, vpe dokument noch offen")
            frm_belegsuche.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        Else
            Report.OpenDoc()
            Report.SaveFileName = "Perioden_Kontrollliste_QuavoTra.pdf"
            Report.DevCopies = 1
            MargO = 1.5
            Report.PageFormat = IDEALSoftware.VpeProfessional.PageFormat.A4
            Report.StatusText = "A4"
            Report.PrintOptions = IDEALSoftware.VpeProfessional.PrintOptions.NoAutoPageDims
            Report.PerformAutoScale()
            Report.Device = ComboBox_drucker.Text

            Report.SetPrintOffset(0, 0)
            Report.PenSize = 0
            ' The logo is written out from resources when it is missing from the data directory,
            ' and it is drawn only if the file then exists.
            Dim Imagefile As String = IO.Path.Combine(FlexX_Datenverzeichnis, "xXlogo.jpg")
            If Not IO.File.Exists(Imagefile) Then IO.File.WriteAllBytes(Imagefile, My.Resources.xXlogo)
            If IO.File.Exists(Imagefile) Then
                Report.Picture(17, MargO, 19, VpeControl.VFREE, Imagefile)
            End If

            Report.SetFont("Arial", 16)
            Report.TextBold = True
            Report.TextItalic = False
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, "Perioden Kontrollliste")

            ' nHeight is the height of the last box written, so each step moves the cursor below
            ' the previous text plus a gap.
            MargO += Report.nHeight + 0.4

            Report.SetFont("Arial", 10)
            Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, "Liste aller Tagesabschlüsse im gewählten Zeitraum")

            MargO += Report.nHeight + 0.6
            Report.SetFont("Arial", 10)
            Report.TextBold = False
            Report.TextItalic = False

            ' The header repeats the selection: the month label in month mode, or both day picker
            ' texts in range mode.
            If RadioButton1.Checked = True Then
                Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, "Tagesabschlüsse für Monat:")
                Report.WriteBox(margL + 6, MargO, Breite, VpeControl.VFREE, lbl_datum.Text)
                MargO += Report.nHeight
            Else
                Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, "Auswertung von Tagab:")
                Report.WriteBox(margL + 6, MargO, Breite, VpeControl.VFREE, ComboBox_TagVon.Text)
                MargO += Report.nHeight

                Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, "Auswertung bis Tagab:")
                Report.WriteBox(margL + 6, MargO, Breite, VpeControl.VFREE, ComboBox_TagBis.Text)
                MargO += Report.nHeight
            End If

            Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, "Liste gedruckt am:")
            Report.WriteBox(margL + 6, MargO, Breite, VpeControl.VFREE, Now.ToString("dd.MM.yyyy  HH:mm:ss"))
            MargO += Report.nHeight

            Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, "Währung")
            Report.WriteBox(margL + 6, MargO, Breite, VpeControl.VFREE, My.Settings.Waehrungskuerzel)
            MargO += Report.nHeight + 0.7
            Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, Trim(RTFTexteFuerRechnungen(0)))
            MargO += Report.nHeight + 0.3

            Report.TextBold = True
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, "TA")
            Report.WriteBox(margL + 1.3, MargO, Breite, VpeControl.VFREE, "von")
            Report.WriteBox(margL + 3.5, MargO, Breite, VpeControl.VFREE, "bis")
            Report.WriteBox(margL + 5.6, MargO, Breite, VpeControl.VFREE, "durchgeführt")
            Report.WriteBox(margL + 8.7, MargO, Breite, VpeControl.VFREE, "Performance")
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            Report.WriteBox(margL, MargO, 15.5, VpeControl.VFREE, "Summe")
            Report.WriteBox(margL, MargO, 17.1, VpeControl.VFREE, "Rech")
            Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, "Warenk")

            MargO += Report.nHeight
            MargO += 0.1

            Report.Line(margL, MargO, Breite, MargO)
            MargO += 0.1

            Report.TextBold = False
            ' Runs over every slot of the array. Unfilled slots, and slot 9999 when only its Summe
            ' was set, have zero invoices and are skipped, which also keeps the per-invoice
            ' average below from dividing by zero.
            For J As Integer = 1 To Tagesabschluesse.Count - 1
                If Tagesabschluesse(J).AnzahlRechnungen > 0 Then
                    Report.PenSize = 0.2
                    ' The bar colour follows its length. With Faktor 0.0025, a sum of 200 gives
                    ' 0.5 (OrangeRed), 500 gives 1.25 (Orange) and 800 gives 2.0 (GreenYellow).
                    Dim Laenge As Double = Faktor * Tagesabschluesse(J).Summe
                    Select Case Laenge
                        Case Is < 0.7
                            Report.PenColor = Color.OrangeRed
                        Case Is < 1.5
                            Report.PenColor = Color.Orange
                        Case Else
                            Report.PenColor = Color.GreenYellow
                    End Select

                    ' The bar starts at the Performance column, 0.25 below the row top; pen size
                    ' and colour are then reset so later lines draw thin and black.
                    Report.Line(margL + 8.7, MargO + 0.25, margL + 8.7 + Faktor * Tagesabschluesse(J).Summe, MargO + 0.25)
                    Report.PenSize = 0
                    Report.PenColor = Color.Black

                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
                    Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, Tagesabschluesse(J).TagabNr.ToString("0000"))
                    Report.WriteBox(margL + 1.3, MargO, Breite, VpeControl.VFREE, Tagesabschluesse(J).StartDatum.ToShortDateString)
                    Report.WriteBox(margL + 3.5, MargO, Breite, VpeControl.VFREE, Tagesabschluesse(J).EndDatum.ToShortDateString)
                    Report.WriteBox(margL + 5.6, MargO, Breite, VpeControl.VFREE, Tagesabschluesse(J).DatumDurchfuehrung.ToString("dd.MM.yy HH:mm"))
                    Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
                    Report.WriteBox(margL, MargO, 15.5, VpeControl.VFREE, FormatNumber(Tagesabschluesse(J).Summe, 2))
                    Report.WriteBox(margL, MargO, 17.1, VpeControl.VFREE, Tagesabschluesse(J).AnzahlRechnungen.ToString)
                    ' The last column is the average per invoice, Summe divided by
                    ' AnzahlRechnungen.
                    Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, FormatNumber(Tagesabschluesse(J).Summe / Tagesabschluesse(J).AnzahlRechnungen, 2))

                    Summe = Summe + Tagesabschluesse(J).Summe

                    MargO += Report.nHeight
                    ' Past 26 a new page starts with the cursor back at 1.5; the same check
                    ' follows the closing rule and the total.
                    If MargO > 26 Then
                        MargO = 1.5
                        Report.PageBreak()
                    End If
                End If
            Next

            MargO += Report.nHeight
            Report.Line(margL, MargO, Breite, MargO)
            MargO += 0.1
            If MargO > 26 Then
                MargO = 1.5
                Report.PageBreak()
            End If

            Report.SetFont("Arial", 10)
            Report.TextBold = False
            Report.TextItalic = False
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left
            Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, "Brutto gesamt:")
            Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Right
            Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, FormatNumber(Summe, 2))

            MargO += Report.nHeight
            If MargO > 26 Then
                MargO = 1.5
                Report.PageBreak()
            End If

            ' The footer is placed at a fixed 25.5 only while the cursor is still above 26.
            If MargO < 26 Then
                MargO = 25.5

                Report.TextBold = False
                Report.SetFont("Arial", 8)
                Report.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Center
                Report.WriteBox(margL, MargO, Breite, VpeControl.VFREE, "TorleVia FlexX PRO ©" & Now.Year.ToString & " musterfirma.example")
            End If
            ' The page height follows the final cursor, so with the footer written it becomes
            ' 26.5.
            Report.PageHeight = MargO + 1
            Report.Preview()

            Me.Cursor = Cursors.Default
            Me.Enabled = True

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Writes the open document to temp.pdf in the PDF subfolder and opens that file.
    ''' </summary>
    Private Sub btn_pdf_Click(sender As Object, e As EventArgs) Handles btn_pdf.Click
        If Not Report.IsOpen Then Exit Sub
        Report.WriteDoc(IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"))
        ZeigePDF(IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"), Report)
    End Sub

    ''' <summary>
    ''' Printing goes to the chosen printer only after PrinterExists confirms it; the device is set
    ''' again because the selection may have changed since the preview was built.
    ''' </summary>
    Private Sub btn_drucken_Click(sender As Object, e As EventArgs) Handles btn_drucken.Click
        If Not Report.IsOpen Then Exit Sub
        If Not PrinterExists(ComboBox_drucker.Text) Then
            MessageboxSelf("Der gewählte Drucker '" & ComboBox_drucker.Text & "' existiert nicht. Bitte wählen Sie zuerst einen Drucker aus der Liste, welcher auf Ihrem Computer installiert ist!", "Drucker '" & ComboBox_drucker.Text & "' nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Else
            Report.Device = ComboBox_drucker.Text
            Report.PrintDoc(False)
        End If
    End Sub

    ''' <summary>
    ''' Each activation without an open document regenerates the list in month mode, so the form
    ''' shows a report as soon as it appears.
    ''' </summary>
    Private Sub FRM_Monatssummen_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If Not Report.IsOpen Then
            RadioButton1.Checked = True
            btn_erstellen_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Shows the database picker and its label, so another sales database can be chosen.
    ''' </summary>
    Private Sub ArchivoptionenAktivierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivoptionenAktivierenToolStripMenuItem.Click
        Label_Archiv.Visible = True : ComboBox_Datenbank.Visible = True
    End Sub

    ''' <summary>
    ''' Sends the current list as a PDF attachment, which requires a visible preview, an open
    ''' document and email enabled in the settings.
    ''' </summary>
    Private Sub Button_Emailversand_Click(sender As Object, e As EventArgs) Handles Button_Emailversand.Click
        If Panel_vorschau.Visible = False Then
            Exit Sub
        End If

        If Not Report.IsOpen Then
            Exit Sub
        End If

        'MsgPrüfung Email Aktiv
        If My.Settings.EmailAktiv = False Then
            MessageboxSelf("Email Versand wurde nicht konfiguriert?", "Konfiguration erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        Dim Emailtext As String

        Emailtext = My.Settings.LetzterEmailEmpfaenger

        ' The last recipient is offered as the default; an empty answer cancels, and otherwise the
        ' address must contain "@" and ".".
        Emailtext = InputboxSelf("Bitte Empfänger Email-Adresse eingeben:", "PDF per Email versenden", Emailtext, False)
        If Emailtext = "" Then Exit Sub

        If Emailtext = "" Or InStr(Emailtext, "@") = 0 Or InStr(Emailtext, ".") = 0 Then
            MessageboxSelf("Email-Adresse ungültig!", "Email-Adresse ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        Dim Anhaenge(10) As String

        ' The file name uses the short date with "/" replaced by "-", so the date cannot add
        ' folders to the path; the file is attached at index 1 only if it was written.
        Dim FilenameTEMP As String = IO.Path.Combine(My.Settings.FlexX_Datenverzeichnis, "Temp", "Perioden Kontroll Liste_" & FormatDateTime(Now, DateFormat.ShortDate).Replace("/", "-") & ".pdf")
        Report.WriteDoc(FilenameTEMP)
        If File.Exists(FilenameTEMP) Then
            Anhaenge(1) = FilenameTEMP
        End If

        NeueEmailSenden(Emailtext, "", "", "TorleVia FlexX PRO - Perioden Kontroll Liste " & FormatDateTime(Now, DateFormat.LongDate) & " " & My.Settings.EmailBetreffZusatz,
                               "TorleVia FlexX PRO - Perioden Kontroll Liste " & FormatDateTime(Now, DateFormat.LongDate) & vbNewLine & My.Settings.EmailTextZusatz, Anhaenge)
        ' The recipient is remembered for the next send.
        My.Settings.LetzterEmailEmpfaenger = Emailtext
    End Sub

End Class
