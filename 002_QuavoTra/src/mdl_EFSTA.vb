' Talks over HTTP to a register service at the configured IP: it posts receipt XML to /register,
' polls /state, downloads backups and data exports, and triggers a service shutdown. Results are
' not returned in full but written into shared variables (the TRAC_ and STATE_ groups), which
' callers read after each call. LeseWertAusXML and LeseWertAusItem do all response parsing for the
' first two calls. EFSTABackupV2 names its file from the cloud register number that
' GetEFSTA_STATE_V2 stores, so the state poll should run first. Option Compare Text makes the "="
' string tests below, such as the label check, case-insensitive.
Option Compare Text
Imports Microsoft.Win32
Imports System.Xml
Imports System.Windows.Forms
Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices

Module mdl_EFSTA
    ''' <summary>
    ''' Holds only the document parsed by the most recent LeseWertAusXML call, because every call
    ''' replaces it.
    ''' </summary>
    Public objXML As XmlDocument

    ''' <summary>
    ''' Returns the Result RC attribute of the reply, or "ERROR" on any failure; every path rewrites
    ''' all six shared TRAC fields, so stale values from an earlier receipt never survive.
    ''' </summary>
    Public Function SendEFSTA_V2(ByVal Datenstring As String) As String
        ' Every literal ampersand is rewritten before sending, so "Speis & Trank" goes out as
        ' "Speis u. Trank" and cannot start an XML entity.
        Datenstring = Replace(Datenstring, "&", "u.")

        ' The byte length, not the string length, goes into ContentLength below, so the header
        ' matches the body exactly.
        Dim data() As Byte = StrToByteArray(Datenstring)
        EFSTALog("OUTGOING XML:" & vbNewLine & Datenstring & vbNewLine)
        ' Lets the UI show the log before the call blocks for up to the timeout.
        Application.DoEvents()
        EFSTALog("Zielregister: " & "http://" & My.Settings.EFSTA_IP & ":5618/register" & vbNewLine)
        Application.DoEvents()
        Dim request As WebRequest = WebRequest.Create("http://" & My.Settings.EFSTA_IP & ":5618/register")
        ' After 20 seconds without an answer a WebException is thrown and ends in the catch branch
        ' with ER002.
        request.Timeout = 20000

        ' Set the Method to POST.
        request.ContentType = "application/vnd.efsta.efr.v1+xml; encoding='utf-8'"
        ' ContentLength and Method must be set before GetRequestStream opens the body.
        request.ContentLength = CType(data.Length, Long)
        request.Method = "POST"
        Try
            ' Get the request stream.
            Dim dataStream As Stream = request.GetRequestStream()
            ' Write the data to the request stream.
            dataStream.Write(data, 0, data.Length)
            ' Close the Stream object.
            dataStream.Close()
            ' Get the response.
            Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
            ' GetResponse already throws for 4xx and 5xx statuses, so only other non-200 statuses
            ' such as redirects reach the Else branch.
            If response.StatusCode = HttpStatusCode.OK Then
                ' Get the response stream.
                Dim TempStream As Stream = response.GetResponseStream()

                ' Read the content.
                Dim responseFromServer As String = New StreamReader(TempStream).ReadToEnd()

                EFSTALog(vbNewLine & "RECEIVE: " & vbNewLine & responseFromServer & vbNewLine)

                ' This is the value the function returns on success; see LeseWertAusItem for how
                ' it is cut out of the raw text.
                EFSTA_TRAC_ResultRC = LeseWertAusItem(responseFromServer, "Result RC")

                ' Each call reparses the whole reply, and malformed XML throws into the catch
                ' below.
                EFSTA_TRAC_Link = LeseWertAusXML(responseFromServer, "/TraC/Fis/Link")
                EFSTA_TRAC_Code = LeseWertAusXML(responseFromServer, "/TraC/Fis/Code")
                EFSTA_TRAC_Label = LeseWertAusXML(responseFromServer, "/TraC/Fis/Tag")
                EFSTA_TRAC_UserMessage = LeseWertAusXML(responseFromServer, "/TraC/Result/UserMessage")
                ' When a code came back without a link, a fixed text fills the link field so
                ' callers still have something to show.
                If EFSTA_TRAC_Link = "" And Not EFSTA_TRAC_Code = "" Then
                    EFSTA_TRAC_Link = "Beleg digital signiert"
                End If

                ' The phrase is searched in the whole reply, not only in the Tag element, and it
                ' overrides whatever Tag held.
                If InStr(responseFromServer, "Sicherheitseinrichtung ausgefallen", vbTextCompare) > 0 Then
                    EFSTA_TRAC_Label = "Sicherheitseinrichtung ausgefallen"
                End If

                EFSTA_TRAC_Warning = LeseWertAusXML(responseFromServer, "/TraC/Result/Warning")

                ' The failure counter resets whenever the dialog is not shown, which includes a
                ' failure label while PDASync is set.
                If EFSTA_TRAC_Label = "Sicherheitseinrichtung ausgefallen" And Not PDASync Then
                    frm_Sicherheitseinrichtungausgefallen.ShowDialog()
                Else
                    ' Reset Anzahl der aufeinander folgenden EFSTA-Fehler (nur wenn kein Fehler auftritt)
                    My.Settings.EFSTA_STATE_AnzahlAusgefallen = 0
                End If

                ' Rückgabewert Result RC Zeitstempel
                Return EFSTA_TRAC_ResultRC
            Else
                ' A reachable register with a non-200 status gets code ER001 and does not raise
                ' the failure counter, unlike the catch branch.
                EFSTALog("ERROR: " & response.StatusCode.ToString & vbNewLine)
                MessageboxSelf("Register konnte nicht korrekt angesprochen werden", "EFSTA-Register Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                EFSTA_TRAC_ResultRC = ""
                EFSTA_TRAC_Link = ""
                EFSTA_TRAC_Code = ""
                EFSTA_TRAC_Label = "Sicherheitseinrichtung ausgefallen"
                EFSTA_TRAC_Warning = "ER001: Register antwortet nicht"
                EFSTA_TRAC_UserMessage = ""
                Return "ERROR"
            End If
            End Using
        Catch ex As Exception
            ' Muss da stehen bleiben, weil sonst auch bei funktionstüchtigem EFSTA State immer der Fehler angezeigt wird.
            My.Settings.EFSTA_STATE_AnzahlAusgefallen += 1
            ' The counter raised above keeps climbing across calls until a reply without the
            ' failure label resets it to 0.
            EFSTALog("CATCH ERROR: " & ex.Message & vbNewLine)
            MessageboxSelf("Registeradresse: " & My.Settings.EFSTA_IP & vbNewLine & "Fehler: " & ex.Message, "EFSTA-Register Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            EFSTA_TRAC_ResultRC = ""
            EFSTA_TRAC_Link = ""
            EFSTA_TRAC_Code = ""
            EFSTA_TRAC_Label = "Sicherheitseinrichtung ausgefallen"
            EFSTA_TRAC_Warning = "ER002: Register nicht erreichbar"
            EFSTA_TRAC_UserMessage = ""
            Return "ERROR"
        End Try
    End Function

    ''' <summary>
    ''' GetEFSTA_STATE ermittelt ob das Service erreichbar ist. Sollte das EFSTA Service nicht erreichbar, bzw. defekt sein wird die Rückmeldung "NOEFSTA"
    ''' ausgegeben und somit ein Anmelden ohne Traurigkeit unterbunden.
    ''' </summary>
    Public Function GetEFSTA_STATE_V2() As String
        ' All state fields are cleared first, so a failed poll leaves empty values instead of the
        ' previous register's data.
        EFSTA_STATE_version = ""
        EFSTA_STATE_SC = ""
        EFSTA_STATE_Recorder = ""
        EFSTA_STATE_Online = ""
        ' Company is parsed into this local only and discarded when the function returns.
        Dim EFSTA_STATE_Company As Object = ""
        EFSTA_STATE_RN = ""
        EFSTA_STATE_RN = ""
        EFSTA_STATE_RNcloud = ""
        EFSTA_STATE_RNcloud = ""
        EFSTA_STATE_Country = ""
        EFSTALog("Zielregister: " & "http://" & My.Settings.EFSTA_IP & ":5618/state" & vbNewLine)
        ' The UI is pumped only when the status window is enabled.
        If My.Settings.EFSTA_StatusFensterAnzeigen = True Then Application.DoEvents()
        Try
            Dim objRequest As HttpWebRequest

            objRequest = CType(WebRequest.Create("http://" & My.Settings.EFSTA_IP & ":5618/state"), HttpWebRequest)
            ' The state poll waits 10 seconds, half as long as the register call.
            objRequest.Timeout = 10000
            objRequest.ContentType = "application/xml"
            Dim response As HttpWebResponse = CType(objRequest.GetResponse(), HttpWebResponse)
            Dim PostStream As Stream = response.GetResponseStream()
            Dim objReader As New StreamReader(PostStream)

            Dim responseString As String = objReader.ReadToEnd()
            EFSTALog(responseString & vbNewLine)

            'Close the StreamReader object
            objReader.Close()

            'Release the HttpWebRequest object
            PostStream.Close()
            PostStream = Nothing
            objReader = Nothing
            objRequest = Nothing
            response = Nothing

            ' Any reply containing "state" in any case counts as valid; a non-XML reply that
            ' passes this test throws in LeseWertAusXML and ends in the catch.
            If InStr(UCase(responseString), "STATE", vbTextCompare) > 0 Then
                EFSTA_STATE_version = LeseWertAusXML(responseString, "/State/version")
                EFSTA_STATE_SC = LeseWertAusXML(responseString, "/State/SC")
                EFSTA_STATE_Recorder = LeseWertAusXML(responseString, "/State/Recorder")
                EFSTA_STATE_Online = LeseWertAusXML(responseString, "/State/Online")
                EFSTA_STATE_Company = LeseWertAusXML(responseString, "/State/Company")
                EFSTA_STATE_RN = LeseWertAusXML(responseString, "/State/RN")
                ' Removes "def" in any case and trims, so "def Kasse1" becomes "Kasse1".
                EFSTA_STATE_RN = Trim(Replace(EFSTA_STATE_RN, "def", "", , , vbTextCompare))
                EFSTA_STATE_RNcloud = LeseWertAusXML(responseString, "/State/EFR")
                ' An empty cloud number becomes "-", which then also appears in the backup file
                ' name.
                If Trim(EFSTA_STATE_RNcloud) = "" Then EFSTA_STATE_RNcloud = "-"
                EFSTA_STATE_Country = LeseWertAusXML(responseString, "/State/Country")
                EFSTA_NichtGefunden = False

                EFSTALog("TorleVia FlexX EFSTA Statusfenster (" & My.Settings.EFSTA_IP & " / " & EFSTA_STATE_version & " / " & EFSTA_STATE_RN & ")")
                ' On success the raw reply is returned, prefixed with the register IP, for
                ' display.
                Return "EFSTA Register IP: " & My.Settings.EFSTA_IP & vbNewLine & vbNewLine & responseString
            Else
                EFSTA_NichtGefunden = True
                Return "EFSTA Register nicht erreichbar bzw. falsche Rückmeldung vom Register:" & vbNewLine & vbNewLine & responseString
            End If

        Catch ex As Exception
            EFSTA_NichtGefunden = False
            MessageboxSelf("Das Webservice der technischen Sicherheitseinrichtung kann über die IP '" & My.Settings.EFSTA_IP & "' nicht erreicht werden." & vbNewLine & vbNewLine & "Interne Fehlermeldung: " & ex.Message & vbNewLine & vbNewLine & "Beenden Sie alle Windows Updates und starten Sie Ihren Computer neu. Sollte die TSE auf einem anderen Computer im Netzwerk installiert sein, dann überprüfen Sie die Netzwerkverbindung, die Firewalleinstellungen und starten auch diesen nach Abschluss von event. Windows Updates neu!", "Technische Sicherheitseinrichtung nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' "NOEFSTA" marks an unreachable service, while the Else branch above returns a
            ' readable text for a reply of the wrong form.
            Return "NOEFSTA"

        End Try

    End Function

    ''' <summary>
    ''' Expects the value in double quotes directly after "Name=". For `&lt;Result RC="OK"&gt;` (16
    ''' chars) and the name "Result RC" (9 chars), InStr gives 2, Right keeps 16-2-9-1 = 4 chars
    ''' `OK"&gt;`, the quote is found at 3, and Left returns "OK".
    ''' </summary>
    Public Function LeseWertAusItem(ByVal AlleZeichen As String, ByVal SuchString As String) As String
        AlleZeichen = Trim(AlleZeichen)
        Dim strREST As String = ""
        Dim strEinWert As String = ""
        Dim vonStelle As Integer
        vonStelle = InStr(AlleZeichen, SuchString & "=", vbTextCompare)
        strREST = Right(AlleZeichen, AlleZeichen.Length - vonStelle - SuchString.Length - 1)
        Dim bisStelle As Integer
        bisStelle = InStr(strREST, """", vbTextCompare)
        strEinWert = Left(strREST, bisStelle - 1)

        Return strEinWert
    End Function

    ''' <summary>
    ''' Matches an absolute XPath such as "/State/RN" and returns the node's InnerText, or "" when
    ''' no node matches.
    ''' </summary>
    Public Function LeseWertAusXML(ByVal KompletterXMLString As String, ByVal XMLTeil As String) As String
        objXML = New XmlDocument
        objXML.LoadXml(KompletterXMLString)
        Dim objNode As XmlNode = objXML.SelectSingleNode(XMLTeil)
        If Not objNode Is Nothing Then
            Return objNode.InnerText
        Else
            Return ""
        End If
    End Function

    ' Neue komprimierte Version
    Public Sub EFSTABackupV2(ByVal Zielordner As String)
        ' Slashes in the register number become dashes so the name stays a valid file name, e.g.
        ' cloud number "-" and "AT/1" give "-.AT-1_Backup.zip".
        Dim strBackupFile As String = Path.Combine(Zielordner, EFSTA_STATE_RNcloud & "." & Replace(My.Settings.EFSTA_Kassennummer, "/", "-") & "_Backup.zip")
        ' Oh lass doch nur die neue ZIP-Datei drin stehen. Oder hat das aktuelle Backup doch mal einen Grund?
        Dim HTTP_Response As Object ' 'MSXML2.XMLHTTP.3.0
        Dim DL_File As Object ' ADODB.Stream
        ' The COM objects are late bound; passing False to Open makes Send block until the whole
        ' reply has arrived.
        HTTP_Response = CreateObject("MSXML2.XMLHTTP.3.0")
        Try


            ' Unlike /register and /state, the backup URL uses the configurable port.
            Call HTTP_Response.Open("GET", "http://" & My.Settings.EFSTA_IP & ":" & My.Settings.EFSTA_Port & "/backup?RN=" & My.Settings.EFSTA_Kassennummer, False)

            Call HTTP_Response.Send()

            ' A non-200 status writes nothing and shows no message.
            If HTTP_Response.Status = 200 Then

                DL_File = CreateObject("ADODB.Stream")

                Call DL_File.Open()

                ' Type 1 is the binary stream type, so responseBody is written byte for byte.
                DL_File.Type = 1
                Call DL_File.Write(HTTP_Response.responseBody)

                ' The old backup is deleted first because SaveToFile without options refuses to
                ' replace an existing file; the loop then polls at most 999 times until the
                ' deletion is visible.
                If File.Exists(strBackupFile) = True Then
                    File.Delete(strBackupFile)
                    Dim i As Integer = 1
                    Do Until File.Exists(strBackupFile) = False Or i >= 1000
                        Warte(0.2)
                        i += 1
                    Loop
                End If

                Call DL_File.SaveToFile(strBackupFile)

                Call DL_File.Close()
            End If
        Catch ex As Exception
            ErrorLog("EFR-Backup fehlgeschlagen " & strBackupFile, False)
            ' The warning appears only while the configuration form is open; otherwise the failure
            ' is only written to the error log.
            If frm_EFSTAKonfig.Visible = True Then MessageboxSelf("Auf den Registerpfad 'http://" & My.Settings.EFSTA_IP & ":" & My.Settings.EFSTA_Port & "/backup?RN=" & My.Settings.EFSTA_Kassennummer & " kann nicht zugegriffen werden!" & vbNewLine & vbNewLine & ex.Message, "Fehler beim EFR Backup", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' An omitted EBis leaves the default Date, which compares equal to Nothing, so the export then
    ''' runs up to today.
    ''' </summary>
    Public Sub EfstaDEPExport(ByVal Zielordner As String, ByVal EVon As Date, Optional ByVal EBis As Date = Nothing)
        ' RKSV-Requirement 4.2.3 - DEP5.Daten werden auf der Abschlussanzeige als JSON exportiert. Dieser Export wird erstellt in das Verzeichnis d:/ auf den Stick direkt exportiert

        Dim strVon As String = Format(CDate(EVon), "yyyy-MM-dd") ' 2019-01-01
        Dim strBis As String = Format(Now, "yyyy-MM-dd")

        If EBis = Nothing Then
            ' From here strBis holds the whole "&till=yyyy-MM-dd" query fragment, which is
            ' stripped again for the file name.
            strBis = "&till=" & Format(Now, "yyyy-MM-dd")
        Else
            strBis = "&till=" & Format(CDate(EBis), "yyyy-MM-dd")
        End If

        Dim arrFileBytes() As Byte

        ' The resulting URL has the form
        ' ".../control/export?from=yyyy-MM-dd&till=yyyy-MM-dd&RN=<register number>".
        Dim strRequestString As String = "http://" + My.Settings.EFSTA_IP + ":" + My.Settings.EFSTA_Port + "/control/export?from=" & strVon & strBis & "&RN=" & My.Settings.EFSTA_Kassennummer
        Dim strFileEndung As String = ""
        Dim strLZWFilename As String = ""
        Try
            Dim req As HttpWebRequest = DirectCast(WebRequest.Create(strRequestString), HttpWebRequest)
            Dim responseData As Stream

            ' Der aktuelle Export kommt im Format als .zip und mit einem Zeitstempel im Dateinamen zurück.
            ' Also sollen Dateiname und Endung daraus ermittelt werden.
            Using webResponse As HttpWebResponse = req.GetResponse()
            ' The match is exact, so "application/json; charset=utf-8" falls through to Else and
            ' still gets ".json".
            Select Case webResponse.ContentType
                Case "application/zip"
                    strFileEndung = ".zip"
                Case "application/json"
                    strFileEndung = ".json"
                Case "text/json"
                    strFileEndung = ".json"
                Case "application/csv"
                    strFileEndung = ".csv"
                Case "application/xml"
                    strFileEndung = ".xml"
                Case Else
                    strFileEndung = ".json"
            End Select

            ' Sollte Datei_Endung verloren gegangen sein ... (weiß nicht mehr, woher Datei_Endung bezogen wurde)
            strLZWFilename = "DEP_" & Replace(My.Settings.EFSTA_Kassennummer, "/", "-") & "_" & strVon & "_bis_" & strBis & strFileEndung
            Dim i As Integer
            For i = 0 To webResponse.Headers.Count - 1
                If InStr(webResponse.Headers(i).ToString, "attachment;filename=", vbTextCompare) Then
                    strLZWFilename = webResponse.Headers(i).ToString.Replace("attachment;filename=", "")
                    Exit For
                End If
            Next
            ' The final name is always built from the register number and both dates, e.g.
            ' "DEP_AT-1_yyyy-MM-dd_bis_yyyy-MM-dd.zip".
            strLZWFilename = "DEP_" & Replace(My.Settings.EFSTA_Kassennummer, "/", "-") & "_" & strVon & "_bis_" & Replace(strBis, "&till=", "") & strFileEndung

            responseData = webResponse.GetResponseStream()

            ' Read the content of the response data. Fügt immer 4096 Bytes hinzu, bis End Of Stream erreicht ist.
            Dim tmpBuffer(4096) As Byte
            ' The array has 4097 elements because VB gives the upper bound, but each Read asks for
            ' at most 4096 bytes; Read returning 0 means the stream has ended.
            Dim byteCount As Integer
            Dim ms As MemoryStream = New MemoryStream()
            Do
                byteCount = responseData.Read(tmpBuffer, 0, 4096)
                If (byteCount > 0) Then ms.Write(tmpBuffer, 0, byteCount)
            Loop While (byteCount > 0)
            responseData.Close()
            webResponse.Close()
            ' arrFileBytes is assigned either here or in the catch, which exits, so it is always
            ' set before the write below.
            arrFileBytes = (ms.ToArray)
            End Using
        Catch ex As Exception
            MessageboxSelf("Fehler beim Exportieren der JSON Daten: " & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' After a failed download nothing is written, so an earlier export stays in place.
            Dim ms As MemoryStream = New MemoryStream()
            ' Exit Sub skips the write, so an earlier export file with the same name stays in
            ' place.
            arrFileBytes = (ms.ToArray)
            Exit Sub
        End Try

        ' Write the response content to the JSON file.
        ' Hier wird die ZIP-Datei geschrieben auf den D:\ Stick
        Try
            ' WriteAllBytes replaces an existing file of the same name.
            File.WriteAllBytes(Path.Combine(Zielordner, strLZWFilename), arrFileBytes)
            ' Files under 200 bytes are flagged as a possibly failed export, but the file is still
            ' kept.
            If My.Computer.FileSystem.GetFileInfo(Path.Combine(Zielordner, strLZWFilename)).Length < 200 Then
                MessageBox.Show("Die DEP-Exportdatei ist mit " & My.Computer.FileSystem.GetFileInfo(Path.Combine(Zielordner, strLZWFilename)).Length.ToString & " Bytes ungewöhnlich klein. Womöglich hat der Export nicht geklappt. Versuchen Sie den Export erneut. Sollte diese Meldung wieder erscheinen, dann bitte den Support für den DEP-Export kontaktieren.", "Export möglicherweise unvollständig", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageboxSelf("Auf den Registerpfad '" & strRequestString & "' kann nicht zugegriffen werden!" & vbNewLine & vbNewLine & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Older variant with a fixed start date: it opens the request asynchronously and polls until
    ''' it completes, then writes responseText as text to DEP.json.
    ''' </summary>
    Public Sub EfstaDEPExport_alt(ByVal Zielordner As String)
        ' RKSV-Requirement 4.2.3 - DEP5.Daten werden auf der Abschlussanzeige als JSON exportiert. Dieser Export wird erstellt in das Verzeichnis d:/ auf den Stick direkt exportiert
        Try

            Dim wHTTP As Object
            wHTTP = CreateObject("Msxml2.ServerXMLHTTP")

            wHTTP.Open("GET", "http://" & My.Settings.EFSTA_IP & ":" & My.Settings.EFSTA_Port & "/control/export?from=01.01.2016&RN=" & My.Settings.EFSTA_Kassennummer, True)
            wHTTP.Send()

            Do While wHTTP.ReadyState <> 4 ' continue only if HTTP ReadyState is COMPLETE.
                ' Each wait gives up to 10 ms to other work before ReadyState is checked again.
                wHTTP.waitForResponse(10) ' give up control to other threads. in miliseconds
            Loop

            If wHTTP.Status <> 200 Then
                ' Raising an error turns any non-200 status into the catch path and its message.
                Err.Raise(1)
            End If



            Dim FSO As Object
            Dim depFile As Object
            FSO = CreateObject("Scripting.FileSystemObject")

            ' True overwrites an existing DEP.json in the target folder.
            depFile = FSO.CreateTextFile(Zielordner & "\DEP.json", True)
            depFile.WriteLine(wHTTP.responseText)
            depFile.Close()
        Catch ex As Exception
            MessageboxSelf("Auf den Registerpfad '" & "http://" & My.Settings.EFSTA_IP & ":" & My.Settings.EFSTA_Port & "/control/export' kann nicht zugegriffen werden!" & vbNewLine & vbNewLine & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' There is no error handling here, so a failed shutdown request throws to the caller, and the
    ''' log line is written only after the POST succeeded.
    ''' </summary>
    Public Sub EFR_Restart()

        Dim HttpWReq As WebRequest = WebRequest.Create("http://" & My.Settings.EFSTA_IP & ":5618/shutdown")

        HttpWReq.Method = "POST"
        Dim httpWResp As WebResponse

        httpWResp = HttpWReq.GetResponse()
        httpWResp.Close()
        EFSTALog("EFR-Neustart: " & "http://" & My.Settings.EFSTA_IP & ":5618/shutdown" & vbNewLine)
        If My.Settings.EFSTA_StatusFensterAnzeigen = True Then Application.DoEvents()

    End Sub

End Module
