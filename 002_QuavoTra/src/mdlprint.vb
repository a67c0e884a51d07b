' Opens a cash drawer either through a printer queue or through a serial port. OeffneKassenlade
' reads the settings to choose the route. Type 0 calls OpenCashDrawer, which sends a fixed
' five-character sequence as a raw print job through the winspool functions declared here. Types 1
' and 2 open the configured serial port and hand it to SchreibeKassenlade, which writes a short
' sequence and closes the port. Piepser reuses OpenCashDrawer and sends the same sequence.
Option Compare Text

Imports System.IO.Ports
Imports System.Runtime.InteropServices

Module mdlprint


    ''' <summary>
    ''' Matches the three wide-string fields of the Win32 DOC_INFO_1 structure, which
    ''' StartDocPrinter expects when called with level 1.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Structure DOCINFO
        <MarshalAs(UnmanagedType.LPWStr)> Public pDocName As String
        <MarshalAs(UnmanagedType.LPWStr)> Public pOutputFile As String
        <MarshalAs(UnmanagedType.LPWStr)> Public pDataType As String
    End Structure

    ''' <summary>
    ''' printerDefaults is passed as Nothing, which becomes 0 and so a null pointer, giving default
    ''' access.
    ''' </summary>
    <DllImport("winspool.drv", CharSet:=CharSet.Unicode, EntryPoint:="OpenPrinterW", SetLastError:=True,
                ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Function OpenPrinter(ByVal printerName As String, ByRef hPrinter As IntPtr, ByVal printerDefaults As Int32) As Boolean
    End Function

    <DllImport("winspool.drv", CharSet:=CharSet.Unicode,
                        EntryPoint:="ClosePrinter", SetLastError:=True,
                        ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    <DllImport("winspool.drv", CharSet:=CharSet.Unicode, EntryPoint:="StartDocPrinterW", SetLastError:=True,
                ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Function StartDocPrinter(ByVal hPrinter As IntPtr, ByVal level As Int32, ByRef documentInfo As DOCINFO) As Boolean
    End Function

    <DllImport("winspool.drv", CharSet:=CharSet.Unicode, EntryPoint:="EndDocPrinter", SetLastError:=True,
                ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Function EndDocPrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    <DllImport("winspool.drv", CharSet:=CharSet.Unicode, EntryPoint:="StartPagePrinter", SetLastError:=True,
                ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Function StartPagePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    <DllImport("winspool.drv", CharSet:=CharSet.Unicode, EntryPoint:="EndPagePrinter", SetLastError:=True,
                ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Function EndPagePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    <DllImport("winspool.drv", CharSet:=CharSet.Unicode, EntryPoint:="WritePrinter", SetLastError:=True,
                ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
    Function WritePrinter(ByVal hPrinter As IntPtr, ByVal buffer As IntPtr, ByVal bufferLength As Int32, ByRef bytesWritten As Int32) As Boolean
    End Function


    ''' <summary>
    ''' Returns False if the printer cannot be opened or the job cannot start. The results of the
    ''' page, write and end calls are not checked, so True only means the job was started.
    ''' </summary>
    Public Function OpenCashDrawer(ByVal printerName As String) As Boolean

        Dim hPrinter As IntPtr = Nothing
        Dim documentInfo As DOCINFO = New DOCINFO
        Dim unmanagedBytes As IntPtr
        Dim bytesWritten As Integer

        Dim DRUCKERCODE As String = Chr(27) & Chr(112) & Chr(48) & Chr(64) & Chr(64)
        Dim DRUCKERCODELAENGE As Integer = DRUCKERCODE.Length
        ' The ANSI conversion gives one byte per character, so DRUCKERCODELAENGE (5) is also the
        ' byte count. The Finally block frees the buffer on every path, including the early
        ' returns.
        unmanagedBytes = Runtime.InteropServices.Marshal.StringToCoTaskMemAnsi(DRUCKERCODE)
        documentInfo.pDocName = "OpenDrawer"
        ' RAW sends the bytes to the printer without rendering by the driver.
        documentInfo.pDataType = "RAW"

        Try
            If Not OpenPrinter(printerName, hPrinter, Nothing) Then Return False
            If Not StartDocPrinter(hPrinter, 1, documentInfo) Then
                ClosePrinter(hPrinter)
                Return False
            End If
            StartPagePrinter(hPrinter)
            WritePrinter(hPrinter, unmanagedBytes, DRUCKERCODELAENGE, bytesWritten)
            EndPagePrinter(hPrinter)
            EndDocPrinter(hPrinter)
            ClosePrinter(hPrinter)
            Return True
        Catch ex As Exception
            Return False
        Finally
            Marshal.FreeCoTaskMem(unmanagedBytes)
        End Try
    End Function

    Public Sub OeffneKassenlade()
        ' Does nothing unless the setting is active. Type values other than 0, 1 and 2 also do
        ' nothing.
        If My.Settings.KassenLadeAktiv = False Then Exit Sub

        Select Case My.Settings.KassenLadeTyp
            Case 0
                ' An empty printer name skips the drawer. OpenCashDrawer's result is ignored.
                If My.Settings.KassenLadeDrucker <> "" Then
                    OpenCashDrawer(My.Settings.KassenLadeDrucker)
                End If
            Case 1, 2
                ' über die RJ11 - Buchse mit Strom 12V

                ' Parameter: Port1,9600,n,8,1
                ' 9600bps
                ' no parity bits
                Dim Kassenlade_SerialPort As SerialPort = New System.IO.Ports.SerialPort()

                ' A new port object is configured on every call as 9600 baud, no parity, 8 data
                ' bits, 1 stop bit.
                If My.Settings.KassenLadePort = "" Then Exit Sub

                Kassenlade_SerialPort.PortName = My.Settings.KassenLadePort
                Kassenlade_SerialPort.BaudRate = 9600
                Kassenlade_SerialPort.Parity = Parity.None
                Kassenlade_SerialPort.DataBits = 8
                Kassenlade_SerialPort.StopBits = StopBits.One

                ' Under Resume Next, a failed Open is detected only through Err.Number. GoTo 0
                ' restores normal exceptions before the write.
                On Error Resume Next
                If Kassenlade_SerialPort.IsOpen = False Then Kassenlade_SerialPort.Open()

                If Err.Number <> 0 Then
                    Call MessageboxSelf("Fehler beim Öffnen des Kassenladenanschlusses an " & My.Settings.KassenLadePort, "Konfigurationsfehler!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    On Error GoTo 0
                    SchreibeKassenlade(Kassenlade_SerialPort)
                End If
            Case Else
                Exit Sub
        End Select
    End Sub

    Private Sub SchreibeKassenlade(ByVal port As SerialPort)
        Try
            ' WriteLine appends the port's NewLine value after the two characters. Finally closes
            ' the port even if the write throws, and the exception still reaches the caller.
            port.WriteLine(Convert.ToChar(7) & Convert.ToChar(13))
        Finally
            port.Close()
        End Try
    End Sub

    'spielt das Signal für den Alarm über die Rj11-Buchse über den Piepser im Drucker ein
    Public Sub Piepser(ByVal printerName As String)
        ' Sends the same sequence as the cash drawer path and ignores the result.
        OpenCashDrawer(printerName)
    End Sub
End Module
