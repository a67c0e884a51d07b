' Stand-in for Bytescout.BarCode (a commercial barcode library that can't be had here): the members
' ErstelleSmartQRCode calls, handed on to the QRCoder package (PNG writer, no System.Drawing needed).
Namespace Global.Bytescout.BarCode

    Public Enum SymbologyType
        QRCode
    End Enum

    Public Class Barcode
        Implements IDisposable
        Public Property Symbology As SymbologyType
        Public Property Value As String = ""
        Public Property RegistrationName As String
        Public Property RegistrationKey As String

        Public Sub SaveImage(ByVal Datei As String)
            Using Generator As New QRCoder.QRCodeGenerator, Daten As QRCoder.QRCodeData = Generator.CreateQrCode(Value, QRCoder.QRCodeGenerator.ECCLevel.M)
                IO.File.WriteAllBytes(Datei, New QRCoder.PngByteQRCode(Daten).GetGraphic(10))
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
