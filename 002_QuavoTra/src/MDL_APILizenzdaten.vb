' Collects licence, fiscal-device, hardware, disk, backup and receipt-text state into one JSON
' object and posts it to a licence server. The JSON is built as a string that uses single quotes,
' and all of them are turned into double quotes just before sending, so every free-text value has
' its quotes stripped first. The method calls GetTSE_STATE and PruefeSmartCard before it reads the
' globals that follow them. It may update several My.Settings values. It shows the server's reply
' only when the status is not success.
Option Compare Text
Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Text
Imports System.Web.Script.Serialization

Module MDL_APILizenzdaten
    Public Sub UebermittleAPILizenzdaten()
        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() = False Then Exit Sub

        If DemoModus Then Exit Sub
        ' Demo mode and serial prefixes 11111 or 0 end the method before anything is built or
        ' sent.
        If Programmseriennummer.Prefix5Stellig = 11111 Or Programmseriennummer.Prefix5Stellig = 0 Then Exit Sub

        Dim myJsonString As String = "{"

        myJsonString = myJsonString & "'product_id': '13',"
        myJsonString = myJsonString & "'product_version': '" & VariableProduktVersion & "',"

        myJsonString = myJsonString & "'product_runtime': '" & Programmseriennummer.AnzahlVerbleibenderTage.ToString & "',"
        myJsonString = myJsonString & "'product_runtime_date': '" & Programmseriennummer.Erstaktivierung.ToString("dd.MM.yyyy") & "',"

        myJsonString = myJsonString & "'efsta_register': '" & EFSTA_STATE_RNcloud & "',"

        myJsonString = myJsonString & "'efsta_kassenid': '" & My.Settings.EFSTA_Kassennummer & "',"

        myJsonString = myJsonString & "'efsta_version': '" & EFSTA_STATE_version & "',"
        If My.Settings.EFSTA_active Then
            If My.Settings.EFSTA_Land = 2 Then

                ' Fallback expiry, kept whenever EFSTA_D_EXPIRY is still Nothing after
                ' GetTSE_STATE.
                Dim EFSTADatum As Date = Date.Parse("01.01.2099")

                ' Refresh repaints the label at once, so the status text is visible during the
                ' GetTSE_STATE call that follows.
                frm_about.Label_Ausgabe.Text = "Ermittle Zertifikat Ablauf DE ..."
                frm_about.Label_Ausgabe.Refresh()

                GetTSE_STATE()
                If IsNothing(EFSTA_D_EXPIRY) Then EFSTA_D_EXPIRY = "01.01.2099"
                EFSTADatum = Date.Parse(EFSTA_D_EXPIRY)

                myJsonString = myJsonString & "'efsta_certvalidto': '" & EFSTADatum.ToString("dd.MM.yyyy") & "',"
            Else
                ' Any country value other than 2 is overwritten with 0 in the settings, so a later
                ' call also takes this branch.
                My.Settings.EFSTA_Land = 0
                myJsonString = myJsonString & "'efsta_certvalidto': 'max. 5 Jahre',"
            End If
        Else
            myJsonString = myJsonString & "'efsta_certvalidto': '-',"
        End If
        myJsonString = myJsonString & "'efsta_anzahlausgefallen': '" & My.Settings.EFSTA_STATE_AnzahlAusgefallen.ToString & "',"
        myJsonString = myJsonString & "'efsta_anzahlausgefallentotal': '" & My.Settings.EFSTA_STATE_AnzahlAusgefallenTotal.ToString & "',"

        myJsonString = myJsonString & "'kasse_hddsn': '" & GlobalHDDSN & "',"

        myJsonString = myJsonString & "'kasse_heartbeat': '" & Now().ToString("dd.MM.yyyy HH:mm:ss") & "',"
        PruefeSmartCard()
        myJsonString = myJsonString & "'kasse_hardware': '" & ComputerInfostring & " [" & System.Environment.MachineName & "] SmartCard:" & SmartCardType & "',"
        myJsonString = myJsonString & "'kasse_speed': '" & My.Settings.SpeedTestResult.ToString & "',"

        Dim WindowsRAMDisk As Long = GetFreeDiskSpace("c")
        ' A result below 1 byte is replaced by 204800000000, which the next line turns into
        ' 204800000000 / 1024³ ≈ 190.73.
        If WindowsRAMDisk < 1 Then WindowsRAMDisk = 204800000000
        ' Worked example: 53687091200 bytes / 1024 / 1024 / 1024 = 50, sent as "50.00", with any
        ' comma from FormatNumber replaced by a dot.
        Dim WindowsRAMinGB As Double = CDbl(WindowsRAMDisk) / 1024 / 1024 / 1024
        myJsonString = myJsonString & "'kasse_platzauflaufwerkc': '" & FormatNumber(WindowsRAMinGB, 2).Replace(",", ".") & "',"

        myJsonString = myJsonString & "'kasse_nogoapps': '" & IsRunningString & "',"
        myJsonString = myJsonString & "'kasse_usbdevices': '" & Device_Details.Replace("""", "").Replace("'", "").Replace(vbCr, "").Replace(vbLf, "<br>").Replace(vbCrLf, "") & "',"

        Dim myVerbindungstyp As String = "Hauptkasse"
        ' A data directory that starts with a backslash is reported as Client and anything else as
        ' Hauptkasse.
        If Left(My.Settings.FlexX_Datenverzeichnis, 1) = "\" Then myVerbindungstyp = "Client"
        myJsonString = myJsonString & "'kasse_networkstatus': '" & myVerbindungstyp & "',"
        myJsonString = myJsonString & "'beleg_kopftext': '" & RTFTexteFuerRechnungen(0).Replace("""", "").Replace("'", "").Replace(vbCr, "").Replace(vbLf, "<br>").Replace(vbCrLf, "") & "',"
        myJsonString = myJsonString & "'beleg_fusstext': '" & RTFTexteFuerRechnungen(1).Replace("""", "").Replace("'", "").Replace(vbCr, "").Replace(vbLf, "<br>").Replace(vbCrLf, "") & "',"


        Dim myBackupDatei As String = Path.Combine(My.Settings.FlexX_Datenverzeichnis, "sicherungsinfos.dat")
        Dim myBackupPfad As String = ""
        Dim myLetzteDatensicherung As DateTime

        ' The first line of the file is the backup path and the second line is the backup date,
        ' and both are used only when the file has at least two lines.
        If System.IO.File.Exists(myBackupDatei) Then
            Dim myBackupData As String() = File.ReadAllLines(myBackupDatei)
            If myBackupData.Length >= 2 Then
                myBackupPfad = myBackupData(0)
                myLetzteDatensicherung = DateTime.Parse(myBackupData(1))
            End If

            ' Settings move only forward: if the file has fewer than two lines, the date stays at
            ' DateTime.MinValue and can never exceed the stored date.
            If myLetzteDatensicherung > My.Settings.LetzteDatensicherung Then
                My.Settings.LetzteDatensicherung = myLetzteDatensicherung
                My.Settings.DatensicherungsPfad = myBackupPfad
            End If
        End If
        myJsonString = myJsonString & "'backup_date': '" & My.Settings.LetzteDatensicherung.ToString("dd.MM.yyyy") & "',"
        myJsonString = myJsonString & "'backup_path': '" & My.Settings.DatensicherungsPfad.Replace("\", "/") & "',"


        myJsonString = myJsonString & "'requesttype': 'push',"
        myJsonString = myJsonString & "'license': '" & Programmseriennummer.Seriennummer & "',"
        myJsonString = myJsonString & "'token': 'API_TOKEN'}"
        ' Single quotes become JSON's double quotes only at this point, after all values have been
        ' appended.
        myJsonString = myJsonString.Replace("'", """")

        ' Only WebException is caught, and the method then returns without a message, while any
        ' other exception type reaches the caller.
        Try

            ' TLS 1.2 aktivieren
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            Dim url As String = "https://www.license-server.example/api.php"


            Dim request As HttpWebRequest = CType(HttpWebRequest.Create(url), HttpWebRequest)
            request.Method = "POST"
            request.ContentType = "application/json"


            ' UTF8 JSON konvertieren
            Dim utf8Data As Byte() = Encoding.UTF8.GetBytes(myJsonString)
            ' ContentLength must be the UTF-8 byte count rather than the character count, because
            ' umlauts take two bytes each.
            request.ContentLength = utf8Data.Length

            ' Daten an den Request anhängen
            Using requestStream As Stream = request.GetRequestStream()
                requestStream.Write(utf8Data, 0, utf8Data.Length)
            End Using

            Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                Using responseStream = New StreamReader(response.GetResponseStream())
                    Dim responseString As String = responseStream.ReadToEnd()

                    Dim json As Dictionary(Of Object, Object)
                    Dim serializer As New JavaScriptSerializer()

                    json = serializer.Deserialize(Of Dictionary(Of Object, Object))(responseString)

                    ' Under Option Compare Text this comparison ignores case, so "SUCCESS" also
                    ' counts as success. Any other status shows the raw reply.
                    If json.Item("status").ToString = "success" Then
                    Else
                        MessageBox.Show(responseString, "Negative Antwort vom Server", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End Using
            End Using
        Catch exception As WebException
        End Try
    End Sub
End Module
