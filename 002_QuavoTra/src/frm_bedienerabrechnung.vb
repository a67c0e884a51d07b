' Builds an operator revenue report from invoices whose TagabNr is 0 in the Jet database, draws it
' into a VPE document shown in Panel_vorschau, and lets the user print it, save it as PDF or send
' it by email. Loading checks the user's rights and starts a rebuild. Choosing entry 0 builds one
' combined document: ZeigeBedienerSummen is called once per operator with BerichtAnschliessen set,
' and each call appends a section and adds to the class-level totals. Any other entry lets
' ZeigeBedienerSummen open and preview its own document. Renderhoehe is the shared vertical
' cursor, and every drawing step advances it. Option Compare Text makes string comparisons
' case-insensitive, such as the printer-name and "alle Mitarbeiter" checks.
Option Compare Text
Imports Bytescout.BarCode
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Management
Imports System.Data.OleDb
Imports System.ComponentModel
Imports IDEALSoftware
Imports System.Data.SqlClient

Public Class frm_bedienerabrechnung
    ''' <summary>
    ''' One document control is reused for every rebuild. It is closed and reopened each time, and
    ''' the print, PDF and email buttons act on whatever it currently holds.
    ''' </summary>
    Dim VPEReport As New IDEALSoftware.VpeProfessional.VpeControl
    ''' <summary>
    ''' Holds the date of the first row read by ZeigeBedienerSummen and is printed only in the
    ''' first-pass header block. If the query returns no rows, the previous value stays.
    ''' </summary>
    Dim ErsteRechnungTagAb As Date
    Dim LetzteRechnungTagAb As Date
    ''' <summary>
    ''' Vertical position for the next item. It starts at 0 for the receipt layout or 1.5 for the
    ''' sheet layout, and each block adds VPEReport.nHeight plus a gap. The final page height is
    ''' this value plus 1.
    ''' </summary>
    Dim Renderhoehe As Double = 0
    ''' <summary>
    ''' Mirrors the checkbox and its saved setting. It selects the narrow 7.2-wide receipt layout
    ''' over the 19-wide sheet layout, and it changes margins, page format and the bottom feed.
    ''' </summary>
    Dim AufBonDrucker As Boolean = False
    ''' <summary>
    ''' Running grand totals across operators. They are zeroed at the start of each rebuild and
    ''' raised by ZeigeBedienerSummen. The overall total is bar plus unbar, so it always equals the
    ''' sum of the other two fields.
    ''' </summary>
    Dim TS_GesamtSummeAlleBenutzer As Double
    Dim TS_GesamtSummeAlleBenutzerBar As Double
    Dim TS_GesamtSummeAlleBenutzerUnbar As Double
    ''' <summary>
    ''' Makes the first-booking date and the RTF text block appear once per document. Each rebuild
    ''' resets it to True, and the first ZeigeBedienerSummen call that reaches the header clears it.
    ''' </summary>
    Dim Ersterdurchlauf As Boolean = True

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancelling the event stops the default help mode, in which the next click asks a control for
    ''' help. The form-specific help is shown instead.
    ''' </summary>
    Private Sub frm_bedienerabrechnung_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles MyBase.HelpButtonClicked
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The printer text and the receipt setting are restored before the printer list is filled, so
    ''' the saved printer name is already in the box.
    ''' </summary>
    Private Sub frm_bedienerabrechnung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        CheckBox_Bondrucker.Checked = My.Settings.BerichtIstBonDrucker
        ComboBox_drucker.Text = My.Settings.TagAbDrucker
        AufBonDrucker = My.Settings.BerichtIstBonDrucker
        BefuelleComboMitDruckern(ComboBox_drucker)
        ' Entry 0 is the combined report, and entries 1 onward are
        ' Bediener(1..MaxBedienerAnzahlEver-1). A combo index therefore equals an operator number,
        ' which ZeigeBedienerSummen relies on.
        ComboBox_Bediener.Items.Clear()
        ComboBox_Bediener.Items.Add("alle Mitarbeiter")
        For BedInd As Integer = 1 To MaxBedienerAnzahlEver - 1
            ComboBox_Bediener.Items.Add(Bediener(BedInd).Name)
        Next
        ' A user with neither the revenue-view right nor the manager right cannot see anything,
        ' and the form closes.
        If (Not Bediener(BedienerIndex).UmsatzanzeigeRecht And Not Bediener(BedienerIndex).ManagerRecht) Then
            MessageboxSelf("Sie haben keine Berechtigung Ihre Umsätze zu sehen!", "keine Berechtigung", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Me.Cursor = Cursors.Default
        Else
            ' A manager or report right unlocks the operator choice and starts with the combined
            ' report. Without it, the box is locked to the logged-in operator's own entry.
            If (Bediener(BedienerIndex).ManagerRecht Or Bediener(BedienerIndex).BerichteRecht) Then
                ComboBox_Bediener.Enabled = True
                lbl_titel.Enabled = True
                ComboBox_Bediener.SelectedIndex = 0
                ComboBox_Bediener.Text = "alle Mitarbeiter"
                ' The handler is called directly because setting SelectedIndex in code does not
                ' raise SelectionChangeCommitted, which fires only on a user's choice.
                ComboBox_Bediener_SelectionChangeCommitted(sender, e)
            Else
                ComboBox_Bediener.Enabled = False
                lbl_titel.Enabled = False
                ComboBox_Bediener.SelectedIndex = BedienerIndex
                ComboBox_Bediener_SelectionChangeCommitted(sender, e)
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The form is disabled while the document is built so repeated clicks cannot start a second
    ''' build. The totals and the first-pass flag are reset so that a rebuild does not add onto the
    ''' previous figures.
    ''' </summary>
    Private Sub ComboBox_Bediener_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Bediener.SelectionChangeCommitted
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Ersterdurchlauf = True
        TS_GesamtSummeAlleBenutzer = 0R
        TS_GesamtSummeAlleBenutzerBar = 0R
        TS_GesamtSummeAlleBenutzerUnbar = 0R
        ' Index 0 builds the combined report here. Any other index is passed to
        ' ZeigeBedienerSummen as the operator number.
        If ComboBox_Bediener.SelectedIndex = 0 Then
            ' The old document has to be closed before OpenDoc; the later IsOpen check aborts if
            ' it is still open.
            If VPEReport.IsOpen Then
                VPEReport.CloseDoc() 'Sofort Dokument schliessen! falls vorhanden
            End If
            If AufBonDrucker Then
                Renderhoehe = 0
            Else
                Renderhoehe = 1.5
            End If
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
            VPEReport.tbMail = False '+++nicht löschen+++ !!!!!!
            VPEReport.tbHelp = False
            VPEReport.tbNavigate = False
            VPEReport.tbAbout = False
            VPEReport.StatusBar = True
            VPEReport.PageScroller = True
            VPEReport.GridVisible = False
            VPEReport.BorderStyle = BorderStyle.None
            VPEReport.Text = "Mitarbeiterbericht_TorleViaFlexX.pdf" ' Dokumentname im AcroBat Reader 
            ' If the document is still open, the build is abandoned and logged. The form and
            ' cursor are restored here because this early exit skips the lines at the end of the
            ' method.
            If VPEReport.IsOpen Then
                ErrorLog(" VPE Dokument noch offen Tagab (Doppelklick)", False)
                MsgBox("Debug-Info: zu schnell hintereinander, vpe dokument noch offen")
                Me.Enabled = True
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            VPEReport.OpenDoc()
            VPEReport.PenSize = 0 'Linienbreite wird mit Wert > 0 sichtbar, sonst hauchdünn

            ' Finds the selected printer among the 256 DruckerHardware slots. With no match,
            ' DruckerIndex keeps its default of 0, so slot 0's offsets are used.
            Dim DruckerIndex As Integer
            For di As Integer = 0 To 255
                If DruckerHardware(di).Druckername = ComboBox_drucker.Text Then
                    DruckerIndex = di
                    Exit For
                End If
            Next
            ' On the receipt layout, the printer's top clamp offset plus 0.1 is added to the
            ' starting height. For example, an offset of 0.5 starts the content at 0.6.
            Dim UntenAbstand As Double = DruckerHardware(DruckerIndex).KlemmleisteOben
            If AufBonDrucker Then
                Renderhoehe += UntenAbstand + 0.1
            End If
            Dim BerichtsLogo As String = Path.Combine(FlexX_Datenverzeichnis, "xXlogo.jpg")
            ' The logo is placed at x 17 only on the sheet layout and only if the file already
            ' exists; this path does not create the file.
            If IO.File.Exists(BerichtsLogo) And AufBonDrucker = False Then
                VPEReport.Picture(17, 1.5, 19, VPEReport.VFREE, BerichtsLogo)
            End If

            ' The left margin is 0 for the receipt layout or 2 for the sheet layout, plus the
            ' matched printer's XOffsetBerichte. For example, a sheet layout with an offset of 0.3
            ' gives 2.3.
            Dim LinkerRandZusatz As Double = 0
            If AufBonDrucker Then
                LinkerRandZusatz = 0
            Else
                LinkerRandZusatz = 2
            End If
            For di As Integer = 0 To 255
                If DruckerHardware(di).Druckername = ComboBox_drucker.Text Then
                    LinkerRandZusatz += DruckerHardware(di).XOffsetBerichte
                    Exit For
                End If
            Next

            VPEReport.SetFont("Arial", 16)
            VPEReport.TextBold = True
            VPEReport.TextItalic = False
            VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Mitarbeiterbericht")
            ' nHeight is the height of the box just written, so each heading moves the cursor down
            ' by its own height plus a gap.
            Renderhoehe += VPEReport.nHeight + 0.5

            VPEReport.SetFont("Arial", 10)
            VPEReport.TextBold = False
            VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Summen seit dem letzten Tagesabschluss")
            Renderhoehe += VPEReport.nHeight + 0.5

            VPEReport.SetFont("Arial", 10)
            VPEReport.TextBold = False
            VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Gedruck am: " & Now.ToString)
            Renderhoehe += VPEReport.nHeight + 0.2
            ' Operators 1 to MaxBedienerAnzahlEver with a non-empty name each get an appended
            ' section. Each call also adds that operator's sums to the TS_ totals used below.
            For BedInd As Integer = 1 To MaxBedienerAnzahlEver
                If Bediener(BedInd).Name <> "" Then
                    ZeigeBedienerSummen(BedInd, True)
                    ' On the sheet layout, once the cursor passes 24, a continuation note is
                    ' written and a new page starts. The cursor is then reset to the new page's
                    ' top start.
                    If Renderhoehe > 24 And Not AufBonDrucker Then
                        VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe + 0.4, 19, VPEReport.VFREE, "Fortsetzung nächste Seite >>>>")
                        VPEReport.PageBreak()
                        If AufBonDrucker Then
                            Renderhoehe = 0
                        Else
                            Renderhoehe = 1.5
                        End If
                    End If

                End If
            Next
            ' Grand totals for all operators. Each row writes a left-aligned label and a
            ' right-aligned value into the same box width, so both share one line.
            If AufBonDrucker Then
                Renderhoehe += VPEReport.nHeight + 0.4
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.TextBold = True
                VPEReport.SetFont("Arial", 10)
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, "Alle Bediener:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, FormatNumber(TS_GesamtSummeAlleBenutzer, 2))
                VPEReport.SetFont("Arial", 10)
                Renderhoehe += VPEReport.nHeight + 0.1
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.TextBold = False
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, "Gesamt bar:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, FormatNumber(TS_GesamtSummeAlleBenutzerBar, 2))
                Renderhoehe += VPEReport.nHeight + 0.1
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, "Gesamt unbar:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, FormatNumber(TS_GesamtSummeAlleBenutzerUnbar, 2))
                ' The receipt layout adds blank space of nHeight plus 5 and a separator line after
                ' the totals.
                Renderhoehe += VPEReport.nHeight + 0.4
                Renderhoehe += VPEReport.nHeight + 5
                Renderhoehe += 0.1
                VPEReport.Line(LinkerRandZusatz, Renderhoehe, 7.2, Renderhoehe)
                Renderhoehe += 0.1
            Else
                Renderhoehe += VPEReport.nHeight + 0.4
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.TextBold = True
                VPEReport.SetFont("Arial", 10)
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Alle Bediener:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, FormatNumber(TS_GesamtSummeAlleBenutzer, 2))
                VPEReport.SetFont("Arial", 10)
                Renderhoehe += VPEReport.nHeight + 0.1
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.TextBold = False
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Gesamt bar:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, FormatNumber(TS_GesamtSummeAlleBenutzerBar, 2))
                Renderhoehe += VPEReport.nHeight + 0.1
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Gesamt unbar:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, FormatNumber(TS_GesamtSummeAlleBenutzerUnbar, 2))
                Renderhoehe += VPEReport.nHeight + 0.4
            End If

            ' Wenn der DruckerHoehenOffset gesetzt ist und Bon-Ausgabe, dann wird unten ein Rücklauf festgelegt, sodass der Drucker vor dem abschneider stoppt
            Dim UnterenAbstand As Double = DruckerHardware(DruckerIndex).KlemmleisteUnten
            ' The short line at x 0 to 0.1 extends the drawn area down to the added bottom
            ' distance, so the page height computed next includes it.
            If UnterenAbstand <> 0 And AufBonDrucker = True Then
                Renderhoehe += UnterenAbstand
                VPEReport.Line(0, Renderhoehe, 0.1, Renderhoehe)
            End If

            ' The page height is fitted to the content plus 1, which replaces the height of 297
            ' set by ZeigeBedienerSummen for the receipt layout.
            VPEReport.PageHeight = Renderhoehe + 1
            VPEReport.Preview()
        Else
            ' Single operator: the combo index is passed as the operator number, and
            ' ZeigeBedienerSummen opens and previews its own document.
            ZeigeBedienerSummen(ComboBox_Bediener.SelectedIndex)
        End If
        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The choice is saved at once and the report is rebuilt so the preview matches the new layout.
    ''' </summary>
    Private Sub CheckBox_Bondrucker_Click(sender As Object, e As EventArgs) Handles CheckBox_Bondrucker.Click
        AufBonDrucker = CheckBox_Bondrucker.Checked
        My.Settings.BerichtIstBonDrucker = CheckBox_Bondrucker.Checked
        My.Settings.Save()
        ComboBox_Bediener_SelectionChangeCommitted(sender, e)
    End Sub

    ''' <summary>
    ''' Sums one operator's open invoices, or all of them for BedInd 0, and draws that operator's
    ''' block. With BerichtAnschliessen False it first opens a new document with a header and
    ''' finally previews it. With True it appends to the document the caller opened and leaves
    ''' closing steps to the caller. In both modes it adds its sums to the TS_ totals.
    ''' </summary>
    Sub ZeigeBedienerSummen(BedInd As Integer, Optional BerichtAnschliessen As Boolean = False)
        ' FlexX_Datenverzeichnis is concatenated directly with the file name, so it must end with
        ' a path separator for this data source to resolve.
        Dim connumsaetze As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Umsaetze.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim OleDb_Command_numsaetze As New OleDbCommand
        Dim OleDb_DataReader_numsaetze As OleDbDataReader

        'Übersicht für den Hauptbericht anfertigen
        Dim cmd_numsaetze As OleDbCommand
        ' Only invoices with TagabNr 0 are counted, and for a given operator only that operator's
        ' rows.
        If BedInd = 0 Then
            cmd_numsaetze = New OleDbCommand("SELECT COUNT(*) FROM Rechnungen WHERE TagabNr=0", connumsaetze)
        Else
            cmd_numsaetze = New OleDbCommand("SELECT COUNT(*) FROM Rechnungen WHERE TagabNr=0 and BedienerNummer=" & BedInd.ToString, connumsaetze)
        End If
        cmd_numsaetze.Connection.Open()
        ' ExecuteScalar returns the COUNT as an object, which is converted by CInt and then
        ' widened to Long.
        Dim iUmsatzAnzahl As Long = CInt(cmd_numsaetze.ExecuteScalar)
        cmd_numsaetze.Connection.Close()
        cmd_numsaetze.Dispose()

        OleDb_Command_numsaetze.Connection = connumsaetze
        ' The query for the first date is chosen by the combo text rather than BedInd. In the
        ' combined report the text is "alle Mitarbeiter", so every section shows the first date
        ' across all operators.
        If ComboBox_Bediener.Text = "alle Mitarbeiter" Then
            OleDb_Command_numsaetze.CommandText = "SELECT * FROM Rechnungen WHERE TagabNr=0"
        Else    'Ersten Datensatz von diesem Kassierer nach Tagesabschluss finden
            OleDb_Command_numsaetze.CommandText = "SELECT * FROM Rechnungen WHERE TagabNr=0 and BedienerNummer=" & BedInd.ToString
        End If
        connumsaetze.Open()
        OleDb_DataReader_numsaetze = OleDb_Command_numsaetze.ExecuteReader
        ' Only the first returned row is read, and its Datum value becomes ErsteRechnungTagAb.
        While OleDb_DataReader_numsaetze.Read
            ErsteRechnungTagAb = CDate(OleDb_DataReader_numsaetze.Item("Datum").ToString)
            Exit While
        End While
        OleDb_DataReader_numsaetze.Close()
        connumsaetze.Close()
        OleDb_Command_numsaetze.Connection = connumsaetze
        If BedInd = 0 Then
            OleDb_Command_numsaetze.CommandText = "SELECT * FROM Rechnungen WHERE TagabNr=0"
        Else
            OleDb_Command_numsaetze.CommandText = "SELECT * FROM Rechnungen WHERE TagabNr=0 AND BedienerNummer=" & BedInd.ToString
        End If
        connumsaetze.Open()
        OleDb_DataReader_numsaetze = OleDb_Command_numsaetze.ExecuteReader
        Dim SummeBar As Double = 0
        Dim SummeUnbar As Double = 0
        Dim SummeGesamtUmsatz As Double = 0
        Dim NormalpreisNetto As Double = 0
        ' Each Item value is an Object converted implicitly to Double. A database Null in
        ' SummeBar, SummeUnbar or NormalpreisNetto makes this conversion throw.
        While OleDb_DataReader_numsaetze.Read
            SummeBar += OleDb_DataReader_numsaetze.Item("SummeBar")
            SummeUnbar += OleDb_DataReader_numsaetze.Item("SummeUnbar")
            NormalpreisNetto += OleDb_DataReader_numsaetze.Item("NormalpreisNetto")

        End While
        OleDb_DataReader_numsaetze.Close()
        connumsaetze.Close()
        ' The total is bar plus unbar; for example, 120.50 bar and 79.50 unbar give 200.00, which
        ' is also added to each running total. NormalpreisNetto is kept separately for the
        ' commission.
        SummeGesamtUmsatz = SummeBar + SummeUnbar
        TS_GesamtSummeAlleBenutzer += SummeGesamtUmsatz
        TS_GesamtSummeAlleBenutzerBar += SummeBar
        TS_GesamtSummeAlleBenutzerUnbar += SummeUnbar

        Dim LinkerRandZusatz As Double
        If AufBonDrucker Then
            LinkerRandZusatz = 0
        Else
            LinkerRandZusatz = 2
        End If
        ' The separator-line end point is 7.2 for the receipt layout or 19 for the sheet layout.
        ' The printer's X offset is added to it and to the margin, so lines move with the text; an
        ' offset of 0.3 on a sheet gives lines from 2.3 to 19.3.
        Dim ZeilenBreite As Double
        If AufBonDrucker Then
            ZeilenBreite = 7.2
        Else
            ZeilenBreite = 19
        End If

        Dim DruckerIndex As Integer
        For di As Integer = 0 To 255
            If DruckerHardware(di).Druckername = ComboBox_drucker.Text Then
                DruckerIndex = di
                LinkerRandZusatz += DruckerHardware(di).XOffsetBerichte
                ZeilenBreite += DruckerHardware(di).XOffsetBerichte
                Exit For
            End If
        Next

        ' Standalone mode builds its own document. In appended mode everything up to the page
        ' setup is skipped and drawing continues at the caller's Renderhoehe.
        If Not BerichtAnschliessen Then
            If VPEReport.IsOpen Then VPEReport.CloseDoc() 'Sofort Dokument schliessen! falls vorhanden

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
            VPEReport.Text = "Mitarbeiterbericht_TorleViaFlexX.pdf" ' Dokumentname im AcroBat Reader 
            ' This early exit leaves re-enabling the form to the caller, which does it after this
            ' method returns.
            If VPEReport.IsOpen Then
                ErrorLog(" VPE Dokument noch offen Tagab (Doppelklick)", False)
                MsgBox("Debug-Info: zu schnell hintereinander, vpe dokument noch offen")
                Exit Sub
            End If
            VPEReport.OpenDoc()
            VPEReport.PenSize = 0 'Linienbreite wird mit Wert > 0 sichtbar, sonst hauchdünn
            If (AufBonDrucker) Then
                Renderhoehe = 0
            Else
                Renderhoehe = 1.5
            End If

            Dim BerichtsLogo As String = Path.Combine(FlexX_Datenverzeichnis, "xXlogo.jpg")
            ' If the logo file is missing, it is first written from the embedded resource, so the
            ' sheet layout can show it.
            If Not File.Exists(BerichtsLogo) Then
                System.IO.File.WriteAllBytes(BerichtsLogo, My.Resources.xXlogo)
            End If

            If IO.File.Exists(BerichtsLogo) And AufBonDrucker = False Then
                VPEReport.Picture(17, 1.5, 19, VPEReport.VFREE, BerichtsLogo)
            End If

            ' The margin is recomputed the same way as above, so it still includes the printer
            ' offset.
            If AufBonDrucker Then
                LinkerRandZusatz = 0
            Else
                LinkerRandZusatz = 2
            End If
            For di As Integer = 0 To 255
                If DruckerHardware(di).Druckername = ComboBox_drucker.Text Then
                    LinkerRandZusatz += DruckerHardware(di).XOffsetBerichte
                    Exit For
                End If
            Next

            VPEReport.SetFont("Arial", 16)
            VPEReport.TextBold = True
            VPEReport.TextItalic = False
            VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Mitarbeiterbericht")
            Renderhoehe += VPEReport.nHeight + 0.2

            VPEReport.SetFont("Arial", 10)
            VPEReport.TextBold = False
            VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Berichtsdatum: " & Now.ToString)
            Renderhoehe += VPEReport.nHeight + 0.2

        End If
        lbl_keineBuchungen.Visible = False

        ' Only the first section drawn in a document gets the first-booking date and the RTF text
        ' between two separator lines.
        If Ersterdurchlauf Then
            VPEReport.SetFont("Arial", 10)
            VPEReport.TextBold = False
            VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
            VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Erste Buchung: " & ErsteRechnungTagAb.ToString)
            Renderhoehe += VPEReport.nHeight + 0.2
            Renderhoehe += 0.4
            Renderhoehe += 0.1
            VPEReport.Line(LinkerRandZusatz, Renderhoehe, ZeilenBreite, Renderhoehe)
            Renderhoehe += 0.2
            VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, RTFTexteFuerRechnungen(0))
            Renderhoehe += VPEReport.nHeight
            Renderhoehe += 0.2
            Renderhoehe += 0.1
            VPEReport.Line(LinkerRandZusatz, Renderhoehe, ZeilenBreite, Renderhoehe)
            Renderhoehe += 0.4

            Ersterdurchlauf = False
        End If

        ' Wenn der DruckerHoehenOffset gesetzt ist und Bon-Ausgabe, dann wird unten ein Rücklauf festgelegt, sodass der Drucker vor dem abschneider stoppt
        Dim UnterenAbstand As Double = DruckerHardware(DruckerIndex).KlemmleisteUnten

        ' The page format and output device are set on every call, including appended sections.
        ' The combined caller later overrides PageHeight.
        VPEReport.SaveFileName = "Mitarbeiterbericht_TorleViaFlexX.pdf" ' Dokumentname im AcroBat Reader 
        VPEReport.DevCopies = 1 ' Anzahl der Ausdrücke
        'Beim Max Druckerformat des Druckertreibers eingestellt, 2mm Ränder befinden sich drum herum
        If AufBonDrucker Then
            ' The receipt page is 7.2 wide plus the margin on both sides. For example, a margin of
            ' 0.2 gives 7.6, which matches the device paper width set below.
            VPEReport.PageFormat = VpeProfessional.PageFormat.UserDefined
            VPEReport.PageWidth = 7.2 + LinkerRandZusatz * 2
            VPEReport.PageHeight = 297
            VPEReport.DevPaperWidth = 7.6
            VPEReport.DevPaperHeight = 297
            VPEReport.StatusText = "80 mm Bon"
            VPEReport.PrintOptions = 20
            VPEReport.PerformAutoScale()
        Else
            VPEReport.PageFormat = VpeProfessional.PageFormat.A4
            VPEReport.StatusText = "A4"
            VPEReport.PrintOptions = 20
            VPEReport.PerformAutoScale()
        End If
        ' The preview and any later print use the printer named in the combo box.
        VPEReport.Device = ComboBox_drucker.Text
        VPEReport.SetPrintOffset(0, 0)  ' entspricht dem Papierrand. Dieser kann an Panasonic Druckern auf 0.6cm reduziert werden. zb. 0 , 0
        VPEReport.PenSize = 0 'Linienbreite wird mit Wert > 0 sichtbar, sonst hauchdünn

        ' A count of -66 writes only the number and name with "(keine Summen)" and a separator,
        ' instead of the full block.
        If iUmsatzAnzahl = -66 Then
            VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
            If AufBonDrucker Then
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, BedInd.ToString & " " & Bediener(BedInd).Name & " (keine Summen)")
            Else
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, BedInd.ToString & " " & Bediener(BedInd).Name & " (keine Summen)")
            End If
            VPEReport.TextBold = False
            Renderhoehe += VPEReport.nHeight + 0.4
            Renderhoehe += 0.1
            VPEReport.Line(LinkerRandZusatz, Renderhoehe, ZeilenBreite, Renderhoehe)
            Renderhoehe += 0.1
            Renderhoehe += VPEReport.nHeight + 0.4

        Else

            ' A locked operator with no revenue is left out entirely. In standalone mode this
            ' return also skips the Preview call at the end.
            If SummeGesamtUmsatz = 0 And Bediener(BedInd).gesperrt = True Then Exit Sub
            ' The receipt layout uses a 7.2-wide box and 0.1 gaps between rows; the sheet branch
            ' below uses 19 and 0.2.
            If AufBonDrucker Then
                VPEReport.SetFont("Arial", 10)
                VPEReport.TextBold = True
                VPEReport.TextItalic = False
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, BedInd.ToString & " " & Bediener(BedInd).Name)
                VPEReport.TextBold = False
                Renderhoehe += VPEReport.nHeight + 0.2

                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, "Anzahl Rechnungen:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, iUmsatzAnzahl.ToString)
                Renderhoehe += VPEReport.nHeight + 0.1

                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, "Gesamtsumme:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.TextBold = True
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, FormatNumber(SummeGesamtUmsatz, 2))
                VPEReport.TextBold = False
                Renderhoehe += VPEReport.nHeight + 0.1

                ' Net sum and commission rows appear only when the operator has a non-zero
                ' commission rate.
                If Bediener(BedInd).Provision <> 0 Then
                    VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                    VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, "Nettosumme:")
                    VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                    VPEReport.TextBold = False
                    VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, FormatNumber(NormalpreisNetto, 2))
                    Renderhoehe += VPEReport.nHeight + 0.1

                    VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                    VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, "Provision " & FormatNumber(Bediener(BedInd).Provision, 2) & "%:")
                    VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                    ' The commission is the net normal price times the rate in percent; for
                    ' example, 500.00 net at 3.5 gives 17.50.
                    Dim gesamtProvision As Double = NormalpreisNetto / 100 * Bediener(BedInd).Provision
                    VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, FormatNumber(gesamtProvision, 2))
                    Renderhoehe += VPEReport.nHeight + 0.1
                End If

                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, "Bareinnahmen:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, FormatNumber(SummeBar, 2))
                Renderhoehe += VPEReport.nHeight + 0.1

                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, "Unbare Einnahmen:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 7.2, VPEReport.VFREE, FormatNumber(SummeUnbar, 2))
                Renderhoehe += VPEReport.nHeight + 0.2
                Renderhoehe += 0.1
                VPEReport.Line(LinkerRandZusatz, Renderhoehe, ZeilenBreite, Renderhoehe)
                Renderhoehe += 0.1
                ' Extra space below the separator keeps the next appended section from touching
                ' this one.
                Renderhoehe += VPEReport.nHeight + 0.4
    
            Else
                VPEReport.SetFont("Arial", 10)
                VPEReport.TextBold = True
                VPEReport.TextItalic = False
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, BedInd.ToString & " " & Bediener(BedInd).Name)
                VPEReport.TextBold = False
                Renderhoehe += VPEReport.nHeight + 0.4

                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Anzahl Rechnungen:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, iUmsatzAnzahl.ToString)
                Renderhoehe += VPEReport.nHeight + 0.2

                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Gesamtumsatz:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.TextBold = True
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, FormatNumber(SummeGesamtUmsatz, 2))
                VPEReport.TextBold = False
                Renderhoehe += VPEReport.nHeight + 0.2

                ' Same commission rule as the receipt branch: NormalpreisNetto / 100 * Provision.
                If Bediener(BedInd).Provision <> 0 Then
                    VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                    VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Nettosumme:")
                    VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                    VPEReport.TextBold = False
                    VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, FormatNumber(NormalpreisNetto, 2))
                    Renderhoehe += VPEReport.nHeight + 0.2

                    VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                    VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Provision " & FormatNumber(Bediener(BedInd).Provision, 2) & "%:")
                    VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                    Dim gesamtProvision As Double = NormalpreisNetto / 100 * Bediener(BedInd).Provision
                    VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, FormatNumber(gesamtProvision, 2))
                    Renderhoehe += VPEReport.nHeight + 0.2
                End If

                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Bareinnahmen:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, FormatNumber(SummeBar, 2))
                Renderhoehe += VPEReport.nHeight + 0.2

                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Left
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, "Unbare Einnahmen:")
                VPEReport.TextAlignment = VpeProfessional.TextAlignment.Right
                VPEReport.WriteBox(LinkerRandZusatz, Renderhoehe, 19, VPEReport.VFREE, FormatNumber(SummeUnbar, 2))
                Renderhoehe += VPEReport.nHeight + 0.2
                Renderhoehe += 0.1
                VPEReport.Line(LinkerRandZusatz, Renderhoehe, ZeilenBreite, Renderhoehe)
                Renderhoehe += 0.1
                Renderhoehe += VPEReport.nHeight + 0.4
            End If

            ' Standalone mode finishes the document here. The combined caller does the same steps
            ' after its grand totals.
            If Not BerichtAnschliessen Then
                ' Summe darstellen, als Abtrennung zur letzten Rechnung 4 Leerzeilen leer lassen
                If AufBonDrucker Then
                    Renderhoehe += VPEReport.nHeight + 5
                    Renderhoehe += 0.1
                    VPEReport.Line(LinkerRandZusatz, Renderhoehe, 7.2, Renderhoehe)
                    Renderhoehe += 0.1
                End If

                ' Wenn der DruckerHoehenOffset gesetzt ist und Bon-Ausgabe, dann wird unten ein Rücklauf festgelegt, sodass der Drucker vor dem abschneider stoppt
                If UnterenAbstand <> 0 And AufBonDrucker = True Then
                    Renderhoehe += UnterenAbstand
                    VPEReport.Line(0, Renderhoehe, 0.1, Renderhoehe)
                End If

                VPEReport.PageHeight = Renderhoehe + 1
                VPEReport.Preview()
            End If

        End If
    End Sub

    Private Sub CheckBox_Bondrucker_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Bondrucker.CheckedChanged

    End Sub

    Private Sub ComboBox_drucker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_drucker.SelectedIndexChanged
        ' The special entry opens the printer dialog, reloads the list and clears the selection
        ' instead of saving it. Any other entry is stored as the report printer.
        If ComboBox_drucker.Text = "add printer ..." Then
            frm_drucker.ShowDialog()
            BefuelleComboMitDruckern(ComboBox_drucker)
            ComboBox_drucker.Text = ""
        Else
            My.Settings.TagAbDrucker = ComboBox_drucker.Text
        End If
    End Sub

    Private Sub ComboBox_Bediener_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Bediener.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The current document is written to the PDF subfolder of the data directory and shown. The
    ''' logged amount is the grand total, which for a single operator equals that operator's sum
    ''' because the totals are reset before each build.
    ''' </summary>
    Private Sub btn_PDF_Click(sender As Object, e As EventArgs) Handles btn_PDF.Click
        VPEReport.WriteDoc(Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf")) ' das Dokument als PDF Datei speichern 
        ZeigePDF(Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"), VPEReport)
        SchreibeAenderungsProtokollEintrag(1, TS_GesamtSummeAlleBenutzer, BedienerIndex, 0, "Mitarbeiterbericht PDF " & ComboBox_Bediener.Text, "", 0L)
    End Sub

    Private Sub btn_drucken_Click(sender As Object, e As EventArgs) Handles btn_drucken.Click
        ' Printing stops if the chosen printer is not installed.
        If Not PrinterExists(ComboBox_drucker.Text) Then
            MessageboxSelf("Der gewählte Drucker '" & ComboBox_drucker.Text & "' existiert nicht. Bitte wählen Sie zuerst einen Drucker aus der Liste, welcher auf Ihrem Computer installiert ist!", "Drucker '" & ComboBox_drucker.Text & "' nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Hinweisbox, nachträglich Druckerformat einzustellen ist, nur kurz falls BONAusgabe gewählt ist
        VPEReport.Device = ComboBox_drucker.Text
        ' Setting Device first lets the printer's physical page height be read. On the receipt
        ' layout, a height under 100 only produces a warning, and printing continues.
        If CheckBox_Bondrucker.Checked = True And CDbl(VPEReport.DevPhysPageHeight.ToString) < 100 Then
            MessageboxSelf("Bitte stellen Sie das Papierformat Ihres Bondruckers auf die längste Länge (meist 3276mm), damit der vollständige Report gedruckt werden kann!" & vbNewLine & vbNewLine & "Möglicherweise wird dieser Report nicht vollständig gedruckt!", "Papierformat falsch", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' PrintDoc is called with False, and the use is then recorded in the change log with the
        ' grand total.
        VPEReport.PrintDoc(False)
        SchreibeAenderungsProtokollEintrag(1, TS_GesamtSummeAlleBenutzer, BedienerIndex, 0, "Mitarbeiterbericht Druck " & ComboBox_Bediener.Text, "", 0L)
    End Sub

    Private Sub Button_Emailversand_Click(sender As Object, e As EventArgs) Handles Button_Emailversand.Click

        ' The email is limited to users whose operator choice was unlocked at load, meaning those
        ' with a manager or report right.
        If Not ComboBox_Bediener.Enabled Then
            MessageboxSelf("Emailversand nur für Berechtigte!", "Emailversand nur für Berechtigte!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If Panel_vorschau.Visible = False Then Exit Sub
        If VPEReport.IsOpen = False Then Exit Sub
        If My.Settings.EmailAktiv = False Then
            MessageboxSelf("Email Versand wurde nicht konfiguriert?", "Konfiguration erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim EmailAdresse As String = My.Settings.LetzterEmailEmpfaenger

        ' The input box is prefilled with the last recipient, and an empty answer cancels. Only an
        ' @ and a dot are checked before the address is used.
        EmailAdresse = InputboxSelf("Bitte Empfänger Email-Adresse eingeben:", "PDF per Email versenden", EmailAdresse, False)
        If EmailAdresse = "" Then Exit Sub
        If EmailAdresse = "" Or InStr(EmailAdresse, "@") = 0 Or InStr(EmailAdresse, ".") = 0 Then
            MessageboxSelf("Email-Adresse ungültig!", "Email-Adresse ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The attachment array has slots 0 to 10, and only slot 1 is filled.
        Dim DateienA(10) As String
        ' The short date becomes part of the file name, with slashes replaced by dashes.
        Dim PDF_Datei As String = Path.Combine(My.Settings.FlexX_Datenverzeichnis, "Temp", "Mitarbeiterbericht_" & FormatDateTime(Now, DateFormat.ShortDate).Replace("/", "-") & ".pdf")
        VPEReport.WriteDoc(PDF_Datei)

        ' The PDF is attached only if WriteDoc actually created the file. The recipient is
        ' remembered for the next dialog even when nothing was attached.
        If IO.File.Exists(PDF_Datei) Then DateienA(1) = PDF_Datei
        NeueEmailSenden(EmailAdresse, "", "", "TorleVia FlexX PRO - Mitarbeiterbericht " & FormatDateTime(Now, DateFormat.LongDate) & " " & My.Settings.EmailBetreffZusatz, "TorleVia FlexX PRO - Mitarbeiterbericht " & FormatDateTime(Now, DateFormat.LongDate) & vbNewLine & My.Settings.EmailTextZusatz, DateienA)
        My.Settings.LetzterEmailEmpfaenger = EmailAdresse
    End Sub
End Class
