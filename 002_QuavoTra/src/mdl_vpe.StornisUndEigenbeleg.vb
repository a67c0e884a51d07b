' Lays out narrow receipt-style printouts with the VPE report engine and keeps running totals per
' tax rate. The cancellation list reads every protocol entry of type 11 for a date range from the
' password-protected Jet database and stacks them down the page using the module's RenderHoehe
' cursor. The cash-book self-receipt does the same with a local cursor, from the caller's values.
' The QR helper and the tax accumulator work on objects the caller supplies: a report to draw into
' and the shared SteuersatzSammlung table. With Option Compare Text, the string comparisons in
' this module ignore case.
Option Compare Text

Imports Bytescout.BarCode
Imports IDEALSoftware.VpeProfessional
Imports Newtonsoft.Json
Imports System.CodeDom
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization

Partial Module mdl_vpe

    ''' <summary>
    ''' Prints all cancellations between Stornovon and stornobis to the named printer as one long
    ''' receipt. The printer is set on the control and the document is printed without the preview
    ''' window.
    ''' </summary>
    Sub DruckeAlleStornisImZeitraum(ByVal Stornovon As String, ByVal stornobis As String, ByVal Stornotitel As String, ByVal Stornountertitel As String, ByVal StornoDrucker As String)

        Dim Stornoliste As New VpeControl
        Dim StornolistenSeitenzahl As Integer = 1

        ' The control stays embedded rather than opening its own preview window, and most toolbar
        ' buttons are switched off.
        Stornoliste.ExternalWindow = False
        Stornoliste.Left = 1
        Stornoliste.Top = 1
        Stornoliste.Rulers = False
        Stornoliste.ToolBar = True

        Stornoliste.tbClose = False
        Stornoliste.tbGrid = False
        Stornoliste.tbOpen = False
        Stornoliste.tbPrintSetup = True
        Stornoliste.tbPrint = False
        Stornoliste.tbScale = True
        Stornoliste.tbSave = True
        Stornoliste.tbHelp = False
        Stornoliste.tbNavigate = False
        Stornoliste.tbAbout = False

        Stornoliste.StatusBar = True
        Stornoliste.PageScroller = True
        Stornoliste.GridVisible = False
        Stornoliste.BorderStyle = BorderStyle.None
        Stornoliste.Text = "Storno_QuavoTra"
        Stornoliste.OpenDoc()
        Stornoliste.SaveFileName = "Storno_QuavoTra.pdf"
        Stornoliste.DevCopies = 1
        Stornoliste.Device = StornoDrucker
        ' The page is a user-defined 7.2 wide strip. Its height of 297 is only a working height:
        ' it is cut down to the real content length before printing.
        Stornoliste.PageFormat = PageFormat.UserDefined
        Stornoliste.PageWidth = 7.2
        Stornoliste.PageHeight = 297
        Stornoliste.DevPaperWidth = 7.6
        Stornoliste.DevPaperHeight = 297
        Stornoliste.StatusText = "80 mm Bon"
        Stornoliste.PrintOptions = CType(20, PrintOptions)
        Stornoliste.PerformAutoScale()

        ' RenderHoehe is the vertical write position shared across the module. Each block is
        ' written at it, and then the block's nHeight plus a gap is added. Every block uses VFREE,
        ' so its height grows to fit its text.
        RenderHoehe = 1

        Stornoliste.PenSize = 0
        Stornoliste.SetFont("Arial", 10)
        Stornoliste.TextBold = False
        Stornoliste.TextItalic = False
        Stornoliste.TextAlignment = TextAlignment.Center
        Stornoliste.WriteBox(0, RenderHoehe, 7.2, VpeControl.VFREE, RTFTexteFuerRechnungen(0))
        RenderHoehe += Stornoliste.nHeight
        RenderHoehe += 1

        Stornoliste.SetFont("Arial", 14)
        Stornoliste.TextBold = True
        Stornoliste.TextAlignment = TextAlignment.Center
        Stornoliste.WriteBox(0, RenderHoehe, 7.2, VpeControl.VFREE, Stornotitel)
        RenderHoehe += Stornoliste.nHeight
        RenderHoehe += 0.2

        Stornoliste.SetFont("Arial", 12)
        Stornoliste.TextBold = True
        Stornoliste.TextAlignment = TextAlignment.Center
        Stornoliste.WriteBox(0, RenderHoehe, 7.2, VpeControl.VFREE, Stornountertitel)
        RenderHoehe += Stornoliste.nHeight
        RenderHoehe += 0.4

        Stornoliste.SetFont("Arial", 10)
        Stornoliste.TextBold = False
        Stornoliste.TextAlignment = TextAlignment.Center
        Stornoliste.WriteBox(0, RenderHoehe, 7.2, VpeControl.VFREE, Stornovon & " - " & stornobis)
        RenderHoehe += Stornoliste.nHeight
        RenderHoehe += 0.4

        Stornoliste.SetFont("Arial", 10)
        Stornoliste.TextBold = False
        Stornoliste.TextAlignment = TextAlignment.Center
        Stornoliste.WriteBox(0, RenderHoehe, 7.2, VpeControl.VFREE, "gedruckt am: " & Now.ToShortDateString & " " & Now.ToShortTimeString)
        RenderHoehe += Stornoliste.nHeight
        RenderHoehe += 1

        ' The file protokoll.bfp in the data directory is opened through the Jet OLE DB provider
        ' with the configured database password.
        Dim Protokollverbindung As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "protokoll.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")

        Dim Protokollbefehl As New OleDbCommand
        Protokollbefehl.Connection = Protokollverbindung
        ' OLE DB binds the ? placeholders by position, so the two AddWithValue calls must stay in
        ' von/bis order. Their names are ignored. Only rows with Eintragart 11 are read.
        Protokollbefehl.CommandText = "SELECT * FROM Protokoll WHERE Datum BETWEEN ? AND ? AND Eintragart=11"
        Protokollbefehl.Parameters.AddWithValue("@Stornovon", Stornovon)
        Protokollbefehl.Parameters.AddWithValue("@stornobis", stornobis)
        Protokollverbindung.Open()

        Dim Protokollleser As OleDbDataReader = Protokollbefehl.ExecuteReader()

        Stornoliste.SetFont("Arial", 8)
        Stornoliste.TextBold = False
        Stornoliste.TextAlignment = TextAlignment.Left

        ' If writing a row fails, the document is closed and the error rethrown. The Finally block
        ' closes the reader and connection on both the normal and the failing path.
        Try
            Do While Protokollleser.Read
                ' Each entry becomes one line of 8 pt text: date and time of Datum, then Menge
                ' with an "x", Bezeichnung and Bediener.
                Stornoliste.WriteBox(0, RenderHoehe, 7.2, VpeControl.VFREE, CDate(Protokollleser("Datum")).ToShortDateString & " " & CDate(Protokollleser("Datum")).ToShortTimeString & ": " & Protokollleser("Menge").ToString & "x " & Protokollleser("Bezeichnung").ToString & " " & Protokollleser("Bediener").ToString)
                RenderHoehe += Stornoliste.nHeight

                ' Once the cursor passes 150, a continuation footer goes on the current page, then
                ' a new page starts with a matching header. Example: a row ends at 150.3, so the
                ' page counter becomes 2 and "continued on page 2" is written at 151.3. The new
                ' page then gets "continued from page 1" at 1, and the next row starts at 2.5.
                If RenderHoehe > 150 Then
                    StornolistenSeitenzahl += 1
                    RenderHoehe += 1
                    Stornoliste.WriteBox(0, RenderHoehe, 7.2, VpeControl.VFREE, " ------ Fortsetzung auf der Seite " & StornolistenSeitenzahl.ToString & " ------")
                    Stornoliste.PageBreak()
                    RenderHoehe = 1
                    Stornoliste.WriteBox(0, RenderHoehe, 7.2, VpeControl.VFREE, " ------ Fortsetzung von Seite " & (StornolistenSeitenzahl - 1).ToString & " ------")
                    RenderHoehe = 2.5
                End If
            Loop
        Catch
            Stornoliste.CloseDoc()
            Throw
        Finally
            Protokollleser.Close()
            Protokollverbindung.Close()
        End Try

        RenderHoehe += 1
        Stornoliste.SetFont("Arial", 10)
        Stornoliste.TextBold = False
        Stornoliste.TextAlignment = TextAlignment.Center
        Stornoliste.WriteBox(0, RenderHoehe, 7.2, VpeControl.VFREE, " -- Ende Stornoliste --")
        RenderHoehe += Stornoliste.nHeight
        RenderHoehe += 1

        ' The height is shrunk to one unit past the end marker, so the last page ends just below
        ' the content instead of at 297.
        Stornoliste.PageHeight = RenderHoehe + 1
        Stornoliste.PrintDoc(False)
        Stornoliste.CloseDoc()
    End Sub

    ''' <summary>
    ''' Prints a cash-book self-receipt in a separate preview window with print, save and mail
    ''' buttons. Texts and amounts arrive as ready-made strings; the amounts are shown with the
    ''' configured currency code appended.
    ''' </summary>
    Sub DruckeKassenbuchEigenbeleg(ByVal KBelegnummer As String, ByVal KDatum As String, ByVal KText As String, ByVal KZusatztext As String, ByVal KK As String, ByVal KEingang As String, ByVal KAusgang As String, ByVal KSaldo As String, ByVal KBediener As String)

        ' druckt einen Beleg, wie ein Bon.

        Const PapierBreite As Double = 7.2
        ' Content is indented by DruckXoffset on both sides, so the page width is 7.2 + 2 × 0.4 =
        ' 8.0.
        Dim DruckXoffset As Double = 0.4
        Dim BelegHoehe As Double = 2

        Dim KEigenbeleg As New VpeControl

        KEigenbeleg.ExternalWindow = True
        KEigenbeleg.Left = 1
        KEigenbeleg.Top = 1
        KEigenbeleg.Rulers = False
        KEigenbeleg.ToolBar = True

        KEigenbeleg.tbMail = True
        KEigenbeleg.tbClose = True
        KEigenbeleg.tbGrid = False
        KEigenbeleg.tbOpen = False
        KEigenbeleg.tbPrintSetup = True
        KEigenbeleg.tbPrint = True
        KEigenbeleg.tbScale = True
        KEigenbeleg.tbSave = True
        KEigenbeleg.tbHelp = False
        KEigenbeleg.tbNavigate = False
        KEigenbeleg.tbAbout = False

        KEigenbeleg.StatusBar = True
        KEigenbeleg.PageScroller = True
        KEigenbeleg.GridVisible = False
        KEigenbeleg.BorderStyle = BorderStyle.None
        KEigenbeleg.Text = "Kassenbuch Beleg " & KBelegnummer
        KEigenbeleg.OpenDoc()
        KEigenbeleg.SaveFileName = "Kassenbuch Beleg " & KBelegnummer & "_TorleViaFlexX.pdf"
        KEigenbeleg.DevCopies = 1
        KEigenbeleg.PageFormat = PageFormat.UserDefined
        KEigenbeleg.PageWidth = PapierBreite + (DruckXoffset * 2)
        KEigenbeleg.PageHeight = 297
        KEigenbeleg.DevPaperWidth = 7.6
        KEigenbeleg.DevPaperHeight = 297
        KEigenbeleg.StatusText = ""
        KEigenbeleg.PrintOptions = CType(20, PrintOptions)
        KEigenbeleg.PerformAutoScale()
        KEigenbeleg.Device = ""

        KEigenbeleg.SetPrintOffset(0, 0)

        KEigenbeleg.PenSize = 0
        KEigenbeleg.SetFont("Arial", 18)
        KEigenbeleg.TextBold = True
        KEigenbeleg.TextAlignment = TextAlignment.Left

        ' When the cash book is not activated, the heading gains a "Demoversion" line.
        If My.Settings.KassenbuchAktiv Then
            KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, 19, VpeControl.VFREE, "Kassenbuch" & vbCrLf & "Eigenbeleg")
        Else
            KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, 19, VpeControl.VFREE, "Kassenbuch" & vbCrLf & "Eigenbeleg" & vbCrLf & "Demoversion")
        End If

        BelegHoehe += KEigenbeleg.nHeight + 0.6
        KEigenbeleg.SetFont("Arial", 8)
        KEigenbeleg.TextBold = False
        KEigenbeleg.TextAlignment = TextAlignment.Left
        KEigenbeleg.Line(0, BelegHoehe, 19, BelegHoehe)
        BelegHoehe += 0.1

        KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, 19, VpeControl.VFREE, RTFTexteFuerRechnungen(0))
        BelegHoehe += KEigenbeleg.nHeight
        BelegHoehe += 0.2
        KEigenbeleg.Line(0, BelegHoehe, 19, BelegHoehe)
        BelegHoehe += 0.1

        BelegHoehe = BelegHoehe + KEigenbeleg.nHeight + 0.6

        KEigenbeleg.SetFont("Arial", 10)
        KEigenbeleg.TextBold = False
        KEigenbeleg.TextAlignment = TextAlignment.Left
        ' Each label/value row uses two boxes whose third argument is the right edge. With the
        ' offset of 0.4, the label spans 0.4 to 3.6 and the bold value spans 3.7 to 7.6.
        KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, DruckXoffset + 3.2, VpeControl.VFREE, "Belegnummer:")
        KEigenbeleg.TextBold = True
        KEigenbeleg.WriteBox(DruckXoffset + 3.3, BelegHoehe, DruckXoffset + 7.2, VpeControl.VFREE, KBelegnummer)
        BelegHoehe = BelegHoehe + KEigenbeleg.nHeight + 0.5

        KEigenbeleg.SetFont("Arial", 10)
        KEigenbeleg.TextBold = False
        KEigenbeleg.TextAlignment = TextAlignment.Left
        KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, DruckXoffset + 3.2, VpeControl.VFREE, "Belegdatum:")
        KEigenbeleg.TextBold = True
        KEigenbeleg.WriteBox(DruckXoffset + 3.3, BelegHoehe, DruckXoffset + 7.2, VpeControl.VFREE, KDatum)
        BelegHoehe = BelegHoehe + KEigenbeleg.nHeight + 0.5

        KEigenbeleg.SetFont("Arial", 10)
        KEigenbeleg.TextBold = False
        KEigenbeleg.TextAlignment = TextAlignment.Left
        KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, DruckXoffset + 3.2, VpeControl.VFREE, "Eingang:")
        KEigenbeleg.TextBold = True
        KEigenbeleg.WriteBox(DruckXoffset + 3.3, BelegHoehe, DruckXoffset + 7.2, VpeControl.VFREE, KEingang + " " + My.Settings.Waehrungskuerzel)
        BelegHoehe = BelegHoehe + KEigenbeleg.nHeight + 0.5

        KEigenbeleg.SetFont("Arial", 10)
        KEigenbeleg.TextBold = False
        KEigenbeleg.TextAlignment = TextAlignment.Left
        KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, DruckXoffset + 3.2, VpeControl.VFREE, "Ausgang:")
        KEigenbeleg.TextBold = True
        KEigenbeleg.WriteBox(DruckXoffset + 3.3, BelegHoehe, DruckXoffset + 7.2, VpeControl.VFREE, KAusgang + " " + My.Settings.Waehrungskuerzel)
        BelegHoehe = BelegHoehe + KEigenbeleg.nHeight + 0.5

        KEigenbeleg.SetFont("Arial", 10)
        KEigenbeleg.TextBold = False
        KEigenbeleg.TextAlignment = TextAlignment.Left
        KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, DruckXoffset + 3.2, VpeControl.VFREE, "Saldo:")
        KEigenbeleg.TextBold = True
        KEigenbeleg.WriteBox(DruckXoffset + 3.3, BelegHoehe, DruckXoffset + 7.2, VpeControl.VFREE, KSaldo + " " + My.Settings.Waehrungskuerzel)
        BelegHoehe = BelegHoehe + KEigenbeleg.nHeight + 1

        KEigenbeleg.SetFont("Arial", 10)
        KEigenbeleg.TextBold = True
        KEigenbeleg.TextAlignment = TextAlignment.Left

        ' In the inactive case, the main text is marked DEMOVERSION and struck through. Strike-out
        ' is reset right after, so the following text prints normally.
        If My.Settings.KassenbuchAktiv Then
            KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, DruckXoffset + 7.2, VpeControl.VFREE, KText)
        Else
            KEigenbeleg.TextStrikeOut = True
            KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, DruckXoffset + 7.2, VpeControl.VFREE, KText + " DEMOVERSION")
            KEigenbeleg.TextStrikeOut = False
        End If

        KEigenbeleg.TextAlignment = TextAlignment.Left
        BelegHoehe = BelegHoehe + KEigenbeleg.nHeight + 0.2

        KEigenbeleg.SetFont("Arial", 10)
        KEigenbeleg.TextBold = False
        KEigenbeleg.TextAlignment = TextAlignment.Left
        KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, DruckXoffset + 7.2, VpeControl.VFREE, KZusatztext)
        KEigenbeleg.TextAlignment = TextAlignment.Left
        BelegHoehe = BelegHoehe + KEigenbeleg.nHeight + 1

        KEigenbeleg.Line(0, BelegHoehe, 19, BelegHoehe)
        BelegHoehe += 0.1

        KEigenbeleg.SetFont("Arial", 10)
        KEigenbeleg.TextBold = False
        KEigenbeleg.TextAlignment = TextAlignment.Left
        ' Five units of blank space are left under this label before the closing rule.
        KEigenbeleg.WriteBox(DruckXoffset, BelegHoehe, DruckXoffset + 7.2, VpeControl.VFREE, "Eigene Bemerkungen:")
        KEigenbeleg.TextAlignment = TextAlignment.Left
        BelegHoehe = BelegHoehe + KEigenbeleg.nHeight + 5

        KEigenbeleg.Line(0, BelegHoehe, 19, BelegHoehe)
        BelegHoehe += 0.1

        KEigenbeleg.PrintDoc(True)
        KEigenbeleg.CloseDoc()
    End Sub

    ''' <summary>
    ''' Draws a square QR code centred across the paper width at QR_RenderHoehe. It returns the
    ''' position below the code plus a 0.5 gap, for the caller to carry on from.
    ''' </summary>
    Function DruckeQrCode(ByRef QR_Report As VpeControl, ByVal QR_RenderHoehe As Double, ByVal QR_Papierbreite As Double, ByVal QR_CodeBreite As Double, ByVal QR_Inhalt As String) As Double
        ' The margin is half the leftover width. Example: paper 7.2 and code 4 give a margin of
        ' 1.6, a box from 1.6 to 5.6, and a return of start + 4.5.
        Dim QR_Rand As Double = (QR_Papierbreite - QR_CodeBreite) / 2

        ' A code wider than the paper is shrunk to the paper width with no margin. Example: code 8
        ' on 7.2 paper gives a margin of −0.4, so the box becomes 0 to 7.2 and the return is start
        ' + 7.7.
        If QR_Rand < 0 Then
            QR_Rand = 0
            QR_CodeBreite = QR_Papierbreite
        End If

        ' The same width is used for both dimensions, which keeps the code square.
        QR_Report.QRCode(QR_Rand, QR_RenderHoehe, QR_Rand + QR_CodeBreite, QR_RenderHoehe + QR_CodeBreite, QR_Inhalt)
        QR_RenderHoehe += QR_CodeBreite + 0.5
        Return QR_RenderHoehe
    End Function

    ''' <summary>
    ''' Adds the gross amount Menge × Preis to slot 1 to 100 of SteuersatzSammlung for this rate.
    ''' Net and tax are derived from the gross, assuming it includes the tax. Example: rate 19,
    ''' quantity 2, price 5.95 gives gross 11.90, net 11.90 / 119 × 100 = 10.00, and tax 1.90.
    ''' </summary>
    Sub AddSteuersatzFuerBericht(ByVal Steuersatz As Double, ByVal Menge As Double, ByVal Preis As Double)
        ' addiert oder trägt einen neuen Steuersatz in die Liste SteuersatzSammlung ein

        Dim Zaehler As Integer = 1

        ' First pass: a slot counts as occupied when its Bezeichnung is not empty. Totals are
        ' added to the first occupied slot whose rate equals Steuersatz.
        Do While Zaehler <= 100
            If SteuersatzSammlung(Zaehler).SteuersatzProzent = Steuersatz And SteuersatzSammlung(Zaehler).Bezeichnung <> "" Then
                SteuersatzSammlung(Zaehler).Brutto += Menge * Preis
                SteuersatzSammlung(Zaehler).Netto += Menge * Preis / (100 + Steuersatz) * 100
                SteuersatzSammlung(Zaehler).Steuerhoehe += Menge * Preis / (100 + Steuersatz) * Steuersatz
                Exit Sub
            End If
            Zaehler += 1
        Loop

        Dim ZaehlerZwei As Integer = 1

        ' Second pass, when no slot has this rate yet: the first empty slot is claimed by setting
        ' Bezeichnung to "temp", which makes the first pass find it next time. If all 100 slots
        ' hold other rates, the amount is not recorded.
        Do While ZaehlerZwei <= 100
            If SteuersatzSammlung(ZaehlerZwei).Bezeichnung = "" Then
                SteuersatzSammlung(ZaehlerZwei).Bezeichnung = "temp"
                SteuersatzSammlung(ZaehlerZwei).SteuersatzProzent = Steuersatz
                SteuersatzSammlung(ZaehlerZwei).Brutto = Menge * Preis
                SteuersatzSammlung(ZaehlerZwei).Netto = Menge * Preis / (100 + Steuersatz) * 100
                SteuersatzSammlung(ZaehlerZwei).Steuerhoehe = Menge * Preis / (100 + Steuersatz) * Steuersatz
                ' The rate is matched against the four configured rates in order to get the
                ' letters A to D. The first equal setting wins; any other rate gets an empty flag.
                Select Case SteuersatzSammlung(ZaehlerZwei).SteuersatzProzent
                    Case My.Settings.Steuersatz1
                        SteuersatzSammlung(ZaehlerZwei).Steuerflag = "A"
                    Case My.Settings.Steuersatz2
                        SteuersatzSammlung(ZaehlerZwei).Steuerflag = "B"
                    Case My.Settings.Steuersatz3
                        SteuersatzSammlung(ZaehlerZwei).Steuerflag = "C"
                    Case My.Settings.Steuersatz4
                        SteuersatzSammlung(ZaehlerZwei).Steuerflag = "D"
                    Case Else
                        SteuersatzSammlung(ZaehlerZwei).Steuerflag = ""
                End Select
                Exit Sub
            End If
            ZaehlerZwei += 1
        Loop
    End Sub

End Module
