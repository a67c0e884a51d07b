' A background thread listens on this host's IPv4 address and the configured port, and reads one
' message per connection until it sees the "|#" terminator. It hands each message to other code
' through shared fields: it publishes the text in TCPEmpfangsString, then polls until a reply
' appears in TCPSendeString, writes that reply back, and clears both fields. IstInPDAVerarbeitung
' delays the next accept. StoppTCPThread ends the loop by sending the stop message to the listener
' itself. The module also has an FTP upload helper and a firewall query.
Option Compare Text
Module mdl_TCP
    ''' <summary>
    ''' Evaluated when the module is initialized. If the host has no IPv4 address,
    ''' GetCurrentIpV4Address returns Nothing and ToString fails here.
    ''' </summary>
    Public Serveradresse As String = GetCurrentIpV4AddressString()
    Public ServerPort As Integer = My.Settings.TCPPort
    Private TCPThread As System.Threading.Thread
    Public TCPEmpfangsString As String
    Public TCPFehlerString As String
    Public TCPSendeString As String
    Public EmpfangeneDatensaetze As Long
    Public IstInPDAVerarbeitung As Boolean
    ''' <summary>
    ''' 4 * 1024 * 1024 = 4194304. Code page 1252 maps each byte to one character, so this caps both
    ''' the characters and the bytes of an accumulated message.
    ''' </summary>
    Private Const MaxNachrichtenLaenge As Integer = 4194304

    Public Sub StartTCPThread()
        TCPThread = New System.Threading.Thread(AddressOf TCPEingangUeberwachen)
        ' As a background thread, the listener does not keep the process alive on exit.
        TCPThread.IsBackground = True
        TCPThread.Start()
    End Sub
    Public Sub StoppTCPThread()
        ' The listener recognizes this exact text, answers "#OK" itself and leaves its loop. The
        ' "ok" or "Fehler" result is ignored.
        Dim ReplyMessage As String = TCPSenden(Serveradresse, ServerPort, "#DEVICE99_STOPP|#")
    End Sub
    Private Sub TCPEingangUeberwachen()
        Dim bytes As Integer
        Dim istzuende As Boolean
        istzuende = False
        Dim myListener As System.Net.Sockets.TcpListener = Nothing
        While Not istzuende
            ' No new connection is accepted while a received message is still published.
            While TCPEmpfangsString <> ""
                System.Threading.Thread.Sleep(200)
            End While
            Try
                Dim ipAddress As System.Net.IPAddress = System.Net.IPAddress.Parse(Serveradresse)
                ' One listener serves all messages; one device is served at a time, the others wait in its backlog.
                If myListener Is Nothing Then
                    Dim neuerListener As New System.Net.Sockets.TcpListener(ipAddress, ServerPort)
                    neuerListener.Start()
                    myListener = neuerListener
                End If

                Dim sBuffer(MaxNachrichtenLaenge) As Byte
                Dim sServerData As String = Nothing
                Dim myClient As System.Net.Sockets.TcpClient = myListener.AcceptTcpClient()
                Dim myNS As System.Net.Sockets.NetworkStream = myClient.GetStream()
                Dim verworfen As Boolean = False
                Do
                    If myNS.CanRead Then
                        ' ReDim discards the old contents. That is harmless, because each chunk is
                        ' appended to sServerData before the next read.
                        ReDim sBuffer(myClient.ReceiveBufferSize)
                        bytes = myNS.Read(sBuffer, 0, myClient.ReceiveBufferSize)
                        ' A read of 0 bytes means the peer closed before sending the terminator,
                        ' so the partial message is dropped.
                        If bytes = 0 Then
                            verworfen = True
                            Exit Do
                        End If
                        sServerData = sServerData & System.Text.Encoding.GetEncoding(1252).GetString(sBuffer, 0, bytes)
                        ' The search runs over the whole accumulated text, so a terminator split
                        ' across two reads is still found.
                        If InStr(sServerData, "|#") > 0 Then Exit Do
                        ' For example, once 4194305 characters have arrived without "|#", the
                        ' connection is dropped without a reply.
                        If Len(sServerData) > MaxNachrichtenLaenge Then
                            verworfen = True
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Loop
                If verworfen Then
                    sServerData = Nothing
                    myNS.Close()
                    myNS = Nothing
                    myClient.Close()
                    myClient = Nothing
                    ' This skips the publish step, so consumers never see dropped data.
                    Continue While
                End If
                ' With Option Compare Text, this comparison ignores case. Setting TCPSendeString
                ' here lets the wait below pass even when no consumer answers.
                If sServerData = "#DEVICE99_STOPP|#" Then
                    istzuende = True
                    TCPSendeString = "#OK"
                End If
                TCPEmpfangsString = sServerData
                ' This blocks until other code sets a reply. An empty reply can never be sent.
                While TCPSendeString = ""
                    System.Threading.Thread.Sleep(200)
                End While

                Dim sMessageBytes As [Byte]() = System.Text.Encoding.GetEncoding(1252).GetBytes(TCPSendeString)
                BytesZuletztgesendet = sMessageBytes.Length
                myNS.Write(sMessageBytes, 0, sMessageBytes.Length)
                ' Waits for the client to answer or close before closing the connection. The bytes
                ' read are discarded.
                bytes = myNS.Read(sBuffer, 0, sBuffer.Length)
                ' Cleared so that the next message waits for a fresh reply.
                TCPSendeString = ""
                sServerData = Nothing
                myNS.Close()
                myNS = Nothing
                myClient.Close()
                myClient = Nothing
                While IstInPDAVerarbeitung
                    System.Threading.Thread.Sleep(200)
                End While
            Catch
                ' Errors numbered 5 are ignored silently. Any other error is recorded in
                ' TCPFehlerString, and the loop keeps the listener and continues.
                If Err.Number = 5 Then
                Else
                    TCPFehlerString = "SocketException: " & Err.Number & Err.Description
                End If
            End Try
            ' Runs after every pass, including errors, so the wait at the top of the loop does not
            ' block.
            TCPEmpfangsString = ""
        End While
        If myListener IsNot Nothing Then myListener.Stop()
    End Sub

    Public Function TCPSenden(ByVal serveradresse As String, ByVal port As Integer, ByVal message As String) As String
        Try
            'TCP Sendeversuch an MobilPhone
            Dim client As New System.Net.Sockets.TcpClient(serveradresse, port)
            Dim data As Byte() = System.Text.Encoding.GetEncoding(1252).GetBytes(message)
            Dim stream As System.Net.Sockets.NetworkStream = client.GetStream()
            stream.Write(data, 0, data.Length)
            ' New Byte(256) creates 257 bytes. The response is read once, and anything longer is
            ' cut off.
            data = New [Byte](256) {}
            Dim responseData As [String] = [String].Empty
            Dim bytes As Integer = stream.Read(data, 0, data.Length)
            responseData = System.Text.Encoding.GetEncoding(1252).GetString(data, 0, bytes)
            data = Nothing
            stream.Close()
            stream = Nothing
            client.Close()
            client = Nothing
            ' "ok" means only that the send and one read succeeded. The response text is not
            ' checked.
            Return "ok"
        Catch ex As Exception
            Return "Fehler: " & Err.Description
        End Try
    End Function

    Public Function GetCurrentIpV4Address() As Net.IPAddress
        Dim hostAddresses = Net.Dns.GetHostEntry(Net.Dns.GetHostName()).AddressList
        ' Takes the first InterNetwork address in the host entry's order, or Nothing if there is
        ' none.
        Return hostAddresses.FirstOrDefault(Function(ip) ip.AddressFamily = Net.Sockets.AddressFamily.InterNetwork)
    End Function
    Public Function GetCurrentIpV4AddressString() As String
        Dim currentIpV4Address As Net.IPAddress = GetCurrentIpV4Address()
        Return currentIpV4Address.ToString()
    End Function

    ''' <summary>
    ''' Queries the Windows firewall through the late-bound COM object HNetCfg.FwMgr. Any failure
    ''' yields False.
    ''' </summary>
    Public Function FireWallIsEnabled() As Boolean
        Try

            ' Create new firewall manager
            Dim objFwMngr As Object = CreateObject("HNetCfg.FwMgr")

            Dim objProfile As Object
            Dim firewallEnabled As Integer

            ' Get current profile object
            objProfile = objFwMngr.LocalPolicy.CurrentProfile

            ' Enabled?
            firewallEnabled = objProfile.FirewallEnabled
            ' The Integer converts to Boolean, so any nonzero value gives True.
            Return firewallEnabled
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Streams the file to the FTP URI and returns True on success. Errors from the request stream
    ''' or the copy loop show a message box and return False.
    ''' </summary>
    Public Function UploadFile(ByVal _FileName As String, ByVal _UploadPath As String, ByVal _FTPUser As String, ByVal _FTPPass As String) As Boolean

        Dim _FileInfo As New System.IO.FileInfo(_FileName)
        '  Create FtpWebRequest object from the Uri provided
        Dim _FtpWebRequest As System.Net.FtpWebRequest = CType(System.Net.FtpWebRequest.Create(New Uri(_UploadPath)), System.Net.FtpWebRequest)
        '*** Provide your credentials
        _FtpWebRequest.Credentials = New System.Net.NetworkCredential(_FTPUser, _FTPPass)
        '  Set various options
        _FtpWebRequest.KeepAlive = False
        ' The timeout is in milliseconds, so 20000 means 20 seconds.
        _FtpWebRequest.Timeout = 20000
        _FtpWebRequest.Method = System.Net.WebRequestMethods.Ftp.UploadFile
        _FtpWebRequest.UseBinary = True
        _FtpWebRequest.ContentLength = _FileInfo.Length
        '  Notify FTP of the expected size
        ' The buffer size is set to 2kb
        Dim buffLength As Integer = 2048
        Dim buff(buffLength - 1) As Byte
        ' Opens a file stream (System.IO.FileStream) to read the file to be uploaded
        Dim _FileStream As System.IO.FileStream = _FileInfo.OpenRead()
        Try
            '   Stream to which the file to be upload is written
            Dim _Stream As System.IO.Stream = _FtpWebRequest.GetRequestStream()
            '  Read from the file stream 2kb at a time
            Dim ContentLen As Integer = _FileStream.Read(buff, 0, buffLength)
            ' Till Stream content ends
            Do While ContentLen <> 0
                ' Write Content from the file stream to the FTP Upload Stream
                _Stream.Write(buff, 0, ContentLen)
                ' Read returns 0 at end of file, which ends the loop. The last chunk can be
                ' shorter than 2048 bytes, which is why ContentLen limits each write.
                ContentLen = _FileStream.Read(buff, 0, buffLength)
            Loop
            ' Close the file stream and the Request Stream
            _Stream.Close()
            _Stream.Dispose()
            _FileStream.Close()
            _FileStream.Dispose()
        Catch ex As Exception ' Catch any errors 
            Call MessageboxSelf(ex.Message, "Upload Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            _FtpWebRequest.Abort()
            Return False
        End Try
        Return True
    End Function

End Module
