Option Compare Text
Module mdl_Upload
    ''' <summary>
    ''' Same upload as UploadFile. It also rejects empty parameters and keeps the UI responsive
    ''' during the transfer.
    ''' </summary>
    Public Function UploadFileNew(ByVal _FileName As String, ByVal _UploadPath As String, ByVal _FTPUser As String, ByVal _FTPPass As String) As Boolean
        ' All four values must be non-empty. Or evaluates every operand.
        If _FileName = "" Or _UploadPath = "" Or _FTPUser = "" Or _FTPPass = "" Then
            Call MessageboxSelf("Fehler beim Verbindungsaufbau zum FTP-Server!" & vbNewLine & "Wichtige FTP-Parameter wurden nicht definiert!", "FTP-Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If


        Dim _FileInfo As New System.IO.FileInfo(_FileName)
        '  Create FtpWebRequest object from the Uri provided
        Dim _FtpWebRequest As System.Net.FtpWebRequest = CType(System.Net.FtpWebRequest.Create(New Uri(_UploadPath)), System.Net.FtpWebRequest)
        '*** Provide your credentials
        _FtpWebRequest.Credentials = New System.Net.NetworkCredential(_FTPUser, _FTPPass)
        '  Set various options
        _FtpWebRequest.KeepAlive = False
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

            '  Till Stream content ends
            Dim I As Object = 0
            Do While ContentLen <> 0
                ' Write Content from the file stream to the FTP Upload Stream
                _Stream.Write(buff, 0, ContentLen)
                ContentLen = _FileStream.Read(buff, 0, buffLength)
                ' Lets the form handle events between chunks. This means other UI code can run
                ' while the upload is in progress.
                Application.DoEvents()
            Loop
            ' Close the file stream and the Request Stream
            _Stream.Close()
            _Stream.Dispose()
            _FileStream.Close()
            _FileStream.Dispose()
        Catch ex As Exception ' Catch any errors
            ' The error text also says the shop system may not be licensed or set up.
            Call MessageboxSelf(ex.Message & vbNewLine & vbNewLine & "Oder Shopsystem noch nicht lizenziert oder noch nicht für Sie eingerichtet!", "Upload Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ' The file is closed on failure as well, so it is not left open.
            _FtpWebRequest.Abort()
            _FileStream.Close()
            _FileStream.Dispose()
            Return False
        End Try
        Return True
    End Function

End Module
