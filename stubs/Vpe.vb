' Stand-in for the VPE report engine (IDEALSoftware.VpeProfessional; a commercial Windows renderer that can't be had here).
' A renderer, not rebuilt: it keeps the text the code places (WriteBox, Barcode, QRCode) per page.
' WriteDoc(file) writes that text to the file the code names (a simple PDF for *.pdf, else plain text);
' PrintDoc and Preview write it to <temp folder>/VPE_Ausgabe (print: Druck_<device>_<time>.txt, preview: SaveFileName).
' Only the members the callers use. Positions are in cm, as the callers write them.
Imports System.IO
Imports System.Text

Namespace Global.IDEALSoftware.VpeProfessional

    ' The enums sit in a module: mdl_vpe.RechnungBon112.vb imports both the namespace and VpeControl, and a module's names rank
    ' below the VpeControl properties of the same name there, so TextAlignment.Left is not ambiguous.
    Public Module VpeAufzaehlungen
        Public Enum TextAlignment
            Left
            Right
            Center
        End Enum
        Public Enum PageFormat
            A4
            A5
            UserDefined
        End Enum
        Public Enum ScaleMode
            FullPage
            PageWidth
        End Enum
        Public Enum PrintOptions
            PrintAll
            NoAutoPageDims
        End Enum
        Public Enum BarcodeType
            Code128
        End Enum
        Public Enum BarcodeAlignment
            Left
            Center
            Right
        End Enum
    End Module

    Public Class VpeControl
        Inherits Control

        Public Const VFREE As Double = -1.0E+30

        Private Class Eintrag
            Public X1, Y1, X2, Groesse As Double, Text As String, Ausrichtung As TextAlignment, Fett As Boolean
        End Class
        Private Seiten As New List(Of List(Of Eintrag))

        ' Plain settings the callers set; the text output uses TextAlignment, TextBold and FontSize.
        Public TextAlignment As TextAlignment, BarcodeAlignment As BarcodeAlignment, BorderStyle As BorderStyle
        Public TextBold, TextItalic, TextStrikeOut, TextUnderline, TextUnderlined As Boolean
        Public PenSize, nHeight, DevPaperWidth, DevPaperHeight, PreviewScale, PrintScale As Double
        Public PenColor As Color = Color.Black, FontSize As Double = 10, PageWidth As Double = 21.0, PageHeight As Double = 29.7
        Public DevPaperFormat As PageFormat, DevPhysPageHeight As Double = 297, DevCopies As Integer = 1, ScalePercent As Integer = 100
        Public Device As String = "", StatusText As String = "", SaveFileName As String = ""
        Public PrintOptions As PrintOptions, ScaleMode As ScaleMode
        Public ToolBar, StatusBar, Rulers, PageScroller, GridVisible, ExternalWindow, PreviewWithScrollers As Boolean
        Public tbAbout, tbClose, tbGrid, tbHelp, tbMail, tbNavigate, tbOpen, tbPrint, tbPrintSetup, tbSave, tbScale As Boolean

        Private _PageFormat As PageFormat = PageFormat.A4
        Public Property PageFormat As PageFormat
            Get
                Return _PageFormat
            End Get
            Set(value As PageFormat)
                _PageFormat = value
                If value = PageFormat.A4 Then PageWidth = 21.0 : PageHeight = 29.7
                If value = PageFormat.A5 Then PageWidth = 14.8 : PageHeight = 21.0
            End Set
        End Property

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Seiten.Count > 0
            End Get
        End Property

        Public Sub OpenDoc()
            Seiten.Clear()
            Seiten.Add(New List(Of Eintrag))
            nHeight = 0
        End Sub
        Public Sub CloseDoc()
            Seiten.Clear()
        End Sub
        Public Sub PageBreak()
            If Not IsOpen Then OpenDoc()
            Seiten.Add(New List(Of Eintrag))
        End Sub

        Public Sub SetFont(ByVal Name As String, ByVal Size As Double)
            FontSize = Size
            Try
                Font = New Font(Name, CSng(Size))
            Catch
            End Try
        End Sub
        ''' <summary>
        ''' Empty body: the offset is ignored in this stub, unlike VPE, which shifts the printed
        ''' output by it.
        ''' </summary>
        Public Sub SetPrintOffset(ByVal X As Double, ByVal Y As Double)
        End Sub
        ''' <summary>
        ''' Empty body: nothing is scaled in this stub, unlike VPE, which fits the preview to its
        ''' scale mode.
        ''' </summary>
        Public Sub PerformAutoScale()
        End Sub

        ' Places text; nHeight is the height of the box just written (with y2 = VFREE from the font size and the lines the text needs).
        Public Sub WriteBox(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal Text As String)
            If Not IsOpen Then OpenDoc()
            Text = If(Text, "")
            Seiten(Seiten.Count - 1).Add(New Eintrag With {.X1 = x1, .Y1 = y1, .X2 = x2, .Groesse = FontSize, .Text = Text, .Ausrichtung = TextAlignment, .Fett = TextBold})
            If y2 <> VFREE Then
                nHeight = y2 - y1
            Else
                Dim Zeilenhoehe As Double = FontSize * 0.0353 * 1.2, Zeichen As Double = Math.Max(1, (x2 - x1) / (FontSize * 0.0353 * 0.5))
                Dim Zeilen As Integer = 0
                For Each z As String In Text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                    Zeilen += CInt(Math.Max(1, Math.Ceiling(z.Length / Zeichen)))
                Next
                nHeight = Zeilen * Zeilenhoehe
            End If
        End Sub
        ''' <summary>
        ''' Draws nothing in this stub, unlike VPE, which draws a line; only nHeight changes, to y2
        ''' - y1.
        ''' </summary>
        Public Sub Line(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
            nHeight = y2 - y1
        End Sub
        ''' <summary>
        ''' Places no image in this stub, unlike VPE; the file is read only to size the box with y2
        ''' = VFREE, and if it can't be read the height stays 0.
        ''' </summary>
        Public Sub Picture(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal Datei As String)
            If y2 = VFREE Then
                y2 = y1
                Try
                    Using bmp As New Bitmap(New MemoryStream(File.ReadAllBytes(Datei)))
                        y2 = y1 + (x2 - x1) * bmp.Height / bmp.Width
                    End Using
                Catch
                End Try
            End If
            nHeight = y2 - y1
        End Sub
        ''' <summary>
        ''' No bars are drawn in this stub, unlike VPE; Zusatz is ignored and only the text label is
        ''' kept.
        ''' </summary>
        Public Sub Barcode(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal Typ As BarcodeType, ByVal Code As String, ByVal Zusatz As String)
            Dim a As TextAlignment = TextAlignment
            TextAlignment = TextAlignment.Left
            WriteBox(x1, y1, x2, y2, "[Barcode " & Typ.ToString & ": " & Code & "]")
            TextAlignment = a
        End Sub
        Public Sub QRCode(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal Inhalt As String)
            Dim a As TextAlignment = TextAlignment
            TextAlignment = TextAlignment.Left
            WriteBox(x1, y1, x2, y2, "[QR-Code: " & Inhalt & "]")
            TextAlignment = a
        End Sub

        Public Sub Preview()
            If IsOpen Then Schreibe(Path.Combine(Ausgabeordner(), If(SaveFileName = "", "Vorschau.txt", SaveFileName)))
        End Sub
        ''' <summary>
        ''' MitDialog is ignored in this stub: no print setup dialog appears, unlike VPE, which
        ''' shows one when it is True.
        ''' </summary>
        Public Sub PrintDoc(ByVal MitDialog As Boolean)
            If Not IsOpen Then Return
            Dim Name As String = "Druck_" & Device & "_" & Now.ToString("yyyyMMdd_HHmmss_fff") & ".txt"
            For Each c As Char In Path.GetInvalidFileNameChars()
                Name = Name.Replace(c, "_"c)
            Next
            Schreibe(Path.Combine(Ausgabeordner(), Name))
        End Sub
        Public Sub WriteDoc(ByVal Datei As String)
            If IsOpen Then Schreibe(Datei)
        End Sub

        Private Shared Function Ausgabeordner() As String
            Dim o As String = Path.Combine(Path.GetTempPath(), "VPE_Ausgabe")
            Directory.CreateDirectory(o)
            Return o
        End Function

        Private Sub Schreibe(ByVal Datei As String)
            Dim d As String = Path.GetDirectoryName(Path.GetFullPath(Datei))
            If d <> "" Then Directory.CreateDirectory(d)
            If Datei.EndsWith(".pdf", StringComparison.OrdinalIgnoreCase) Then SchreibePdf(Datei) Else File.WriteAllText(Datei, AlsText(), New UTF8Encoding(False))
        End Sub

        ' Text: rows by height, columns at 5 characters per cm, right and centered text placed in its box.
        Private Function AlsText() As String
            Dim sb As New StringBuilder
            For s As Integer = 0 To Seiten.Count - 1
                If s > 0 Then sb.AppendLine(New String("="c, 40))
                Dim Zeilen As New SortedDictionary(Of Integer, StringBuilder)
                For Each e As Eintrag In Seiten(s)
                    Dim n As Integer = 0
                    For Each t As String In e.Text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                        Dim key As Integer = CInt(Math.Round((e.Y1 + n * e.Groesse * 0.0423) / 0.3))
                        n += 1
                        If Not Zeilen.ContainsKey(key) Then Zeilen(key) = New StringBuilder
                        Dim z As StringBuilder = Zeilen(key)
                        Dim sp As Integer = CInt(Math.Max(0, e.X1 * 5))
                        If e.Ausrichtung = TextAlignment.Right Then sp = CInt(Math.Max(0, e.X2 * 5 - t.Length))
                        If e.Ausrichtung = TextAlignment.Center Then sp = CInt(Math.Max(0, (e.X1 + e.X2) * 2.5 - t.Length / 2))
                        If z.Length > sp AndAlso z.ToString(sp, z.Length - sp).Trim <> "" Then sp = z.Length + 1
                        If z.Length < sp + t.Length Then z.Append(" "c, sp + t.Length - z.Length)
                        z.Remove(sp, t.Length).Insert(sp, t)
                    Next
                Next
                For Each z As StringBuilder In Zeilen.Values
                    sb.AppendLine(z.ToString.TrimEnd)
                Next
            Next
            Return sb.ToString
        End Function

        Private Sub SchreibePdf(ByVal Datei As String)
            Dim pt As Double = 72 / 2.54, w As Double = PageWidth * pt, h As Double = Math.Max(PageHeight, 1) * pt
            Dim Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            Dim Objekte As New List(Of String) From {"<< /Type /Catalog /Pages 2 0 R >>", "", "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>", "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica-Bold /Encoding /WinAnsiEncoding >>"}
            Dim Kids As New StringBuilder
            For Each Seite As List(Of Eintrag) In Seiten
                Dim c As New StringBuilder
                For Each e As Eintrag In Seite
                    Dim n As Integer = 0
                    For Each t As String In e.Text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
                        Dim breite As Double = t.Length * e.Groesse * 0.5, x As Double = e.X1 * pt
                        If e.Ausrichtung = TextAlignment.Right Then x = e.X2 * pt - breite
                        If e.Ausrichtung = TextAlignment.Center Then x = (e.X1 + e.X2) / 2 * pt - breite / 2
                        Dim y As Double = h - e.Y1 * pt - (n + 1) * e.Groesse * 1.2
                        n += 1
                        c.Append(String.Format(Inv, "BT /F{0} {1:0.##} Tf {2:0.##} {3:0.##} Td (", If(e.Fett, 2, 1), e.Groesse, x, y))
                        c.Append(t.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")).Append(") Tj ET" & vbLf)
                    Next
                Next
                Objekte.Add("<< /Length " & c.Length & " >>" & vbLf & "stream" & vbLf & c.ToString & "endstream")
                Objekte.Add(String.Format(Inv, "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0:0.##} {1:0.##}] /Resources << /Font << /F1 3 0 R /F2 4 0 R >> >> /Contents {2} 0 R >>", w, h, Objekte.Count))
                Kids.Append(Objekte.Count & " 0 R ")
            Next
            Objekte(1) = "<< /Type /Pages /Kids [" & Kids.ToString & "] /Count " & Seiten.Count & " >>"
            Dim Enc As Encoding = Encoding.GetEncoding(28591)
            Using f As New FileStream(Datei, FileMode.Create)
                Dim Lage As New List(Of Long)
                Dim Schreib = Sub(s As String)
                                  Dim b As Byte() = Enc.GetBytes(s.Replace("€"c, ChrW(128)))
                                  f.Write(b, 0, b.Length)
                              End Sub
                Schreib("%PDF-1.4" & vbLf)
                For i As Integer = 0 To Objekte.Count - 1
                    Lage.Add(f.Position)
                    Schreib((i + 1) & " 0 obj" & vbLf & Objekte(i) & vbLf & "endobj" & vbLf)
                Next
                Dim xref As Long = f.Position
                Schreib("xref" & vbLf & "0 " & (Objekte.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each l As Long In Lage
                    Schreib(l.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                Schreib("trailer << /Size " & (Objekte.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF")
            End Using
        End Sub
    End Class

End Namespace
