Option Compare Text
Imports System.IO
Imports System.Net
Imports System.Threading
Module MDL_SmartWebserver

    Sub StarteWebserver()

        mainThread = New Thread(New ThreadStart(AddressOf MainRequestLoop))
        mainThread.Start()

    End Sub
    Sub StoppeWebserver()

        listener.Abort()
        mainThread.Join()

    End Sub
    Private Sub MainRequestLoop()
        ' This will hold everything together.
        listener = New HttpListener()

        For i As Integer = 9089 To 9099
            listener.Prefixes.Add("Http://*:" & i.ToString & "/bo/")
        Next
        listener.Prefixes.Add("Http://*:80/")
        ' Start the Listener
        listener.Start()

        ' Keep accepting requests forever
        Try
            While True
                Dim curContext As HttpListenerContext = listener.GetContext()
                Dim worker As New HttpRequestWorker(curContext, FRM_SmartSync)
                Dim newThread As New Thread(New ThreadStart(AddressOf worker.ProcessRequest))
                newThread.Start()
            End While
        Catch e As Exception
        End Try
    End Sub

    ' This class contains the state necessary to process a single HTTP request and stream the results.
    Public Class HttpRequestWorker

        Public context As HttpListenerContext
        Public caller As FRM_SmartSync

        Public Sub New(context As HttpListenerContext, f As FRM_SmartSync)
            Me.context = context
            Me.caller = f
        End Sub

        Public Sub ProcessRequest()
            Dim logString As String = context.Request.HttpMethod _
          & " " & context.Request.Url.ToString()
            ' Extract the request path
            Dim myUri As Uri
            myUri = context.Request.Url

            Dim requestPath As String =
              myUri.GetComponents(UriComponents.Path,
                                  UriFormat.SafeUnescaped)
            Dim ipAdresse As String = context.Request.RemoteEndPoint.ToString
            ' Only accept GET requests
            ' Ensure the requestPath adheres to our rules
            Dim requestPathElements As String() = New String() {}
            Dim fullLocalPath As String = String.Empty
            Dim fileExtension As String = String.Empty

            Dim response = context.Response
            Try
                Dim invalidRequest As Boolean = (
              context.Request.HttpMethod.ToUpper() <> "GET" OrElse
              String.IsNullOrEmpty(requestPath))

                If Not invalidRequest Then

                    ' Parse the request path into a more manageable array.
                    ' Example: Turns "/css/style.css" into: {"css", "style.css"}

                    requestPathElements = requestPath.Split("/".ToCharArray())

                    ' Only allow paths in the form "/bo/*"
                    invalidRequest = (requestPathElements.Count() <> 2 OrElse requestPathElements(0) <> "bo")
                End If

                If Not invalidRequest Then
                    ' Map the requested path to the local 'webroot' folder

                    fullLocalPath = Path.Combine("C:\quavotra\SmartWSRV", requestPathElements(1))

                    ' Abort unless the file has a whitelisted extension
                    ' Abort unless the mapped file exists
                    fileExtension = Path.GetExtension(requestPathElements(1).ToUpper())

                    invalidRequest = ((Not validExtensions.Contains(fileExtension)) OrElse
                (Not File.Exists(fullLocalPath)))
                End If

                If Not invalidRequest And context.Request.Url.Port <> 0 Then
                    response.AddHeader("Cache-Control", "no-cache")
                    response.AddHeader("Pragma", "no-cache")
                    response.StatusCode = 200


                    Dim bodystring As String
                    Dim EnCoDer As System.Text.Encoding = System.Text.Encoding.Default
                    Select Case fileExtension

                        Case ".PNG", ".JPG", ".GIF" 'Bilder
                            response.ContentEncoding = EnCoDer
                            response.ContentType = "image/*"

                            bodystring = IO.File.ReadAllText(fullLocalPath, System.Text.Encoding.Default)
                        Case Else
                            response.ContentEncoding = EnCoDer
                            response.ContentType = "text/html"
                            bodystring = IO.File.ReadAllText(fullLocalPath, System.Text.Encoding.UTF8)


                            bodystring = ReagiereUndModifiziereHTML(bodystring, requestPathElements(1), context.Request.QueryString, context.Request.Url.Port, myUri.ToString, ipAdresse)
                            bodystring = bodystring.Replace("bonitsmartlogo.png", "data:image/png;base64," + My.Resources.bonitsmartlogobase64)
                            bodystring = bodystring.Replace("refresh.png", "data:image/png;base64," + My.Resources.refreshbase64)

                            'B64 See  https://stackoverflow.com/questions/47323565/how-to-pass-in-base64-string-value-in-html-src-without-saving-as-a-image

                    End Select
                    Dim buf() = EnCoDer.GetBytes(bodystring)
                    response.ContentLength64 = buf.Length

                    Dim strResponse As Stream
                    strResponse = response.OutputStream
                    strResponse.Write(buf, 0, buf.Length)
                    strResponse.Close()
                Else
                    If Not myUri.ToString.ToUpper.Contains("FAVICON") Then
                        Dim bodystring As String
                        Dim EnCoDer As System.Text.Encoding = System.Text.Encoding.Default
                        response.StatusCode = 200
                        bodystring = StartHTMLSeite(myUri.ToString)
                        Dim buf() = EnCoDer.GetBytes(bodystring)
                        response.ContentLength64 = buf.Length
                        Dim strResponse As Stream
                        strResponse = response.OutputStream
                        strResponse.Write(buf, 0, buf.Length)
                        strResponse.Close()
                    End If
                        response.StatusCode = 404

                End If


            Catch ex As Exception
                ' Something bad happened while processing the request
                response.StatusCode = 500


            Finally
                response.Close()
            End Try
        End Sub

    End Class

    Function StartHTMLSeite(URL As String) As String
        Dim URL2 As String
        Dim Html As String
        Dim upos As Integer
        URL2 = ""
        upos = InStr(URL.Replace("http://", ""), "/")
        If upos = 0 Then
            URL2 = URL
        Else
            URL2 = "http://" & Left(URL.Replace("http://", ""), upos - 1)
        End If
        Html = ""
        Html = My.Computer.FileSystem.ReadAllText("c:/quavotra/smartWSRV/start.html")
        Html = Html.Replace("#URL#", WebUtility.HtmlEncode(URL2))

        'Standard User vom Server
        For i = 1 To 10

            If SmartBenutzer(i).Aktiv = True Then
                If SmartBenutzer(i).VonIP <> "" Then
                    Html = Html.Replace("#NAME" & i.ToString & "#", SmartBenutzer(i).Name & "<br>(aktiv)")
                Else
                    Html = Html.Replace("#NAME" & i.ToString & "#", SmartBenutzer(i).Name)
                End If
            Else
                Html = Html.Replace("#NAME" & i.ToString & "#", "---")
            End If
        Next
        StartHTMLSeite = Html
    End Function

End Module
