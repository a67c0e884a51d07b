Option Compare Text
Imports System.IO
Imports System.Net
Imports System.Threading
''' <summary>
''' Builds the start page by loading a fixed HTML template and filling its #URL# and #NAME1# to
''' #NAME10# placeholders from the request URL and the user table.
''' </summary>
Module MDL_SmartWebserver

    ' StarteWebserver, StoppeWebserver, MainRequestLoop und HttpRequestWorker stehen in MDL_SmartHauptmodul.vb.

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

            ' Slots 1 to 10 of SmartBenutzer each fill one placeholder, and a non-empty VonIP adds
            ' the "(aktiv)" mark.
            If SmartBenutzer(i).Aktiv = True Then
                If SmartBenutzer(i).VonIP <> "" Then
                    Html = Html.Replace("#NAME" & i.ToString & "#", SmartBenutzer(i).Name & "<br>(aktiv)")
                Else
                    Html = Html.Replace("#NAME" & i.ToString & "#", SmartBenutzer(i).Name)
                End If
            Else
                ' Inactive slots get "---" so no raw placeholder text reaches the page.
                Html = Html.Replace("#NAME" & i.ToString & "#", "---")
            End If
        Next
        StartHTMLSeite = Html
    End Function

End Module
