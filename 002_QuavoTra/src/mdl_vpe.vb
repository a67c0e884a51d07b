' Builds an invoice in a VPE report control and routes it to a printer or an on-screen preview.
' ErstelleRechnung first settles the target printer, then closes any open document while keeping
' the user's preview zoom in OldPreviewScaleMode across calls. It then configures the control,
' opens a new document and picks the paper geometry from the form name. Drawing is handed to a
' format-specific generator. Option Compare Text makes every string comparison here
' case-insensitive, including the printer name matches and the form prefix cases.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Web.Script.Serialization
Imports System.Net.Http
Imports System.Security.Cryptography
Imports IDEALSoftware.VpeProfessional


Partial Module mdl_vpe

    ''' <summary>
    ''' Holds the FullPage preview scale captured from the last open document; 0 means nothing is
    ''' stored, and switching to PageWidth clears it.
    ''' </summary>
    Public OldPreviewScaleMode As Double
    Dim RenderHoehe As Double = 0
    Private Seitenzaehler As Integer
    Private IstLetzteSeite As Boolean
    Public BelegsucheAbbrechen As Boolean


    ''' <summary>
    ''' Formular selects the layout by its first four characters; BindenAnPanel docks the control
    ''' into the panel and ends with a preview.
    ''' </summary>
    Public Sub ErstelleRechnung(ByVal VPEReport As VpeControl, ByVal Begrenzungspanel As Panel, ByVal Formular As String, BindenAnPanel As Boolean, ByVal Drucker As String, Rechnungsdaten As DruckStructure)

        ' The payment-method dialog is modal, so "Standard" is only replaced by StandardDrucker
        ' after the user closes it.
        If Drucker = "Standard" Then
            frm_Zahlungsarten.ShowDialog()
            Drucker = StandardDrucker
        End If

        ' With an empty printer name, the online check, device assignment and hardware lookup are
        ' all skipped, so offsets stay 0 and copies stay 1.
        If Drucker <> "" Then
            If Not isPrinterOnline(Drucker) Then
                Drucker = ErsatzDruckerVon(Drucker)
            End If
        End If

        If VPEReport.IsOpen = True Then
            ' The scale is captured only on the first FullPage close, so a stored zoom is not
            ' overwritten until a PageWidth close resets it to 0.
            If VPEReport.ScaleMode = ScaleMode.FullPage And OldPreviewScaleMode = 0 Then
                OldPreviewScaleMode = VPEReport.PreviewScale
            ElseIf VPEReport.ScaleMode = ScaleMode.PageWidth Then
                OldPreviewScaleMode = 0
            End If
            VPEReport.CloseDoc()
        End If
        If BindenAnPanel = True Then
            Begrenzungspanel.Controls.Add(VPEReport)
            ' Together with Left and Top of 1, subtracting 4 leaves a small margin inside the
            ' panel.
            VPEReport.Width = Begrenzungspanel.Width - 4
            VPEReport.Height = Begrenzungspanel.Height - 4
        End If
        VPEReport.ExternalWindow = False
        VPEReport.Left = 1
        VPEReport.Top = 1
        VPEReport.Rulers = False
        VPEReport.ToolBar = True
        VPEReport.tbClose = False
        VPEReport.tbGrid = False
        VPEReport.tbOpen = False
        VPEReport.tbPrintSetup = True
        VPEReport.tbPrint = True
        VPEReport.tbScale = True
        VPEReport.tbSave = True
        VPEReport.tbHelp = False
        VPEReport.tbNavigate = False
        VPEReport.tbAbout = False
        VPEReport.StatusBar = True
        VPEReport.PageScroller = True
        VPEReport.GridVisible = False
        VPEReport.BorderStyle = System.Windows.Forms.BorderStyle.None
        VPEReport.Text = "RL_TorleViaFlexX" 'Suchtitel des Berichtes
        VPEReport.OpenDoc()
        ' The default save name is set after OpenDoc, on the newly opened document.
        VPEReport.SaveFileName = "RL_TorleViaFlexX.pdf" 'Standarddateiname beim Speichern

        VPEReport.DevCopies = 1
        VPEReport.PrintOptions = CType(20, PrintOptions)
        VPEReport.PrintScale = My.Settings.PrintScale

        Dim Xoffset As Double = 0
        Dim Yoffset As Double = 0
        If Drucker <> "" Then
            VPEReport.Device = Drucker
            ' Only indices 0 to 100 are scanned and the first name match wins. A stored copy count
            ' of 0 is written back as 1 in the shared DruckerHardware array.
            For x As Integer = 0 To 100
                If DruckerHardware(x).Druckername = Drucker Then
                    Xoffset = DruckerHardware(x).XOffsetRechnungen
                    Yoffset = 0
                    If DruckerHardware(x).Kopien = 0 Then DruckerHardware(x).Kopien = 1
                    VPEReport.DevCopies = DruckerHardware(x).Kopien
                    Exit For
                End If
            Next
        End If
        ' The prefix must match exactly apart from case, so A4 and A5 need two trailing spaces,
        ' and "112m" covers names starting with "112mm". Any other prefix generates no page, but
        ' the preview still runs.
        Select Case Left(Formular, 4)
            Case "A4  "
                VPEReport.DevPaperFormat = PageFormat.A4
                VPEReport.PageWidth = 21.0
                VPEReport.PageHeight = 29.7
                VPEReport.StatusText = "A4"
                VPEReport.PerformAutoScale()
                GeneriereRechnungsdruckA4(VPEReport, Formular, Xoffset, Yoffset, Rechnungsdaten)
            Case "A5  "
                VPEReport.DevPaperFormat = PageFormat.A5
                VPEReport.PageWidth = 14.8
                VPEReport.PageHeight = 21.0
                VPEReport.StatusText = "A5"
                VPEReport.PerformAutoScale()
                GeneriereRechnungsdruckA5(VPEReport, Formular, Xoffset, Yoffset, Rechnungsdaten)
            Case "80mm"
                ' Receipt formats use a 297-unit-long page, ten A4 heights, so the whole receipt
                ' fits on one page. The device paper is slightly wider than the page (7.6 versus
                ' 7.2).
                VPEReport.PageFormat = PageFormat.UserDefined
                VPEReport.PageWidth = 7.2
                VPEReport.PageHeight = 297.0
                VPEReport.DevPaperWidth = 7.6
                VPEReport.DevPaperHeight = 297
                VPEReport.StatusText = "80 mm Bon"
                VPEReport.PerformAutoScale()
                GeneriereRechnungsdruckBON(VPEReport, Formular, Xoffset, Yoffset, Rechnungsdaten, Drucker)
                ' This check runs after the generator, so it sees whatever PageHeight the
                ' generator left. The warning appears when the page is still taller than A4 but
                ' the printer reports a physical page under 100.
                If VPEReport.DevPhysPageHeight < 100 And VPEReport.PageHeight > 29.7 Then
                    MessageboxSelf("Bitte stellen Sie das Papierformat Ihres Bondruckers auf die längste Länge (meist 3276mm), damit die vollständige Rechnung gedruckt werden kann!" & vbNewLine & vbNewLine & "Möglicherweise wird diese Rechnung nicht vollständig gedruckt!", "Papierformat falsch", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case "58mm"
                VPEReport.PageFormat = PageFormat.UserDefined
                VPEReport.PageWidth = 5.6
                VPEReport.PageHeight = 297.0
                VPEReport.DevPaperWidth = 5.9
                VPEReport.DevPaperHeight = 297
                VPEReport.StatusText = "58 mm Bon"
                VPEReport.PerformAutoScale()
                GeneriereRechnungsdruckBON58(VPEReport, Formular, Xoffset, Yoffset, Rechnungsdaten, Drucker)
                If VPEReport.DevPhysPageHeight < 100 And VPEReport.PageHeight > 29.7 Then
                    MessageboxSelf("Bitte stellen Sie das Papierformat Ihres Bondruckers auf die längste Länge (meist 3276mm), damit die vollständige Rechnung gedruckt werden kann!" & vbNewLine & vbNewLine & "Möglicherweise wird diese Rechnung nicht vollständig gedruckt!", "Papierformat falsch", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case "112m"
                VPEReport.PageFormat = PageFormat.UserDefined
                VPEReport.PageWidth = 11.2
                VPEReport.PageHeight = 297.0
                VPEReport.DevPaperWidth = 11.2
                VPEReport.DevPaperHeight = 297
                VPEReport.StatusText = "112 mm Bon"
                VPEReport.PerformAutoScale()
                GeneriereRechnungsdruckBON112(VPEReport, Formular, Xoffset, Yoffset, Rechnungsdaten, Drucker)
                If VPEReport.DevPhysPageHeight < 100 And VPEReport.PageHeight > 29.7 Then
                    MessageboxSelf("Bitte stellen Sie das Papierformat Ihres Bondruckers auf die längste Länge (meist 3276mm), damit die vollständige Rechnung gedruckt werden kann!" & vbNewLine & vbNewLine & "Möglicherweise wird diese Rechnung nicht vollständig gedruckt!", "Papierformat falsch", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
        End Select

        ' When not bound to a panel, no preview is opened here.
        If BindenAnPanel = True Then
            VPEReport.Preview()
        End If

    End Sub

End Module
