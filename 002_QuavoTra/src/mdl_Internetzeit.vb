Option Compare Text

Imports System.Net.Sockets
Imports System.IO

Module mdl_Internetzeit
    ''' <summary>
    ''' Returns True only when a server time was obtained and local time differs from it by more
    ''' than 60 seconds in either direction. An unreachable server counts as no deviation.
    ''' </summary>
    Public Function WeichtWindowsZeitVonTimeServerAb() As Boolean
        Dim UTCdt As DateTime = GetNISTTime("time-a.nist.gov")
        ' GetNISTTime signals failure with Nothing, which for a DateTime is MinValue.
        If UTCdt = DateTime.MinValue Then
            Return False
        Else
            ' The server answers in UTC, so the local offset in whole hours is added before
            ' comparing with Now.
            Dim EastCoastDt As DateTime = UTCdt.AddHours(GMTDiff(Now))
            Dim SecondsDiff As Long = SecondsDifference(Now, EastCoastDt)

            If SecondsDiff > 60 Or SecondsDiff < -60 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Function GMTDiff(ByVal vDate As Date) As Long
        ' "zzzz" yields for example "+02:00". Its first three characters "+02" give 2, and
        ' "-05:00" gives -5. The minutes of the offset are not taken.
        GMTDiff = Val(vDate.ToString("zzzz").Substring(0, 3))
    End Function


    ' calculates the difference in seconds between 2 dates.

    Private Function SecondsDifference(ByVal dt1 As DateTime, _
                                       ByVal dt2 As DateTime) As Integer

        Dim diff As TimeSpan = dt1.Subtract(dt2)
        ' Days of the span are not added. A span of 1 h 2 min 3 s gives 3723. A negative span
        ' gives a negative sum because all its parts share its sign.
        Return diff.Seconds + (diff.Minutes * 60) + (diff.Hours * 60 * 60)

    End Function


    ' This function reads the current Date and Time from a NIST Timeserver
    ' located at host: time-a.nist.gov
    ' These servers are synchronized to one of the Atomic Clocks maintained
    ' by the National Institute for Standards and Testing.

    Private Function GetNISTTime(ByVal host As String) As DateTime

        Dim timestamp As Object
        Dim nistResponse As String

        ' Port 13 is the daytime service. The server sends one line and then closes the
        ' connection, which is what lets ReadToEnd return.
        Try
            ' Connect to the time server on port 13
            Using client As New TcpClient(host, 13)
            Using reader As New System.IO.StreamReader( _
                        client.GetStream(), System.Text.Encoding.Default)

            ' Record the current system time when the data is received
            timestamp = DateTime.UtcNow

            ' Read the response from the socket
            nistResponse = reader.ReadToEnd()
            reader.Close()
            End Using
            End Using
            ' If no data was received return an invalid date
            If Trim(nistResponse) = "" Then Return Nothing

        Catch x As System.Net.Sockets.SocketException
            Return Nothing
        Catch x As Exception
            Return Nothing
        End Try

        ' The response format for NIST Time servers is:
        ' JJJJJ YY-MM-TT HH:MM:SS TT H UTC(NIST) *

        ' http://www.boulder.nist.gov/timefreq/service/time-servers.html
        ' http://www.nist.gov/pml/div688/grp40/leapsecond.cfm

        ' example
        ' 53347 10-07-30 21:27:54 50 0 +.3 UTC(NIST) *

        Try
            ' Offsets are zero-based and index 0 is passed over, so the MJD starts at 1 and the
            ' UTC(NIST) marker at 38.
            If nistResponse.Substring(38, 9) <> "UTC(NIST)" Then Return Nothing

            ' Digit   Code  Meaning          Example   Range
            ' ------  ----  ----------       -------   -------
            '   1-5   JJJJJ  MJD             53347    <49987-
            '    7     -    ---             :
            '   8-9    YY   Year (00-99)    10        00-99
            '   10     -    ---             :
            '  11-12   MM   Month (01-12)   07        01-12
            '  13     -    ---             :
            '  14-15   TT   Day (01-31)     30        01-31
            '  16     -    ---             :
            '  17-18   HH   Hour (00-23)    21        00-23
            '  19     :    ---             :
            '  20-21   MM   Minute (00-59)  27        00-59
            '  22     :    ---             :
            '  23-24   SS   Second (00-59)  54        00-60
            '  25-26        (See Below)     50        00-99
            '  27     -    ---             :
            '  28      S    Status          0         0,1,2,3,4
            '  29     -    ---             :
            '  30-39        (See Below)     +.3 UTC(NIST) 

            If nistResponse.Substring(30, 1) <> "0" Then Return Nothing

            ' convert strings to integers for datetime class
            Dim MJD As Integer = Integer.Parse(nistResponse.Substring(1, 5))
            Dim YR As Integer = Integer.Parse(nistResponse.Substring(7, 2))
            Dim MTH As Integer = Integer.Parse(nistResponse.Substring(10, 2))
            Dim DAY As Integer = Integer.Parse(nistResponse.Substring(13, 2))
            Dim HR As Integer = Integer.Parse(nistResponse.Substring(16, 2))
            Dim MIN As Integer = Integer.Parse(nistResponse.Substring(19, 2))
            Dim SEC As Integer = Integer.Parse(nistResponse.Substring(22, 2))

            ' check for valid date
            If MJD < 15020 Then Return Nothing ' check date >= 01-01-1900
            ' MJD 51544 is 1 January 2000, so later dates put the two-digit year in the 2000s.
            If MJD > 51544 Then
                YR += 2000
            Else
                YR += 1900
            End If

            ' Out-of-range fields make the DateTime constructor throw.
            Return New DateTime(YR, MTH, DAY, HR, MIN, SEC)

        Catch x As Exception
            Return Nothing
        End Try

    End Function

End Module
