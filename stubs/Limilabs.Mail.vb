' Stand-in for Limilabs Mail.dll (a commercial mail library that can't be had here): the members mdl_Email.vb calls.
' MailBuilder.Create hands the mail to System.Net.Mail (MailMessage, written as MIME by SmtpClient into a
' pickup folder); Smtp sends that text over a plain SMTP session to the host, port and SSL mode the caller names
' (implicit TLS, STARTTLS, AUTH PLAIN/LOGIN where the server offers them).
Imports System.IO
Imports System.Net.Mail
Imports System.Net.Security
Imports System.Text

Namespace Global.Limilabs.Mail

    Public Interface IMail
    End Interface

    Friend Class Mail
        Implements IMail
        Public Absender As String, Empfaenger As New List(Of String), Mime As String
    End Class

    Public Class MailBuilder
        Public ReadOnly Property From As New List(Of Headers.MailBox)
        Public ReadOnly Property ReplyTo As New List(Of Headers.MailBox)
        Public ReadOnly Property [To] As New List(Of Headers.MailBox)
        Public ReadOnly Property Cc As New List(Of Headers.MailBox)
        Public ReadOnly Property Bcc As New List(Of Headers.MailBox)
        Public Property Subject As String = ""
        Public Property Html As String = ""
        Private Anhaenge As New List(Of String)

        ''' <summary>
        ''' The file is only noted here and read when Create runs, and nothing is returned; the
        ''' library reads it at once and returns the attachment part.
        ''' </summary>
        Public Sub AddAttachment(ByVal Datei As String)
            Anhaenge.Add(Datei)
        End Sub

        Public Function Create() As IMail
            Dim m As New Mail, Ordner As String = Path.Combine(Path.GetTempPath(), "mail_" & Guid.NewGuid.ToString("N"))
            Using n As New MailMessage
                n.From = From(0).Adresse
                If ReplyTo.Count > 0 Then n.Headers("Reply-To") = String.Join(", ", ReplyTo.Select(Function(b) b.Adresse.ToString))
                For Each b In [To] : n.To.Add(b.Adresse) : Next
                For Each b In Cc : n.CC.Add(b.Adresse) : Next
                For Each b In Bcc : n.Bcc.Add(b.Adresse) : Next
                n.Subject = Subject
                n.Body = Html
                n.IsBodyHtml = True
                For Each a As String In Anhaenge : n.Attachments.Add(New Attachment(a)) : Next
                m.Absender = n.From.Address
                For Each a As MailAddress In n.To.Concat(n.CC).Concat(n.Bcc) : m.Empfaenger.Add(a.Address) : Next
                Directory.CreateDirectory(Ordner)
                Try
                    Dim c As New SmtpClient With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = Ordner}
                    c.Send(n)
                    m.Mime = File.ReadAllText(Directory.GetFiles(Ordner)(0))
                Finally
                    Directory.Delete(Ordner, True)
                End Try
            End Using
            Return m
        End Function
    End Class

    Namespace Headers
        Public Class MailBox
            Public ReadOnly Address As String, Name As String
            Public Sub New(ByVal Address As String, ByVal Name As String)
                Me.Address = Address
                Me.Name = Name
            End Sub
            Friend Function Adresse() As MailAddress
                Return New MailAddress(Address, Name)
            End Function
        End Class
    End Namespace

End Namespace

Namespace Global.Limilabs.Client.SMTP

    Public Enum SmtpExtension
        StartTLS
    End Enum

    Public Interface ISendMessageResult
    End Interface

    Friend Class SendMessageResult
        Implements ISendMessageResult
    End Class

    Public Class SslConfiguration
        Public Property EnabledSslProtocols As Security.Authentication.SslProtocols = Security.Authentication.SslProtocols.Tls12
    End Class

    Public Class Smtp
        Implements IDisposable
        Public ReadOnly Property SSLConfiguration As New SslConfiguration
        Private Verbindung As Net.Sockets.TcpClient, Strom As Stream, Host As String, Ehlo As New List(Of String)

        Public Sub Connect(ByVal Host As String, ByVal Port As Integer, ByVal UseSsl As Boolean)
            Me.Host = Host
            Verbindung = New Net.Sockets.TcpClient(Host, Port)
            Strom = Verbindung.GetStream()
            If UseSsl Then Tls()
            Befehl(Nothing, 220)
            Hallo()
        End Sub

        ''' <summary>
        ''' Only STARTTLS is ever listed, whatever else the EHLO reply names; the library lists each
        ''' extension it knows from that reply.
        ''' </summary>
        Public Function SupportedExtensions() As List(Of SmtpExtension)
            Dim l As New List(Of SmtpExtension)
            If Ehlo.Exists(Function(z) z.ToUpper.StartsWith("STARTTLS")) Then l.Add(SmtpExtension.StartTLS)
            Return l
        End Function

        Public Sub StartTLS()
            Befehl("STARTTLS", 220)
            Tls()
            Hallo()
        End Sub

        ' Logs in with the best way the server offers (PLAIN, else LOGIN); a server that offers none takes mail without login.
        Public Sub UseBestLogin(ByVal Benutzer As String, ByVal Passwort As String)
            Dim Auth As String = Ehlo.Find(Function(z) z.ToUpper.StartsWith("AUTH"))
            If Auth Is Nothing Then Return
            If Auth.ToUpper.Contains("PLAIN") Then
                Befehl("AUTH PLAIN " & B64(vbNullChar & Benutzer & vbNullChar & Passwort), 235)
            ElseIf Auth.ToUpper.Contains("LOGIN") Then
                Befehl("AUTH LOGIN", 334)
                Befehl(B64(Benutzer), 334)
                Befehl(B64(Passwort), 235)
            End If
        End Sub

        Public Function SendMessage(ByVal Nachricht As Limilabs.Mail.IMail) As ISendMessageResult
            ' The cast throws InvalidCastException for any IMail not built by this MailBuilder;
            ' the library sends any IMail.
            Dim m As Limilabs.Mail.Mail = CType(Nachricht, Limilabs.Mail.Mail)
            Befehl("MAIL FROM:<" & m.Absender & ">", 250)
            For Each e As String In m.Empfaenger
                Befehl("RCPT TO:<" & e & ">", 250)
            Next
            Befehl("DATA", 354)
            Dim Text As String = m.Mime.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
            If Text.StartsWith(".") Then Text = "." & Text
            Befehl(Text.Replace(vbCrLf & ".", vbCrLf & "..").TrimEnd(CChar(vbCr), CChar(vbLf)) & vbCrLf & ".", 250)
            Return New SendMessageResult
        End Function

        Public Sub Close()
            If Verbindung Is Nothing Then Return
            Try
                Befehl("QUIT", 221)
            Catch
            End Try
            Verbindung.Close()
            Verbindung = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Private Sub Tls()
            Dim s As New SslStream(Strom, False)
            s.AuthenticateAsClient(Host, Nothing, SSLConfiguration.EnabledSslProtocols, False)
            Strom = s
        End Sub

        Private Sub Hallo()
            Ehlo = Befehl("EHLO " & Net.Dns.GetHostName(), 250)
        End Sub

        Private Shared Function B64(ByVal s As String) As String
            Return Convert.ToBase64String(Encoding.UTF8.GetBytes(s))
        End Function

        ' Sends a line (Nothing: only reads) and reads the reply; a reply other than Erwartet throws.
        Private Function Befehl(ByVal Zeile As String, ByVal Erwartet As Integer) As List(Of String)
            If Zeile IsNot Nothing Then
                Dim b As Byte() = Encoding.UTF8.GetBytes(Zeile & vbCrLf)
                Strom.Write(b, 0, b.Length)
            End If
            Dim Zeilen As New List(Of String), z As String
            Do
                Dim sb As New StringBuilder, c As Integer
                Do
                    c = Strom.ReadByte()
                    If c < 0 Then Throw New IOException("SMTP-Verbindung getrennt")
                    If c <> 10 And c <> 13 Then sb.Append(ChrW(c))
                Loop Until c = 10
                z = sb.ToString
                Zeilen.Add(If(z.Length > 4, z.Substring(4), ""))
            Loop While z.Length > 3 AndAlso z(3) = "-"c
            If Not z.StartsWith(Erwartet.ToString) Then Throw New IOException("SMTP: " & z)
            Return Zeilen
        End Function
    End Class

End Namespace
