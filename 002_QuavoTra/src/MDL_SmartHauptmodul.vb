Option Compare Text

Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Serves a small HTTP API for smart devices. MainRequestLoop accepts connections on a background
''' thread and hands each one to its own HttpRequestWorker thread. That worker either serves a
''' static file from baseDirectory or passes *.cmd requests to SmartSyncKommandosauswerten, whose
''' JSON reply it writes back. Status text and the last client IP go into module-level fields
''' written from those worker threads. Because of Option Compare Text, every = and &lt;&gt; between
''' strings here ignores letter case, while String.Contains and String.Replace stay ordinal.
''' </summary>
Module MDL_SmartHauptmodul

    ''' <summary>
    ''' TCP port used in the listener prefix. MainRequestLoop reads it when its thread starts, so a
    ''' change takes effect only on the next StarteWebserver.
    ''' </summary>
    Public SmartServerPort As Integer = 9089

    Public QRImage As Bitmap
    ''' <summary>
    ''' Renders QRText as a QR code image file at QRImageDestFile, then polls for the file to exist
    ''' before disposing the barcode object.
    ''' </summary>
    Public Sub ErstelleSmartQRCode(QRText As String, QRImageDestFile As String)
        Dim TestBarcode As New Bytescout.BarCode.Barcode
        TestBarcode.Symbology = Bytescout.BarCode.SymbologyType.QRCode
        TestBarcode.Value = QRText
        TestBarcode.RegistrationKey = "YOUR_REGISTRATION_KEY"
        TestBarcode.RegistrationName = "info@vendor.example"
        ' The file is written here; the loop below only waits for it to appear on disk.
        TestBarcode.SaveImage(QRImageDestFile)

        ' Poll counter for at most 50 calls to Warte(0.1). The sub returns normally whether or not
        ' the file appeared, and no error is raised.
        Dim x As Integer = 0
        ' And evaluates both sides on each pass. The loop ends when the file exists or after 50
        ' passes, whichever comes first.
        Do While Not File.Exists(QRImageDestFile) And x < 50
            Warte(0.1)
            x += 1
        Loop
        TestBarcode.Dispose()
    End Sub

    '20240717 Webserver für Smartdevices
    Public listener As HttpListener
    ''' <summary>
    ''' Thread that runs MainRequestLoop. StoppeWebserver joins it after aborting the listener.
    ''' </summary>
    Public mainThread As Threading.Thread
    ''' <summary>
    ''' First path segment every request must carry. It is also part of the listener prefix, so
    ''' HttpListener delivers only URLs below /api_v1/.
    ''' </summary>
    Public Const basePath As String = "api_v1"
    ''' <summary>
    ''' Root folder for static files. The file name segment of the URL is appended to it with
    ''' Path.Combine.
    ''' </summary>
    Public Const baseDirectory As String = "c:/QuavoTra/SmartWSRV"
    ''' <summary>
    ''' Extensions accepted after the file name segment is upper-cased. Any other extension is
    ''' treated like a malformed request and gets a 404 with no body. .CMD is not read from disk; it
    ''' selects command handling.
    ''' </summary>
    Public validExtensions() As String = {".HTM", ".HTML", ".JPG", ".PNG", ".GIF", ".CSS", ".CMD"}
    ''' <summary>
    ''' Last human-readable status line. Whichever worker thread or command finishes last overwrites
    ''' it.
    ''' </summary>
    Public GlobalSmartSyncStatusMeldung As String
    ''' <summary>
    ''' Remote IP of the most recent request. It is set before any validation, so it also records
    ''' rejected and malformed requests.
    ''' </summary>
    Public GlobaleSmartSyncIP As String
    ''' <summary>
    ''' Busy flag for command handling. It is set under SmartSyncLock before
    ''' SmartSyncKommandosauswerten runs and cleared afterwards, so command requests are handled one
    ''' at a time.
    ''' </summary>
    Public istinSyncResponse As Boolean
    ''' <summary>
    ''' Held only while istinSyncResponse is tested and set.
    ''' </summary>
    Private ReadOnly SmartSyncLock As New Object
    ''' <summary>
    ''' MainRequestLoop creates one instance per accepted request and runs it on its own thread. The
    ''' instance holds the context until ProcessRequest closes the response.
    ''' </summary>
    Public Class HttpRequestWorker
        Public context As HttpListenerContext
        Public caller As FRM_SmartSync
        Public Sub New(context As HttpListenerContext, f As FRM_SmartSync)
            Me.context = context
            Me.caller = f
        End Sub
        ''' <summary>
        ''' Chooses one of four outcomes: a 404 with no body (wrong method, wrong path shape,
        ''' unknown extension), a permission page, a file, or a command reply. It then closes the
        ''' response. Example: GET /api_v1/index.htm from an allowed IP reads index.htm from
        ''' baseDirectory and returns it as text/html.
        ''' </summary>
        Public Sub ProcessRequest()

            ' Build response text
            Dim responseString As String = context.Request.HttpMethod & " " & context.Request.Url.ToString()

            ' Retrieve the Uri which represents the requested resource
            Dim url As Uri = context.Request.Url
            ' Local port the request arrived on. It is passed to command handling and echoed in
            ' the reply's 'port' field.
            Dim requestPort = context.Request.LocalEndPoint.Port
            ' Remote address without the port. It is compared against the allow-list below and
            ' reported in status texts.
            Dim requestIP = context.Request.RemoteEndPoint.Address.ToString
            GlobaleSmartSyncIP = requestIP
            ' Path without the leading slash and without the query. Example:
            ' "/api_v1/getusers.cmd?var_user=3" gives "api_v1/getusers.cmd"; the query is read
            ' later from the full URL.
            Dim fileWebPath As String = url.GetComponents(UriComponents.Path, UriFormat.SafeUnescaped)

            Dim clientAddress As String = context.Request.RemoteEndPoint.ToString()

            ' Starts empty so the Count check before the debug output also works when the path was
            ' never split.
            Dim resourceParts() As String = New String() {}
            Dim showHelp As Boolean = False
            ' Stays empty for rejected requests; only the accepted branch fills it.
            Dim sourceName As String = String.Empty
            Dim sourceExtension As String = String.Empty

            Dim sourceString As String = ""
            ' Set only when an image file was read. Below, this decides whether the body is the
            ' raw bytes or the encoded sourceString.
            Dim imageBytes() As Byte = Nothing
            Dim response As HttpListenerResponse = context.Response
            ' Decide if Bad Request
            If context.Request.HttpMethod.ToUpper <> "GET" OrElse String.IsNullOrEmpty(fileWebPath) Then

                ' Non-GET methods and an empty path both end in the plain 404 branch further down.
                showHelp = True
            Else

                ' The resource is encoded as: "{basePath}/{filename}[.{extension}]

                ' Break the resource into its parts
                resourceParts = fileWebPath.Split("/"c)
                ' Exactly two segments are required, so a sub-folder path such as
                ' api_v1/img/logo.png is rejected. The segment comparison ignores case under
                ' Option Compare Text, so API_V1 is also accepted.
                If resourceParts.Count <> 2 OrElse resourceParts(0) <> basePath Then
                    ' It didn't have two parts with the API path defined above: bad request

                    showHelp = True
                Else

                    ' Joins the raw segment to the root folder. Example: "index.htm" becomes
                    ' c:/QuavoTra/SmartWSRV\index.htm, since Path.Combine adds the platform
                    ' separator.
                    sourceName = Path.Combine(baseDirectory, resourceParts(1))
                    ' Upper-cased so the ordinal array lookup and the Select Case labels match
                    ' however the client spelled the extension. Example: "Logo.Png" gives ".PNG".
                    sourceExtension = Path.GetExtension(resourceParts(1).ToUpper)
                    ' Disallow extensions we don't support
                    If Not validExtensions.Contains(sourceExtension) Then
                        showHelp = True
                    End If
                End If
            End If

            ' encode buffer based on source extension
            Dim encoding As Encoding = Encoding.UTF8
            ' Diagnostics for the debugger output only. Debug.Print calls are removed when the
            ' DEBUG constant is not defined.
            Debug.Print(sourceName)
            Debug.Print(sourceExtension)
            Debug.Print(showHelp.ToString)
            ' Needed because resourceParts has fewer than two elements when the request was
            ' rejected before or during splitting.
            If resourceParts.Count > 1 Then
                Debug.Print(resourceParts(1))

            End If
            ' Served branch. These headers turn off caching and allow cross-origin calls from
            ' device web pages.
            If Not showHelp And context.Request.Url.Port <> 0 Then

                response.AddHeader("Cache-Control", "no-cache")
                response.AddHeader("Pragma", "no-cache")
                response.AddHeader("Expires", "0")
                response.AddHeader("User-Agent", "QuavoTra")
                response.AddHeader("Access-Control-Allow-Origin", "*")
                ' Allow-list of three configured addresses. Any other client gets the permission
                ' page instead of the resource, still with status 200, and the comparison ignores
                ' case.
                If requestIP <> My.Settings.SMARTIP1 And requestIP <> My.Settings.SMARTIP2 And requestIP <> My.Settings.SMARTIP3 Then
                    sourceExtension = "NOPERMISSION"
                End If
                ' NOPERMISSION is not a real extension. It is a marker set just above so that the
                ' allow-list result reuses this Select Case.
                Select Case sourceExtension
                    Case "NOPERMISSION"
                        response.ContentEncoding = encoding
                        response.ContentType = "text/html"
                        sourceString = "<html><body><center><h1><br><br>Device not allowed</h1><br>Your IP: " + requestIP + "</center></body></html>"
                        response.StatusCode = 200
                        GlobalSmartSyncStatusMeldung = "Device access not allowed:" + requestIP.ToString
                    ' Image case. File bytes are sent unchanged through imageBytes.
                    Case ".PNG", ".JPG", ".GIF"
                        ' Render the segment

                        response.ContentEncoding = encoding
                        response.ContentType = "image/*"
                        If File.Exists(sourceName) Then
                            imageBytes = File.ReadAllBytes(sourceName)
                            response.StatusCode = 200
                            GlobalSmartSyncStatusMeldung = ".IMG" + Chr(13) + Chr(10) + url.ToString() + Chr(13) + Chr(10) + sourceName + Chr(13) + Chr(10) + resourceParts(1) + "  IP:" + requestIP

                        Else
                            sourceString = "<html><body>" & sourceName & " not found</body></html>"

                            ' A missing image still gets a small HTML body that names the path
                            ' that was looked up.
                            response.StatusCode = 404
                            GlobalSmartSyncStatusMeldung = ".HTM not found" + Chr(13) + Chr(10) + url.ToString() + Chr(13) + Chr(10) + sourceName + Chr(13) + Chr(10) + resourceParts(1) + "  IP:" + requestIP

                        End If

                    ' Command requests. The file name (e.g. getusers.cmd) is not read from disk;
                    ' the whole URL goes to SmartSyncKommandosauswerten.
                    Case ".CMD"
                        ' Render the segment
                        Do
                            ' Spins until this worker wins the flag. The test and the set happen
                            ' inside one lock, so two workers cannot both see False and proceed
                            ' together.
                            SyncLock SmartSyncLock
                                If istinSyncResponse = False Then istinSyncResponse = True : Exit Do
                            End SyncLock
                            ' A 50 ms pause between attempts keeps the waiting thread from
                            ' spinning at full speed.
                            Threading.Thread.Sleep(50)
                            ' Overwrites the shared status on each waiting pass. The text points
                            ' the operator to 'reconnect'.
                            GlobalSmartSyncStatusMeldung = "warte auf vorige Instanz ..." + Chr(13) + Chr(10) + "(kann mit 'reconnect' abgebrochen werden)"
                        Loop
                        response.ContentEncoding = encoding
                        ' The reply is JSON text, produced only after the flag is won and encoded
                        ' as UTF-8 below.
                        response.ContentType = "application/json"
                        response.StatusCode = 200
                        ' resourceParts(1) is the command file name, e.g. "login.cmd". requestPort
                        ' is echoed back in the JSON.
                        sourceString = SmartSyncKommandosauswerten(url.ToString(), sourceName, resourceParts(1), requestPort)
                        ' Releases the flag so the next waiting command worker can proceed.
                        istinSyncResponse = False

                    ' Covers .HTM, .HTML and .CSS. All three are sent as text/html and decoded as
                    ' UTF-8 text so the replacement below can work on the string.
                    Case Else

                        ' Render the segment

                        response.ContentEncoding = encoding
                        response.ContentType = "text/html"
                        If File.Exists(sourceName) Then
                            sourceString = File.ReadAllText(sourceName, encoding)
                            response.StatusCode = 200
                            GlobalSmartSyncStatusMeldung = ".HTM" + Chr(13) + Chr(10) + url.ToString() + Chr(13) + Chr(10) + sourceName + Chr(13) + Chr(10) + resourceParts(1) + "  IP:" + requestIP
                        Else
                            sourceString = "<html><body>" & sourceName & " not found</body></html>"

                            response.StatusCode = 404
                            GlobalSmartSyncStatusMeldung = ".HTM not found" + Chr(13) + Chr(10) + url.ToString() + Chr(13) + Chr(10) + sourceName + Chr(13) + Chr(10) + resourceParts(1) + "  IP:" + requestIP
                        End If
                        'ersetze logo
                        sourceString = sourceString.Replace("bonitsmartlogo.png", "data:image/png;base64," + My.Resources.bonitsmartlogobase64)
                        ' The two image names are swapped for inline base64 data URIs taken from
                        ' the resources. Pages that use these names therefore show the images
                        ' without a second request.
                        sourceString = sourceString.Replace("refresh.png", "data:image/png;base64," + My.Resources.refreshbase64)

                End Select
                Dim byteSource() As Byte
                ' Images keep their raw bytes; everything else is the string encoded as UTF-8.
                ' Example: "ä" becomes two bytes, so the length is taken from the byte array, not
                ' from sourceString.
                If imageBytes IsNot Nothing Then
                    byteSource = imageBytes
                Else
                    byteSource = encoding.GetBytes(sourceString)
                End If
                ' The content length has to be set before anything is written to the output
                ' stream.
                response.ContentLength64 = byteSource.Length
                Dim stream As Stream = response.OutputStream
                stream.Write(byteSource, 0, byteSource.Length)
                ' Closing the output stream ends the body; response.Close below finishes the
                ' exchange.
                stream.Close()
            Else
                ' Rejected requests get a 404 with no body, and no allow-list check is made.
                response.AddHeader("Cache-Control", "no-cache")
                response.AddHeader("Pragma", "no-cache")
                response.StatusCode = 404

                GlobalSmartSyncStatusMeldung = "404"
            End If
            ' Closing sends the response and releases the context; both branches reach it.
            response.Close()

        End Sub
    End Class
    '--------------- req URL auswerten  --------
    Function SmartSyncKommandosauswerten(V_URL As String, V_Filename As String, V_Part1 As String, V_Port As Integer) As String
        ' Takes the command name and query from the full URL and checks var_user. It then runs
        ' every command block whose name the URL contains and returns one JSON string. Replies are
        ' drafted with single quotes and converted at Antwortausgabe.
        Dim QuellString As String
        ' Start time. Successful replies report Now minus this value in seconds as 'duration'.
        Dim ReturnZeitvor As DateTime = Now
        Dim num1, num2, num3 As Integer
        Dim Benutzernummer As Integer = 0
        Dim BenutzerName As String = ""
        Dim TischNummer As Integer = 0

        ' Default reply, kept when the URL names none of the commands below.
        Dim Reply As String = "{'status' : 'unknown command'}"
        ' Empty Then branch: a URL without API_V1/ keeps the unknown-command reply.
        If Not UCase(V_URL).Contains("API_V1/") Then
        Else
            QuellString = V_URL.Substring(InStr(UCase(V_URL), "API_V1/", CompareMethod.Text) + 6)
            ' A missing or non-numeric var_user leaves Benutzernummer at 0, which fails the range
            ' check below.
            Integer.TryParse(ErmittleGetParameter(QuellString, "var_user"), Benutzernummer)
            ' getusers.cmd needs no var_user; forcing 1 lets it pass the range check.
            If QuellString.ToUpper.Contains("GETUSERS.CMD") Then
                Benutzernummer = 1
            End If
            ' Users 1 to 99 are accepted. Example: var_user=100 returns the range error and skips
            ' every command block.
            If Benutzernummer < 1 Or Benutzernummer > 99 Then
                Reply = "{'status' : 'var_user below 1 or higher than 99'}"
            Else

                ' Looked up once here and reused in table replies and status texts.
                BenutzerName = Bediener(Benutzernummer).Name

                ' Touch-key layout. Both key data and level data are reloaded on every call before
                ' PDAFlexXTasten is read.
                If QuellString.ToUpper.Contains("GETTOUCH.CMD") Then

                    frm_PDAFlexXTasten.LadeTouchscreenTastenPDA()
                    frm_PDAFlexXTasten.LadeTouchscreenEbenenPDA()


                    Dim itemlist As String
                    Dim itemcount As String

                    itemlist = ""

                    ' Fixed scan of entries 1 to 3601; entries with an empty label are skipped.
                    For x = 1 To 3601

                        If PDAFlexXTasten(x).Tastenbeschriftung <> "" Then

                            ' The normal colour is the key colour darkened by 40 per channel,
                            ' floored at 0, and the undarkened colour is sent as the highlight.
                            ' Example: R=30, G=100, B=200 gives "003CA0".
                            num1 = (PDAFlexXTasten(x).Farbe.R) - 40
                            If num1 < 0 Then
                                num1 = 0
                            End If

                            num2 = (PDAFlexXTasten(x).Farbe.G) - 40
                            If num2 < 0 Then
                                num2 = 0
                            End If

                            num3 = (PDAFlexXTasten(x).Farbe.B) - 40
                            If num3 < 0 Then
                                num3 = 0
                            End If
                            ' Each entry starts with CR LF and ends with "},". Free text goes
                            ' through SmartJsonText, so quotes and apostrophes in it are escaped.
                            itemlist = itemlist + vbCrLf + "{'var_touchindex' : '" + x.ToString + "'," _
                                               + " 'var_touchname' : '" + SmartJsonText(PDAFlexXTasten(x).Tastenbeschriftung) + "'," _
                                               + " 'var_touchamount' : '" + PDAFlexXTasten(x).Menge.ToString + "'," _
                                               + " 'var_touchplu' : '" + SmartJsonText(PDAFlexXTasten(x).Artikelnummer) + "'," _
                                               + " 'var_touchart' : '" + PDAFlexXTasten(x).Funktionsart.ToString + "'," _
                                               + " 'var_touchsubart' : '" + SmartJsonText(PDAFlexXTasten(x).Funktionsunterart) + "'," _
                                               + " 'var_touchlayer' : '" + PDAFlexXTasten(x).Zielebene.ToString + "'," _
                                               + " 'var_touchmanageronly' : '" + PDAFlexXTasten(x).nurManager.ToString + "'," _
                                               + " 'var_touchsonderberechtigung2' : '" + PDAFlexXTasten(x).nurSonderberechtigung2.ToString + "'," _
                                               + " 'var_touchcolorRGBHighlight' : '" + PDAFlexXTasten(x).Farbe.R.ToString("X2") + PDAFlexXTasten(x).Farbe.G.ToString("X2") + PDAFlexXTasten(x).Farbe.B.ToString("X2") + "'," _
                                               + " 'var_touchcolorRGB' : '" + num1.ToString("X2") + num2.ToString("X2") + num3.ToString("X2") + "'},"
                        End If
                    Next


                    ' Drops the comma after the last entry. With no entries the list stays empty
                    ' and the reply carries [].
                    If itemlist.Length > 0 Then itemlist = itemlist.Remove(itemlist.Length - 1)
                    ' Header fields common to the list replies: version tag, status, port, command
                    ' name and elapsed time.
                    itemcount = "'version' : 'flexxpro_v1'," _
                             + " 'status' : 'success'," _
                             + " 'port' : '" + V_Port.ToString + "'," _
                             + " 'command' : 'gettouch.cmd'," _
                             + " 'duration' : '" + Now.Subtract(ReturnZeitvor).TotalSeconds.ToString + " seconds'"
                    Reply = "{" + itemcount + ", 'var_itemlist' : " + "[" + itemlist + "]" + "}"

                    GlobalSmartSyncStatusMeldung = "Benutzerliste wurde geladen"
                End If
                Dim Folgeartikelfix As String = ""
                Dim Folgeartikeloptional As String = ""
                If QuellString.ToUpper.Contains("GETITEMS.CMD") Then

                    ' Reloads the article data before the loop reads Artikelliste.
                    LadeArtikelDatenbank(0, "")

                    Dim itemlist As String
                    Dim itemcount As String

                    itemlist = ""

                    ' Every index up to MaxArtikelAnzahlLoaded is sent, with no check for empty
                    ' entries.
                    For x = 1 To MaxArtikelAnzahlLoaded
                        Dim Folgepos As Integer

                        Dim folgestring As String()
                        ' Follow-up item lists are reformatted from comma text to braces. Example:
                        ' "12,15" becomes "{12,15}". Nothing gives "{}", and an empty string gives
                        ' "{,}", which the Replace below also turns into "{}".
                        Folgeartikeloptional = "{"
                        Folgeartikelfix = "{"
                        If Not IsNothing(Artikelliste(x).FolgeartikelOpt) Then
                            folgestring = Artikelliste(x).FolgeartikelOpt.Split(",")
                            If folgestring.Count > 0 Then

                                For Folgepos = 0 To folgestring.Count - 1
                                    Folgeartikeloptional = Folgeartikeloptional & folgestring(Folgepos) & ","
                                Next
                            End If

                        End If
                        If Not IsNothing(Artikelliste(x).Folgeartikel) Then
                            folgestring = Artikelliste(x).Folgeartikel.Split(",")
                            If folgestring.Count > 0 Then
                                For Folgepos = 0 To folgestring.Count - 1
                                    Folgeartikelfix = Folgeartikelfix & folgestring(Folgepos) & ","
                                Next
                            End If
                        End If

                        Folgeartikeloptional = Folgeartikeloptional + "}"
                        Folgeartikelfix = Folgeartikelfix + "}"
                        ' Each element was appended with a trailing comma, so ",}" is collapsed to
                        ' "}".
                        Folgeartikeloptional = Folgeartikeloptional.Replace(",}", "}")
                        Folgeartikelfix = Folgeartikelfix.Replace(",}", "}")
                        ' Each article becomes one object. The braces text is sent as an escaped
                        ' string value, not as a JSON array.
                        itemlist = itemlist + vbCrLf + "{'var_itemindex' : '" + x.ToString + "'," _
                                           + " 'var_itemplu' : '" + SmartJsonText(Artikelliste(x).Artikelnummer) + "'," _
                                           + " 'var_itemname' : '" + SmartJsonText(Artikelliste(x).Artikelbezeichnung) + "'," _
                                           + " 'var_itemextratext' : '" + SmartJsonText(Artikelliste(x).Zusatztext) + "'," _
                                           + " 'var_itemgroup' : '" + SmartJsonText(Artikelliste(x).Artikelgruppe) + "'," _
                                           + " 'var_itemmenu' : '" + SmartJsonText(Artikelliste(x).Speisenfolge) + "'," _
                                           + " 'var_itemtax' : '" + Artikelliste(x).Steuer1.ToString + "'," _
                                           + " 'var_itemprinter1' : '" + SmartJsonText(Artikelliste(x).Bondrucker1) + "'," _
                                           + " 'var_itemprinter2' : '" + SmartJsonText(Artikelliste(x).Bondrucker2) + "'," _
                                           + " 'var_itemismodifyer' : '" + Artikelliste(x).Modifikator.ToString + "'," _
                                           + " 'var_itemprice' : '" + Artikelliste(x).Preis1.ToString + "'," _
                                           + " 'var_folgeartikelkeinpopup' : '" + Artikelliste(x).NurFolgeArtikel.ToString + "'," _
                                           + " 'var_folgeartikeloptional' : '" + SmartJsonText(Folgeartikeloptional) + "'," _
                                           + " 'var_folgeartikelfix' : '" + SmartJsonText(Folgeartikelfix) + "'},"

                    Next


                    If itemlist.Length > 0 Then itemlist = itemlist.Remove(itemlist.Length - 1)
                    itemcount = "'version' : 'flexxpro_v1'," _
                             + " 'status' : 'success'," _
                             + " 'port' : '" + V_Port.ToString + "'," _
                             + " 'command' : 'getitems.cmd'," _
                             + " 'duration' : '" + Now.Subtract(ReturnZeitvor).TotalSeconds.ToString + " seconds'"
                    Reply = "{" + itemcount + ", 'var_itemlist' : " + "[" + itemlist + "]" + "}"

                    GlobalSmartSyncStatusMeldung = "Benutzerliste wurde geladen"
                End If
                If QuellString.ToUpper.Contains("GETUSERS.CMD") Then

                    ' User data is reloaded with DatenbankPasswort before listing.
                    LadeBedienerDatenbank(DatenbankPasswort)

                    Dim userlist As String
                    Dim usercount As String

                    userlist = ""

                    ' Scans every slot up to MaxBedienerAnzahlEver after the reload.
                    For x = 1 To MaxBedienerAnzahlEver
                        ' Lists only users with a name who are not locked. var_userindex comes
                        ' from Benutzer_ID, not from the loop index.
                        If Bediener(x).Name <> "" And Bediener(x).gesperrt = False Then
                            userlist = userlist + vbCrLf + "{'var_userindex' : '" + Bediener(x).Benutzer_ID.ToString + "'," _
                                               + " 'var_username' : '" + SmartJsonText(Bediener(x).Name) + "'," _
                                               + " 'var_auth_cancellation' : '" + Bediener(x).StornoRecht.ToString + "'," _
                                               + " 'var_auth_manager' : '" + Bediener(x).ManagerRecht.ToString + "'},"
                        End If
                    Next


                    If userlist.Length > 0 Then userlist = userlist.Remove(userlist.Length - 1)
                    usercount = "'version' : 'flexxpro_v1'," _
                             + " 'status' : 'success'," _
                             + " 'port' : '" + V_Port.ToString + "'," _
                             + " 'command' : 'getusers.cmd'," _
                             + " 'duration' : '" + Now.Subtract(ReturnZeitvor).TotalSeconds.ToString + " seconds'"
                    Reply = "{" + usercount + ", 'var_userlist' : " + "[" + userlist + "]" + "}"

                    GlobalSmartSyncStatusMeldung = "Benutzerliste wurde geladen"
                End If

                If QuellString.ToUpper.Contains("GETPAYMENTMETHODS.CMD") Then

                    ' Reloads Zahlungsarten; entries with an empty name are skipped below.
                    LadeZahlungsarten()

                    Dim zahlungsartlist As String
                    Dim zahlungsartcount As String

                    zahlungsartlist = ""

                    ' Starts at index 2, matching billing.cmd, which rejects var_paymentmethod
                    ' below 2.
                    For x = 2 To MaxZahlungsartenAnzahl
                        If Zahlungsarten(x).Bezeichnung <> "" Then
                            zahlungsartlist = zahlungsartlist + vbCrLf + "{'var_paymentmethod' : '" + x.ToString + "'," _
                                               + " 'var_paymentmethod_name' : '" + SmartJsonText(Zahlungsarten(x).Bezeichnung) + "'},"
                        End If
                    Next


                    If zahlungsartlist.Length > 0 Then zahlungsartlist = zahlungsartlist.Remove(zahlungsartlist.Length - 1)
                    zahlungsartcount = "'version' : 'flexxpro_v1'," _
                             + " 'status' : 'success'," _
                             + " 'port' : '" + V_Port.ToString + "'," _
                             + " 'command' : 'getpaymentmethods.cmd'," _
                             + " 'duration' : '" + Now.Subtract(ReturnZeitvor).TotalSeconds.ToString + " seconds'"
                    Reply = "{" + zahlungsartcount + ", 'var_paymentmethods' : " + "[" + zahlungsartlist + "]" + "}"

                    ' Unlike the other list commands, this status text names the requesting user.
                    GlobalSmartSyncStatusMeldung = Bediener(Benutzernummer).Name + ": Zahlarten wurde geladen"
                End If

                ' login.cmd and the table commands are exclusive. When the URL contains LOGIN.CMD,
                ' none of the table blocks in the Else part run.
                If QuellString.ToUpper.Contains("LOGIN.CMD") Then
                    Dim passcode As String
                    ' ErmittleGetParameter returns "0" for a missing or blank parameter. A
                    ' passcode of 0 therefore cannot be told apart from none and is refused.
                    passcode = ErmittleGetParameter(QuellString, "var_passcode")
                    If passcode = "0" Then
                        Reply = "{'status' : 'var_passcode missing'}"
                    Else
                        ' Reloaded before comparing, so the current stored codes are checked.
                        LadeBedienerDatenbank(DatenbankPasswort)

                        ' Any of the three stored codes is accepted. Under Option Compare Text
                        ' this comparison ignores letter case.
                        If (Bediener(Benutzernummer).AnmeldeCode1 = passcode) Or (Bediener(Benutzernummer).AnmeldeCode2 = passcode) Or (Bediener(Benutzernummer).AnmeldeCode3 = passcode) Then
                            Reply = "{'status' : 'success'," _
                                + " 'duration' : '" + Now.Subtract(ReturnZeitvor).TotalSeconds.ToString + " seconds'}"
                            GlobalSmartSyncStatusMeldung = "Benutzer '" + Bediener(Benutzernummer).Name + "' angemeldet"

                        Else
                            Reply = "{'status' : 'incorrect passcode'}"
                            GlobalSmartSyncStatusMeldung = "Benutzer '" + Bediener(Benutzernummer).Name + "' abgewiesen"
                        End If
                    End If
                Else

                    If QuellString.ToUpper.Contains("GETTABLES.CMD") Then
                        ' Reloads table data before Tischliste is read.
                        LadeTischDatenbank(0)
                        Dim tischlist As String
                        Dim tischcount As String

                        tischlist = ""

                        ' Only active tables are listed. FormatNumber formats the sum with two
                        ' decimals in the current culture, e.g. 12.5 may become "12,50".
                        For x = 1 To MaxTischAnzahlEver
                            If Tischliste(x).aktiv = True Then
                                tischlist = tischlist + vbCrLf + "{'var_tablenumber' : '" + x.ToString + "'," _
                                                   + " 'var_tablename' : '" + SmartJsonText(Tischliste(x).NameBildschirm) + "'," _
                                                   + " 'var_tableuser' : '" + Tischliste(x).BedienerIndex.ToString + "'," _
                                                   + " 'var_tablesum' : '" + FormatNumber(Tischliste(x).Summe, 2) + "'," _
                                                   + " 'var_tablelock' : '" + Tischliste(x).Gesperrt.ToString + "'},"
                            End If
                        Next

                        If tischlist.Length > 0 Then tischlist = tischlist.Remove(tischlist.Length - 1)
                        tischcount = "'version' : 'flexxpro_v1'," _
                                 + " 'status' : 'success'," _
                                 + " 'port' : '" + V_Port.ToString + "'," _
                                 + " 'command' : 'gettable.cmd'," _
                                 + " 'var_user' : '" + Benutzernummer.ToString + "', 'var_username' : '" + SmartJsonText(BenutzerName) + "'," _
                                 + " 'duration' : '" + Now.Subtract(ReturnZeitvor).TotalSeconds.ToString + " seconds'"
                        Reply = "{" + tischcount + ", 'var_tablelist' : " + "[" + tischlist + "]" + "}"

                        GlobalSmartSyncStatusMeldung = BenutzerName + " hat die Tischliste geladen"
                    End If

                    ' Reading a table's content locks it under the user's name.
                    ' sendtablecontent.cmd and cancel.cmd are the commands here that release that
                    ' lock.
                    If QuellString.ToUpper.Contains("GETTABLECONTENT.CMD") Then
                        Integer.TryParse(ErmittleGetParameter(QuellString, "var_table"), TischNummer)
                        ' The range comes from My.Settings.MaxTischAnzahlEver. Out-of-range
                        ' numbers go straight to Antwortausgabe.
                        If TischNummer < 1 Or TischNummer > My.Settings.MaxTischAnzahlEver Then
                            Reply = "{'status' : 'var_table below 1 or higher than " + My.Settings.MaxTischAnzahlEver.ToString + "'}"
                            ' The GoTo skips the remaining blocks and goes straight to the quote
                            ' conversion.
                            GoTo Antwortausgabe
                        Else
                            LadeTischDatenbank(TischNummer)
                            '--------------- gesperrte Tische geb nur info und brich ab-----
                            If Tischliste(TischNummer).Gesperrt = True Then
                                Reply = "{'status' : 'table " + TischNummer.ToString + " locked'}"

                                GlobalSmartSyncStatusMeldung = BenutzerName + " Tisch " + TischNummer.ToString + " ist gesperrt!"
                                GoTo Antwortausgabe
                            Else

                                ' Locks the table under the user's name before its content is
                                ' loaded.
                                SperreTischNummer(TischNummer, True, BenutzerName)

                                ' TischArtikelListe is read after this call.
                                LadeTischInhalt(TischNummer, False)
                                Dim itemlist As String
                                Dim itemcount As String
                                itemlist = ""

                                ' The position in TischArtikelListe becomes var_itemindex.
                                For x = 1 To MaxArtikelAufTischEver
                                    ' Lines with an empty name or zero quantity are skipped;
                                    ' negative quantities are still sent.
                                    If TischArtikelListe(x).Bezeichnung <> "" And TischArtikelListe(x).Menge <> 0 Then
                                        itemlist = itemlist + vbCrLf + "{'var_itemindex' : '" + x.ToString + "'," _
                                                        + " 'var_itemplu' : '" + SmartJsonText(TischArtikelListe(x).Artikelnummer) + "'," _
                                                        + " 'var_itemname' : '" + SmartJsonText(TischArtikelListe(x).Bezeichnung) + "'," _
                                                        + " 'var_itemextratext' : '" + SmartJsonText(TischArtikelListe(x).Zusatztext) + "'," _
                                                        + " 'var_itemquantity' : '" + TischArtikelListe(x).Menge.ToString + "'," _
                                                        + " 'var_itemgroup' : '" + SmartJsonText(TischArtikelListe(x).Artikelgruppe) + "'," _
                                                        + " 'var_iteminternalid' : '" + TischArtikelListe(x).InterneID.ToString + "'," _
                                                        + " 'var_iteminternalsubid' : '" + TischArtikelListe(x).InterneSubID.ToString + "'," _
                                                        + " 'var_itemmenu' : '" + SmartJsonText(TischArtikelListe(x).Speisenfolge) + "'," _
                                                        + " 'var_itemtax' : '" + TischArtikelListe(x).Steuer.ToString + "'," _
                                                        + " 'var_itemsubtable' : '" + TischArtikelListe(x).Untertisch.ToString + "'," _
                                                        + " 'var_itemquantybooked' : '" + TischArtikelListe(x).MengeSchonGebucht.ToString + "'," _
                                                        + " 'var_itemprinter1' : '" + SmartJsonText(TischArtikelListe(x).Drucker1) + "'," _
                                                        + " 'var_itemprinter2' : '" + SmartJsonText(TischArtikelListe(x).Drucker2) + "'," _
                                                        + " 'var_itemisinfoitem' : '" + TischArtikelListe(x).IstNormalInfoartikel.ToString + "'," _
                                                        + " 'var_itemismodifyer' : '" + TischArtikelListe(x).Modifyer.ToString + "'," _
                                                        + " 'var_itemnormaltax' : '" + TischArtikelListe(x).Normalsteuer.ToString + "'," _
                                                        + " 'var_itemprice' : '" + TischArtikelListe(x).Preis.ToString + "'," _
                                                        + " 'var_itemnormalprice' : '" + TischArtikelListe(x).Normalpreis.ToString + "'},"
                                    End If
                                Next

                                ' The header also carries the table record fields from Tischliste,
                                ' which LadeTischDatenbank read above.
                                itemcount = "'version' : 'flexxpro_v1'," _
                                         + " 'status' : 'success'," _
                                         + " 'port' : '" + V_Port.ToString + "'," _
                                         + " 'command' : 'gettablecontent.cmd'," _
                                         + " 'var_user' : '" + Benutzernummer.ToString + "', 'var_username' : '" + SmartJsonText(BenutzerName) + "'," _
                                         + " 'var_table' : '" + TischNummer.ToString + "','var_tableissuenumber' : '" + Tischliste(TischNummer).Ausgabenummer.ToString + "', 'var_tablebookingid' : '" + SmartJsonText(Tischliste(TischNummer).Buchungs_ID) + "', 'var_tableuserindex' : '" + Tischliste(TischNummer).BedienerIndex.ToString + "', 'var_tableusername' : '" + SmartJsonText(Tischliste(TischNummer).BedienerName) + "', 'var_tablecustomername' : '" + SmartJsonText(Tischliste(TischNummer).Kundenname) + "', 'var_tablecustomernumber' : '" + SmartJsonText(Tischliste(TischNummer).Kundennummer) + "', 'var_tableregularcustomernumber' : '" + SmartJsonText(Tischliste(TischNummer).StammgastKundennummer) + "', 'var_tablescreenname' : '" + SmartJsonText(Tischliste(TischNummer).NameBildschirm) + "'," _
                                         + " 'duration' : '" + Now.Subtract(ReturnZeitvor).TotalSeconds.ToString + " seconds'"
                                If itemlist.Length > 0 Then itemlist = itemlist.Remove(itemlist.Length - 1)
                                Reply = "{" + itemcount + ", 'var_tablecontent' : " + "[" + itemlist + "]" + "}"

                                GlobalSmartSyncStatusMeldung = BenutzerName + " hat den Tisch " + TischNummer.ToString + " geladen"
                            End If
                        End If
                    End If

                    If QuellString.ToUpper.Contains("SENDTABLECONTENT.CMD") Then
                        ' Same range check as gettablecontent.cmd.
                        Integer.TryParse(ErmittleGetParameter(QuellString, "var_table"), TischNummer)
                        If TischNummer < 1 Or TischNummer > My.Settings.MaxTischAnzahlEver Then
                            Reply = "{'status' : 'var_table below 1 or higher than " + My.Settings.MaxTischAnzahlEver.ToString + "'}"
                            GoTo Antwortausgabe
                        Else


                            ' Unlocks first, then reloads the table record so the fields written
                            ' below start from stored data.
                            SperreTischNummer(TischNummer, False, BenutzerName)

                            LadeTischDatenbank(TischNummer)


                            ' Assigns the table to the booking user. Gesperrt is set False again
                            ' before the record is written back.
                            Tischliste(TischNummer).BedienerName = BenutzerName
                            Tischliste(TischNummer).BedienerIndex = Benutzernummer
                            Tischliste(TischNummer).Summe = 33
                            Tischliste(TischNummer).LetzteAenderung = Now
                            Tischliste(TischNummer).Gesperrt = False

                            ' Persists the changed table record.
                            SchreibeTischDatenbank(TischNummer)

                            ' The reply echoes user number, user name and table number.
                            Reply = "{'version' : 'flexxpro_v1'," _
                                     + " 'status' : 'success'," _
                                     + " 'port' : '" + V_Port.ToString + "'," _
                                     + " 'command' : 'sendtablecontent.cmd'," _
                                     + " 'var_user' : '" + Benutzernummer.ToString + "', 'var_username' : '" + SmartJsonText(BenutzerName) + "'," _
                                     + " 'var_table' : '" + TischNummer.ToString + "'," _
                                     + " 'duration' : '" + Now.Subtract(ReturnZeitvor).TotalSeconds.ToString + " seconds'}"

                            GlobalSmartSyncStatusMeldung = BenutzerName + " hat auf Tisch " + TischNummer.ToString + " gebucht"
                        End If
                    End If

                    ' Releases the lock taken by gettablecontent.cmd without writing any table
                    ' data.
                    If QuellString.ToUpper.Contains("CANCEL.CMD") Then
                        Integer.TryParse(ErmittleGetParameter(QuellString, "var_table"), TischNummer)
                        If TischNummer < 1 Or TischNummer > My.Settings.MaxTischAnzahlEver Then
                            Reply = "{'status' : 'var_table below 1 or higher than " + My.Settings.MaxTischAnzahlEver.ToString + "'}"
                            GoTo Antwortausgabe
                        Else

                            SperreTischNummer(TischNummer, False, BenutzerName)

                            Reply = "{'version' : 'flexxpro_v1'," _
                                 + " 'status' : 'success'," _
                                 + " 'port' : '" + V_Port.ToString + "'," _
                                 + " 'command' : 'cancel.cmd'," _
                                 + " 'var_user' : '" + Benutzernummer.ToString + "', 'var_username' : '" + SmartJsonText(BenutzerName) + "'," _
                                 + " 'var_table' : '" + TischNummer.ToString + "'," _
                                 + " 'duration' : '" + Now.Subtract(ReturnZeitvor).TotalSeconds.ToString + " seconds'}"

                            GlobalSmartSyncStatusMeldung = BenutzerName + " hat den Tisch " + TischNummer.ToString + " abgebrochen"
                        End If
                    End If

                    ' infoprint.cmd and billing.cmd are exclusive. billing.cmd is evaluated only
                    ' in the Else branch, when the URL does not contain INFOPRINT.CMD.
                    If QuellString.ToUpper.Contains("INFOPRINT.CMD") Then
                        Integer.TryParse(ErmittleGetParameter(QuellString, "var_table"), TischNummer)
                        If TischNummer < 1 Or TischNummer > My.Settings.MaxTischAnzahlEver Then
                            Reply = "{'status' : 'var_table below 1 or higher than " + My.Settings.MaxTischAnzahlEver.ToString + "'}"
                        Else

                            ' -1 stands for no sub-table. String.Contains is ordinal, so the
                            ' parameter name must be written in lowercase for it to be read.
                            Dim SubTischNummer As Integer = -1
                            If QuellString.Contains("var_subtable") Then
                                SubTischNummer = ErmittleGetParameter(QuellString, "var_subtable")
                            End If


                            ' Reloads table data so Gesperrt and belegt below are read fresh.
                            LadeTischDatenbank(0)

                            ' Locked tables are refused with a status message, and nothing is
                            ' printed.
                            If Tischliste(TischNummer).Gesperrt = True Then
                                Reply = "{'status' : 'table " + TischNummer.ToString + " locked'}"

                                GlobalSmartSyncStatusMeldung = BenutzerName + " Tisch " + TischNummer.ToString + " ist gesperrt!"
                            Else
                                ' belegt decides whether anything is printed. An unoccupied table
                                ' returns 'not occupied' and prints nothing.
                                If Tischliste(TischNummer).belegt Then 'tisch belegt -> drucken
                                    ' The print data are filled with the requesting user before
                                    ' the print call.
                                    DruckDaten.Bedienername = Bediener(Benutzernummer).Name
                                    DruckDaten.Bedienernummer = Benutzernummer

                                    ' A sub-table of -1 is passed through when var_subtable was
                                    ' absent.
                                    frm_buchen.Infodruck(1, TischNummer, SubTischNummer)

                                    Reply = "{'status' : 'success'," _
                                        + " 'duration' : '" + Now.Subtract(ReturnZeitvor).TotalSeconds.ToString + " seconds'}"

                                    GlobalSmartSyncStatusMeldung = BenutzerName + " Infobeleg auf Tisch " + TischNummer.ToString + "/" + SubTischNummer.ToString + " erfolgreich!"
                                Else 'tisch nicht belegt
                                    Reply = "{'status' : 'table " + TischNummer.ToString + " not occupied'}"
                                    GlobalSmartSyncStatusMeldung = BenutzerName + " Infobeleg auf Tisch " + TischNummer.ToString + "/" + SubTischNummer.ToString + " fehlgeschlagen (keine Buchung vorhanden)"

                                End If
                            End If

                        End If
                    Else
                        If QuellString.ToUpper.Contains("BILLING.CMD") Then
                            Integer.TryParse(ErmittleGetParameter(QuellString, "var_table"), TischNummer)
                            If TischNummer < 1 Or TischNummer > My.Settings.MaxTischAnzahlEver Then
                                Reply = "{'status' : 'var_table below 1 or higher than " + My.Settings.MaxTischAnzahlEver.ToString + "'}"
                            Else
                                ' A missing var_paymentmethod yields "0" and so the error. Methods
                                ' 0 and 1 are not listed by getpaymentmethods.cmd either.
                                Dim Zahlungsart As Integer = ErmittleGetParameter(QuellString, "var_paymentmethod")
                                If Zahlungsart < 2 Then
                                    Reply = "{'status' : 'var_paymentmethod not given'}"
                                Else
                                    ' Same sub-table rule as infoprint.cmd: -1 unless the
                                    ' lowercase name var_subtable is present.
                                    Dim SubTischNummer As Integer = -1
                                    If QuellString.Contains("var_subtable") Then
                                        SubTischNummer = ErmittleGetParameter(QuellString, "var_subtable")
                                    End If
                                    ' Fresh table data before the lock check and the occupied
                                    ' check.
                                    LadeTischDatenbank(0)


                                    If Tischliste(TischNummer).Gesperrt = True Then
                                        Reply = "{'status' : 'table " + TischNummer.ToString + " locked'}"

                                        GlobalSmartSyncStatusMeldung = BenutzerName + " Tisch " + TischNummer.ToString + " ist gesperrt!"
                                    Else

                                        If Tischliste(TischNummer).belegt Then 'tisch belegt -> drucken
                                            DruckDaten.Bedienername = Bediener(Benutzernummer).Name
                                            DruckDaten.Bedienernummer = Benutzernummer

                                            ' Billing runs only for an unlocked, occupied table,
                                            ' after the user is set in DruckDaten.
                                            frm_buchen.Abrechnung(1, TischNummer, SubTischNummer)

                                            Reply = "{'status' : 'success'," _
                                                + " 'duration' : '" + Now.Subtract(ReturnZeitvor).TotalSeconds.ToString + " seconds'}"

                                            GlobalSmartSyncStatusMeldung = BenutzerName + " Abrechnung auf Tisch " + TischNummer.ToString + "/" + SubTischNummer.ToString + " erfolgreich!"
                                        Else 'tisch nicht belegt
                                            Reply = "{'status' : 'table " + TischNummer.ToString + " not occupied'}"
                                            GlobalSmartSyncStatusMeldung = BenutzerName + " Abrechnung auf Tisch " + TischNummer.ToString + "/" + SubTischNummer.ToString + " fehlgeschlagen (keine Buchung vorhanden)"
                                        End If
                                    End If

                                End If
                            End If
                        End If
                    End If

                End If

            End If

        End If

' Single exit for every path, including the GoTo jumps from the range and lock checks.
Antwortausgabe:
        ' Turns the single-quoted drafts into JSON. Example: {'status' : 'success'} becomes
        ' {"status" : "success"}.
        Reply = Reply.Replace("'", Chr(34))

        Return Reply

    End Function

    ' Text for inside a JSON string, escaped by Newtonsoft.Json. An apostrophe is written as \u0027 so that
    ' Replace("'", Chr(34)) at Antwortausgabe does not turn it into a quote.
    Private Function SmartJsonText(Text As String) As String
        ' JsonConvert.ToString returns a complete JSON string literal in double quotes, and
        ' Substring strips the first and last characters. Example: He said "hi" becomes He said
        ' \"hi\".
        Dim Json As String = Newtonsoft.Json.JsonConvert.ToString(Text)
        Return Json.Substring(1, Json.Length - 2).Replace("'", "\u0027")
    End Function

    ''' <summary>
    ''' Runs the accept loop on its own thread so the caller is not blocked by GetContext.
    ''' </summary>
    Public Sub StarteWebserver()
        mainThread = New Threading.Thread(AddressOf MainRequestLoop)
        mainThread.Start()
    End Sub
    ''' <summary>
    ''' Abort makes the blocked GetContext throw, which ends MainRequestLoop through its Catch; Join
    ''' then waits for that thread. The listener is created inside MainRequestLoop, so that thread
    ''' has to have started and created it first.
    ''' </summary>
    Public Sub StoppeWebserver()
        listener.Abort()
        mainThread.Join()
    End Sub
    ''' <summary>
    ''' Accept loop. It blocks on GetContext and starts one thread per request, so requests run in
    ''' parallel except for the .cmd serialisation in ProcessRequest.
    ''' </summary>
    Private Sub MainRequestLoop()
        Dim context As HttpListenerContext

        listener = New HttpListener()

        ' Listen for generic requests - parsing done in the HttpRequestWorker class

        listener.Prefixes.Add("http://*:" + SmartServerPort.ToString + "/" + basePath + "/")
        GlobalSmartSyncStatusMeldung = "API Server gestartet"
        ' Start the web listening service
        listener.Start()

        ' Any exception, including the one caused by Abort, ends the loop silently.
        Try

            ' Go into a loop, servicing requests in parallel
            While True

                ' Get a new request

                context = listener.GetContext()
                ' The default instance of FRM_SmartSync is passed to every worker.
                Dim worker As HttpRequestWorker = New HttpRequestWorker(context, FRM_SmartSync)
                ' Each request gets a new thread of its own.
                Dim thread As Threading.Thread = New Threading.Thread(AddressOf worker.ProcessRequest)

                ' Start the thread, which handles the task

                thread.Start()

            End While

        Catch ex As Exception

        End Try

    End Sub

    'Ermittle Parameter, Trimme links und rechts
    Function ErmittleGetParameter(ByVal QuellCommando As String, ByVal Parameter As String) As String
        'findet Position des Parameters
        Dim pos As Integer = InStr(UCase(QuellCommando), UCase(Parameter), CompareMethod.Text)

        ' The name is searched case-insensitively anywhere in the string. Example: in
        ' "login.cmd?var_user=3&var_passcode=42", "var_user" is found at 11, and Right keeps
        ' 36-11-8=17 characters. Because InStr is 1-based, that skips both the name and the "=",
        ' leaving "3&var_passcode=42".
        If pos > 0 Then
            Dim Quell1 As String
            'Trimme String links, Beginn mit dem Wert Parameter
            Quell1 = Right(QuellCommando, QuellCommando.Length - pos - Parameter.Length)

            'findet Position vom nächsten &-Zeichen
            pos = InStr(Quell1, "&", CompareMethod.Text)
            ' Cuts at the next "&", so the example above gives "3". Without a following "&", the
            ' rest of the string is the value.
            If pos > 0 Then
                'schneidet Hole bis zum nächsten &-Zeichen
                Quell1 = Left(Quell1, pos - 1)
            End If
            'Trimme auf eventuelle Leerstellen ab
            If Trim(Quell1) = "" Then Quell1 = "0"
            'Rückgabewert Name der Hole
            Return Quell1
        Else
            ' A missing parameter returns "0", the same as a blank value, so callers that parse it
            ' get 0.
            Return "0"
        End If
    End Function


End Module
