Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports Application = System.Windows.Forms.Application
Imports System.Windows.Forms
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Xml


''' <summary>
''' Implements the client side of a text protocol over TCP, plus a few device and form helpers. Each
''' request function builds a frame of the form '#' + device ID + '|CMD_name|KEY=value|...|#' and
''' hands it to TCPSenden. TCPSenden connects, writes the frame in code page 1252 and reads until
''' the reply contains '|#'. EmpfangeneDatenAufteilen then parses the reply into the shared
''' Empfangsdaten structure, and loaders split Empfangsdaten.DATA on tabs into fixed-size records
''' that refill module-level arrays such as Tischliste or Artikelliste. Most functions return '' on
''' success, otherwise GlobalCommError or the server's ERROR text, and most frames carry
''' PDABediener.Benutzer_ID as USER.
''' </summary>
Module mdl_AllgemeineFunktionen


    ''' <summary>
    ''' Busy-waits while pumping the message queue with Application.DoEvents, so other event
    ''' handlers can run during the pause. The length is measured in OLE Automation date units,
    ''' which count days. Sekunden / 100000 is therefore a fraction of a day: warte(1) waits 0.00001
    ''' day, which is 0.864 seconds.
    ''' </summary>
    Public Sub warte(ByVal Sekunden As Double)
        Dim i As Double
        Dim SekundenIntern As Double
        SekundenIntern = Sekunden / 100000
        i = Date.Now.ToOADate
        ' Date.Now is read again on each pass. If the system clock is set backwards during the
        ' wait, the loop keeps running until the clock reaches the target again.
        While (Date.Now.ToOADate < i + SekundenIntern)
            Application.DoEvents()
        End While
    End Sub


    ''' <summary>
    ''' Sends one frame and returns the raw reply, retrying on error number 57. Unlike TCPSenden, it
    ''' resolves the host and connects in one step through the TcpClient constructor, with no
    ''' explicit connect timeout and no separate name-resolution error path. Attempts are bounded by
    ''' the same three-attempt rule, and the Loop Until test uses a fixed 10000 ms.
    ''' </summary>
    Public Function TCPSendenBackupFunktionierteBisher(ByVal message As String) As String
        Dim ErgebnisString As String = ""
        Dim AnzahlVersuche As Integer = 0
        Dim Dauer As Integer = 0
        Dim StartDatum As Integer = 0
        Dim EndeDatum As Integer = 0
        ' Cleared on each call so that callers read only this call's error text. The Catch below
        ' sets it only for error numbers 57 and 5.
        GlobalCommError = ""
        Do
            AnzahlVersuche = AnzahlVersuche + 1
            Try
                ' Masking with Integer.MaxValue drops the sign bit of TickCount, so the value
                ' stays between 0 and Integer.MaxValue even after TickCount turns negative. Dauer
                ' below is the elapsed milliseconds of one successful attempt.
                StartDatum = Environment.TickCount And Integer.MaxValue

                Dim byteSend As Byte()
                ' Name resolution and connection happen inside this constructor, so a failure of
                ' either jumps straight to the Catch, and no later step of this attempt runs.
                Dim Client As TcpClient = New TcpClient(ProgrammSettings.Serveradresse, ProgrammSettings.Portnummer)
                ' Code page 1252 is used for both sending and receiving, so single-byte characters
                ' such as umlauts map to the same bytes in both directions.
                byteSend = System.Text.Encoding.GetEncoding(1252).GetBytes(message)
                Dim response As String
                Dim NetworkStream As NetworkStream = Client.GetStream
                NetworkStream.Write(byteSend, 0, byteSend.Length)
                response = String.Empty

                Dim Dataread As Integer = 0

                While (NetworkStream.CanRead)
                    ' VB array bounds are inclusive upper bounds, so this buffer holds
                    ' ReceiveBufferSize + 1 bytes. Read never asks for more than ReceiveBufferSize
                    ' of them.
                    byteSend = New Byte(Client.ReceiveBufferSize) {}
                    Dataread = NetworkStream.Read(byteSend, 0, Client.ReceiveBufferSize)
                    ' A read of zero bytes means the server closed the connection, so whatever
                    ' text has arrived so far becomes the reply.
                    If Dataread = 0 Then Exit While
                    response += System.Text.Encoding.GetEncoding(1252).GetString(byteSend, 0, Dataread)
                    ' The search runs on the accumulated text, so a terminator split across two
                    ' reads is still found. No further reads follow once '|#' appears.
                    If InStr(response, "|#") > 0 Then
                        ' sämtliche Daten wurden empfangen
                        Exit While
                    End If
                End While

                byteSend = Nothing
                NetworkStream.Close()
                NetworkStream = Nothing
                Client.Close()
                Client = Nothing
                EndeDatum = Environment.TickCount And Integer.MaxValue
                ' Dauer changes only after a successful exchange. After a failure it keeps its
                ' previous value (0 on the first attempt), so the Loop Until test does not end the
                ' retries.
                Dauer = EndeDatum - StartDatum
                ErgebnisString = response
            Catch
                ' Only error numbers 57 and 5 are mapped here. Number 5 forces AnzahlVersuche to 3
                ' so that no retry follows. Any other number leaves ErgebnisString as it was, and
                ' the retry test below then decides from that earlier value.
                If Err.Number = 57 Then
                    ErgebnisString = "COMFEHLER"
                    GlobalCommError = "Kasse ist beschäftigt"
                End If
                If Err.Number = 5 Then
                    ErgebnisString = "COMFEHLER"
                    GlobalCommError = "Kasse ist nicht erreichbar"
                    AnzahlVersuche = 3
                End If
            End Try
            ' A retry happens only when the attempt ended in 'COMFEHLER', ZweimalVersuchen is set,
            ' and fewer than three attempts have run. Example with error 57 every time: attempts 1
            ' and 2 each wait and retry, and attempt 3 exits.
            If ErgebnisString = "COMFEHLER" And ProgrammSettings.ZweimalVersuchen And AnzahlVersuche < 3 Then
                warte(1)
            Else
                Exit Do
            End If
        Loop Until Dauer >= 10000
        ' Stores the tick count at the moment the exchange finished, masked the same way as
        ' StartDatum, in a module-level value shared with other code.
        LetzteCommunikationStartMS = Environment.TickCount And Integer.MaxValue
        Return ErgebnisString
    End Function

    '=========================================================================================
    ' übermittelt eine Meldung zur Kasse und gibt das Ergebnis zurück
    Public Function TCPSenden(ByVal message As String) As String
        ' Returns the raw reply, including the '|#' terminator, or 'COMFEHLER' with the reason in
        ' GlobalCommError. The host is resolved once per call. Each attempt then opens a fresh
        ' connection with a timeout, writes the frame, reads the reply and closes the connection.
        ' Every request function below goes through this method.
        Dim ErgebnisString As String = ""
        Dim AnzahlVersuche As Integer = 0

        Dim server As Net.IPAddress
        Dim hi As Net.IPHostEntry
        Dim port As Integer

        Dim tcpsender As cliConnector
        Dim Client As TcpClient
        Dim ziel As IPEndPoint
        Dim byteSend As Byte()
        Dim byteReceive As Byte()
        Dim response As String
        Dim NetworkStream As NetworkStream
        Dim Xlaenge As Integer
        Dim Dauer As Integer = 0
        Dim timeoutMS As Integer
        Dim StartDatum As Integer = 0
        Dim EndeDatum As Integer = 0

        '***********************************************
        'IP anhand des Namens ermitteln
        Try
            ' Name resolution happens once per call, outside the retry loop, so a resolution
            ' failure returns at once and is never retried.
            hi = System.Net.Dns.GetHostEntry(ProgrammSettings.Serveradresse)
        Catch
            ErgebnisString = "COMFEHLER"
            GlobalCommError = "Zielhost '" & ProgrammSettings.Serveradresse & "' nicht erreichbar"
            ' When BestehtNetzwerkVerbindung reports no connection, the host message is replaced,
            ' not extended, by the connection message. That message starts with a line break.
            If Not BestehtNetzwerkVerbindung() Then
                ErgebnisString = "COMFEHLER"
                GlobalCommError = vbNewLine & "WLAN-Verbindung nicht verfügbar!"
            End If
            Return ErgebnisString
        End Try
        'Version DNS
        server = hi.AddressList(0)
        ' Only the first resolved address is used. Other entries of AddressList are never tried,
        ' even if the connection to the first one fails.
        ziel = New IPEndPoint(server, ProgrammSettings.Portnummer)

        'Der Service erwartet einen Wert zwischen 1000 und 15000 Millisekunden
        If ProgrammSettings.TCPTimeout < 1 Or ProgrammSettings.TCPTimeout > 15 Then ProgrammSettings.TCPTimeout = 3
        ' TCPTimeout is in seconds and is clamped before use. Values outside 1 to 15 are written
        ' back to ProgrammSettings as 3: for example, 20 becomes 3, giving timeoutMS 3000. The
        ' same value bounds the connect and the Loop Until test.
        timeoutMS = (ProgrammSettings.TCPTimeout * 1000)

        GlobalCommError = ""
        Do
            AnzahlVersuche = AnzahlVersuche + 1
            Try
                StartDatum = Environment.TickCount And Integer.MaxValue

                ' Creates a placeholder client so that Client is never Nothing if the connect call
                ' below throws.
                Client = New TcpClient

                'Verbindung herstellen, timeoutMS: Timeout in Millisekunden
                Try
                    ' cliConnector.Connect receives the endpoint and the timeout and returns the
                    ' client to use. If it returns a different instance, the placeholder is closed
                    ' before being replaced.
                    Dim cli As cliConnector = New cliConnector
                    Dim Verbunden As TcpClient = cli.Connect(ziel, timeoutMS)
                    If Verbunden IsNot Client Then Client.Close()
                    Client = Verbunden
                Catch ex As Exception
                End Try


                ' A connect failure is swallowed above. It shows up here instead: GetStream on the
                ' unconnected placeholder throws, and the outer Catch handles it.
                byteSend = System.Text.Encoding.GetEncoding(1252).GetBytes(message)
                NetworkStream = Client.GetStream
                NetworkStream.Write(byteSend, 0, byteSend.Length)
                response = String.Empty

                Dim Dataread As Integer = 0

                While (NetworkStream.CanRead)
                    ' The upper bound (size - 1) + 1 equals size, so the buffer holds
                    ' ReceiveBufferSize + 1 bytes. Read requests at most ReceiveBufferSize of
                    ' them.
                    byteReceive = New Byte((Client.ReceiveBufferSize - 1) + 1) {}
                    Dataread = NetworkStream.Read(byteReceive, 0, Client.ReceiveBufferSize)
                    If Dataread = 0 Then Exit While
                    response += System.Text.Encoding.GetEncoding(1252).GetString(byteReceive, 0, Dataread)
                    ' The terminator is searched in the whole accumulated string, so a '|#' split
                    ' across two reads still ends the loop.
                    If InStr(response, "|#") > 0 Then
                        ' sämtliche Daten wurden empfangen
                        Exit While
                    End If
                End While

                byteReceive = Nothing
                NetworkStream.Close()
                NetworkStream = Nothing
                Client.Close()
                Client = Nothing
                EndeDatum = Environment.TickCount And Integer.MaxValue
                Dauer = EndeDatum - StartDatum
                ErgebnisString = response
            Catch
                ' Err.Number converts the caught exception into a VB error number. Number 57 still
                ' allows a retry. Number 5 and every other number set AnzahlVersuche to 3, so only
                ' error 57 can lead to another attempt. Unknown errors put the number and
                ' description into GlobalCommError.
                Xlaenge = Err.Number
                If Xlaenge = 57 Then
                    ErgebnisString = "COMFEHLER"
                    GlobalCommError = "Kasse ist beschäftigt"
                ElseIf Xlaenge = 5 Then
                    ErgebnisString = "COMFEHLER"
                    GlobalCommError = "Kasse ist nicht erreichbar"
                    AnzahlVersuche = 3
                Else
                    ErgebnisString = "COMFEHLER"
                    GlobalCommError = "unbehandelter Kommunikationsfehler Nr.: " & Err.Number.ToString & " " & Err.Description.ToString
                    AnzahlVersuche = 3
                End If
                ' This cleanup runs after every failure, so the stream and client of a failed
                ' attempt are closed before the next attempt or the return.
                If NetworkStream IsNot Nothing Then NetworkStream.Close()
                NetworkStream = Nothing
                If Client IsNot Nothing Then Client.Close()
                Client = Nothing
            End Try
            ' Example with TCPTimeout 3 and error 57 on every try: three attempts separated by
            ' warte(1), about 0.864 s each. The call then returns 'COMFEHLER' with 'Kasse ist
            ' beschäftigt' in GlobalCommError.
            If ErgebnisString = "COMFEHLER" And ProgrammSettings.ZweimalVersuchen And AnzahlVersuche < 3 Then
                warte(1)
            Else
                Exit Do
            End If
        Loop Until Dauer >= timeoutMS
        ' Set on both success and failure after the loop. The early return for a name-resolution
        ' failure skips this line.
        LetzteCommunikationStartMS = Environment.TickCount And Integer.MaxValue
        Return ErgebnisString
    End Function

    '=======================================================================================================
    '=======================================================================================================
    '=======================================================================================================
    '=======================================================================================================
    '=======================================================================================================

    Public Sub ResizeControls(ByVal Fenster As System.Windows.Forms.Form, ByVal DefaultX As Integer, ByVal DefaultY As Integer)
        ' Scales the position and size of a form's controls from the design size DefaultX by
        ' DefaultY to the actual size, once per form. Forms are told apart only by their Tag.
        ' After scaling, the Tag is recorded in the 100 slots of FensterTag, so a later call for a
        ' form with the same Tag returns without changes.
        Dim Hoehe As Double
        Dim Breite As Double
        Dim oben As Double
        Dim links As Double
        Dim Multiplikator_Breite As Double
        Dim Multiplikator_Hoehe As Double
        Dim Element As Control
        Dim Element2 As Control
        Dim Schleife As Integer
        Dim Schleifex As Integer

        Dim bereitsSkaliert As Boolean = False


        ' Checks all 100 slots for this form's Tag. A match means the layout was already scaled,
        ' and scaling it again would multiply the factors a second time.
        For Schleife = 1 To 100
            If FensterTag(Schleife) = Fenster.Tag Then
                bereitsSkaliert = True
                Exit For
            End If
        Next

        If bereitsSkaliert Then Exit Sub

        ' Example: a form 480 wide, designed at 240, gives Multiplikator_Breite 2. A control at
        ' Left 10 with Width 50 then moves to Left 20 with Width 100.
        Multiplikator_Breite = Fenster.Width / DefaultX
        Multiplikator_Hoehe = Fenster.Height / DefaultY

        ' A nonzero Global_Width or Global_Height replaces the form's own size as the target for
        ' that axis.
        If Global_Width <> 0 Then Multiplikator_Breite = Global_Width / DefaultX
        If Global_Height <> 0 Then Multiplikator_Hoehe = Global_Height / DefaultY

        For Each Element In Fenster.Controls

            ' A Tag of '-' keeps a control at its design position and size. The same rule applies
            ' to Panel children below.
            If Element.Tag <> "-" Then
                links = Element.Left
                oben = Element.Top
                Breite = Element.Width
                Hoehe = Element.Height
                ' The Double products are assigned to Integer properties with VB's
                ' round-half-to-even rule. For example, 15 * 1.5 = 22.5 becomes 22, while 23.5
                ' becomes 24.
                Element.Left = links * Multiplikator_Breite
                Element.Top = oben * Multiplikator_Hoehe
                Element.Width = Breite * Multiplikator_Breite
                Element.Height = Hoehe * Multiplikator_Hoehe
                ' These types skip the child handling. Only Panel children are visited, and only
                ' one level deep, so controls inside any other container, or inside a panel nested
                ' in a panel, keep their design layout.
                If TypeOf Element Is TextBox Then Continue For
                If TypeOf Element Is Button Then Continue For
                If TypeOf Element Is PictureBox Then Continue For
                If TypeOf Element Is Label Then Continue For
                If TypeOf Element Is Panel Then
                    ' Panel children use the same factors. Their coordinates are relative to the
                    ' Panel, which was scaled just above.
                    For Each Element2 In Element.Controls
                        If Element2.Tag <> "-" Then
                            links = Element2.Left
                            oben = Element2.Top
                            Breite = Element2.Width
                            Hoehe = Element2.Height
                            Element2.Left = links * Multiplikator_Breite
                            Element2.Top = oben * Multiplikator_Hoehe
                            Element2.Width = Breite * Multiplikator_Breite
                            Element2.Height = Hoehe * Multiplikator_Hoehe
                        End If
                    Next
                End If
            End If
        Next

        ' The form's Tag goes into the first empty slot. When all 100 slots are taken, the form is
        ' not recorded and would be scaled again on its next call.
        For Schleifex = 1 To 100
            If FensterTag(Schleifex) = "" Then
                FensterTag(Schleifex) = Fenster.Tag
                Exit For
            End If
        Next

    End Sub

    'Liefert die empfangenen Werte Fehlermeldung,OK,VALUE,DEVICEID,CMD,User,Usernamen,SB-Nummer,Tischnummer,Daten
    '5.4.2003
    Public Function ErmittlePDAFehlermeldung(ByVal Zeichenkette As String) As String
        ' Returns the text between 'ERROR=' and the next '|', or '' when the key is absent.
        ' Example: '#x|ERROR=Busy|#' yields 'Busy'. A non-empty result is what every request
        ' function treats as a rejected request.
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""

        StelleGefunden = Zeichenkette.IndexOf("ERROR=")
        ' The key must be followed by a '|'. Otherwise IndexOf returns -1 and Substring throws
        ' ArgumentOutOfRangeException. The same precondition holds for every extractor below
        ' except ErmittlePDAData.
        If StelleGefunden > 0 Then
            weitereZeichenkette = Zeichenkette.Substring(StelleGefunden + 6)
            StelleGefunden = weitereZeichenkette.IndexOf("|")
            ' Assigning to the function name sets the return value, so this branch reaches End
            ' Function and returns the extracted text.
            ErmittlePDAFehlermeldung = weitereZeichenkette.Substring(0, StelleGefunden)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns True when 'OK' occurs anywhere after the first character of the reply, including
    ''' inside another key or value. No field structure is checked.
    ''' </summary>
    Public Function ErmittlePDAOK(ByVal Zeichenkette As String) As Boolean
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""

        StelleGefunden = Zeichenkette.IndexOf("OK")
        If StelleGefunden > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The Substring result is converted to Integer implicitly, so non-numeric text throws
    ''' InvalidCastException, and an absent key yields 0. IndexOf returns the first match, and
    ''' 'TABLE=' also occurs inside 'DESTTABLE=' and 'SUBTABLE=': for '|DESTTABLE=7|TABLE=3|' the
    ''' result is 7.
    ''' </summary>
    Public Function ErmittlePDATable(ByVal Zeichenkette As String) As Integer
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""

        StelleGefunden = Zeichenkette.IndexOf("TABLE=")
        If StelleGefunden > 0 Then
            weitereZeichenkette = Zeichenkette.Substring(StelleGefunden + 6)
            StelleGefunden = weitereZeichenkette.IndexOf("|")
            Return weitereZeichenkette.Substring(0, StelleGefunden)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Uses the same scan for 'DESTTABLE=', skipping its 10 characters. Returns 0 when the key is
    ''' absent; non-numeric text throws on the implicit conversion.
    ''' </summary>
    Public Function ErmittlePDADestinationTable(ByVal Zeichenkette As String) As Integer
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""

        StelleGefunden = Zeichenkette.IndexOf("DESTTABLE=")
        If StelleGefunden > 0 Then
            weitereZeichenkette = Zeichenkette.Substring(StelleGefunden + 10)
            StelleGefunden = weitereZeichenkette.IndexOf("|")
            Return weitereZeichenkette.Substring(0, StelleGefunden)
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Uses the same pattern for 'PRINTER=' (8 characters). EmpfangeneDatenAufteilen does not call
    ''' this function, so PRINTER values do not reach Empfangsdaten through it.
    ''' </summary>
    Public Function ErmittlePDAPrinter(ByVal Zeichenkette As String) As Integer
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""

        StelleGefunden = Zeichenkette.IndexOf("PRINTER=")
        If StelleGefunden > 0 Then
            weitereZeichenkette = Zeichenkette.Substring(StelleGefunden + 8)
            StelleGefunden = weitereZeichenkette.IndexOf("|")
            Return weitereZeichenkette.Substring(0, StelleGefunden)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' 'USER=' does not occur inside 'USERNAME=', since 'N' follows 'USER' there, so the two keys
    ''' do not collide. The result is converted to Integer and is 0 when the key is absent.
    ''' </summary>
    Public Function ErmittlePDAUser(ByVal Zeichenkette As String) As Integer
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""

        StelleGefunden = Zeichenkette.IndexOf("USER=")
        If StelleGefunden > 0 Then
            weitereZeichenkette = Zeichenkette.Substring(StelleGefunden + 5)
            StelleGefunden = weitereZeichenkette.IndexOf("|")
            Return weitereZeichenkette.Substring(0, StelleGefunden)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Skips the key by its Length, 9 characters, instead of a literal count. The value is returned
    ''' as text, without conversion.
    ''' </summary>
    Public Function ErmittlePDAUsername(ByVal Zeichenkette As String) As String
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""

        StelleGefunden = Zeichenkette.IndexOf("USERNAME=")
        If StelleGefunden > 0 Then
            weitereZeichenkette = Zeichenkette.Substring(StelleGefunden + "USERNAME=".Length)
            StelleGefunden = weitereZeichenkette.IndexOf("|")
            Return weitereZeichenkette.Substring(0, StelleGefunden)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the command name after 'CMD_' with no '=' involved. For example, 'CMD_GETTABLELIST|'
    ''' yields 'GETTABLELIST'.
    ''' </summary>
    Public Function ErmittlePDACommand(ByVal Zeichenkette As String) As String
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""
        StelleGefunden = Zeichenkette.IndexOf("CMD_")
        If StelleGefunden > 0 Then
            weitereZeichenkette = Zeichenkette.Substring(StelleGefunden + 4)
            StelleGefunden = weitereZeichenkette.IndexOf("|")
            Return weitereZeichenkette.Substring(0, StelleGefunden)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the raw text after 'VALUE=' up to the next '|'. Callers such as GetLagerStand,
    ''' GetRooms and LoadArtikelTCP interpret it.
    ''' </summary>
    Public Function ErmittlePDAValue(ByVal Zeichenkette As String) As String
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""
        StelleGefunden = Zeichenkette.IndexOf("VALUE=")
        If StelleGefunden > 0 Then
            weitereZeichenkette = Zeichenkette.Substring(StelleGefunden + 6)
            StelleGefunden = weitereZeichenkette.IndexOf("|")
            Return weitereZeichenkette.Substring(0, StelleGefunden)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Skips the 16 characters of 'PAYMENT_METHODE='. The text is converted to Integer implicitly
    ''' and is 0 when the key is absent.
    ''' </summary>
    Public Function ErmittlePDAPaymentMehtode(ByVal Zeichenkette As String) As Integer
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""
        StelleGefunden = Zeichenkette.IndexOf("PAYMENT_METHODE=")
        If StelleGefunden > 0 Then
            weitereZeichenkette = Zeichenkette.Substring(StelleGefunden + 16)
            StelleGefunden = weitereZeichenkette.IndexOf("|")
            Return weitereZeichenkette.Substring(0, StelleGefunden)
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Skips the 9 characters of 'DEVICEID=' and returns the text as it stands.
    ''' </summary>
    Public Function ErmittlePDAID(ByVal Zeichenkette As String) As String
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""
        StelleGefunden = Zeichenkette.IndexOf("DEVICEID=")
        If StelleGefunden > 0 Then
            weitereZeichenkette = Zeichenkette.Substring(StelleGefunden + 9)
            StelleGefunden = weitereZeichenkette.IndexOf("|")
            Return weitereZeichenkette.Substring(0, StelleGefunden)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' DATA runs up to '|#', not '|', so it may contain '|' and any number of tab-separated fields.
    ''' It is '' when either the key or the terminator is missing, and an empty DATA makes each
    ''' loader's loop run zero times.
    ''' </summary>
    Public Function ErmittlePDAData(ByVal Zeichenkette As String) As String
        Dim StelleGefunden As Integer = 0
        Dim weitereZeichenkette As String = ""
        StelleGefunden = Zeichenkette.IndexOf("DATA=")
        If StelleGefunden > 0 Then
            weitereZeichenkette = Zeichenkette.Substring(StelleGefunden + 5)
            StelleGefunden = weitereZeichenkette.IndexOf("|#")
            If StelleGefunden < 0 Then
                Return ""
            Else
                Return weitereZeichenkette.Substring(0, StelleGefunden)
            End If
        Else
            Return ""
        End If
    End Function


    'Diese Prozedur splittet die Empfangsdaten nach Inhalten auf und speichert das Ergebnis im globalen Structure Empfangsdaten
    Public Sub EmpfangeneDatenAufteilen(ByVal EmpfangsInhalt As String)

        ' Resets the fields first so that a key missing from this reply cannot leave a value from
        ' the previous reply. IstOk is not reset here but is always overwritten below. Each
        ' extractor then scans the whole reply independently, so the order of the calls below does
        ' not matter.
        Empfangsdaten.Fehlermeldung = ""
        Empfangsdaten.DEVICEID = ""
        Empfangsdaten.PAYMENT_METHODE = ""
        Empfangsdaten.VALUE = ""
        Empfangsdaten.CMD = ""
        Empfangsdaten.USER = 0
        Empfangsdaten.USERNAME = ""
        Empfangsdaten.DESTTABLE = 0
        Empfangsdaten.TABLE = 0
        Empfangsdaten.DATA = ""

        Empfangsdaten.Fehlermeldung = ErmittlePDAFehlermeldung(EmpfangsInhalt)
        Empfangsdaten.IstOk = ErmittlePDAOK(EmpfangsInhalt)
        Empfangsdaten.DEVICEID = ErmittlePDAID(EmpfangsInhalt)
        Empfangsdaten.PAYMENT_METHODE = ErmittlePDAPaymentMehtode(EmpfangsInhalt)
        Empfangsdaten.VALUE = ErmittlePDAValue(EmpfangsInhalt)
        Empfangsdaten.CMD = ErmittlePDACommand(EmpfangsInhalt)
        Empfangsdaten.USER = ErmittlePDAUser(EmpfangsInhalt)
        Empfangsdaten.USERNAME = ErmittlePDAUsername(EmpfangsInhalt)
        Empfangsdaten.DESTTABLE = ErmittlePDADestinationTable(EmpfangsInhalt)
        Empfangsdaten.TABLE = ErmittlePDATable(EmpfangsInhalt)
        Empfangsdaten.DATA = ErmittlePDAData(EmpfangsInhalt)


    End Sub

    ''' <summary>
    ''' Fills the global PDABediener from XML whose root element is BedienerStructure, with one
    ''' child element per field. Every element is required: a missing one makes SelectSingleNode
    ''' return Nothing, the InnerText access then throws, and PDABediener is left partly updated.
    ''' Booleans must read 'True' or 'False' in any case, and integers must parse as Int32.
    ''' </summary>
    Public Sub HoleBedienerInfosAusXMLDaten(ByVal Daten As String)
        Dim XMLDoc As New XmlDocument

        ' With no resolver, external DTDs or entities referenced in Daten are not fetched while
        ' the document loads.
        XMLDoc.XmlResolver = Nothing
        XMLDoc.LoadXml(Daten)

        PDABediener.Name = XMLDoc.SelectSingleNode("/BedienerStructure/Name").InnerText
        PDABediener.Benutzer_ID = Int32.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/Benutzer_ID").InnerText)
        PDABediener.gesperrt = Boolean.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/gesperrt").InnerText)
        PDABediener.ManagerRecht = Boolean.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/ManagerRecht").InnerText)
        PDABediener.StornoRecht = Boolean.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/StornoRecht").InnerText)
        PDABediener.PreisAenderungsRecht = Boolean.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/PreisAenderungsRecht").InnerText)
        PDABediener.AlleTischnummernRecht = Boolean.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/AlleTischnummernRecht").InnerText)
        PDABediener.Revierzwang = Boolean.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/Revierzwang").InnerText)
        PDABediener.RevierzwangVonTisch = Int32.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/RevierzwangVonTisch").InnerText)
        PDABediener.RevierzwangBisTisch = Int32.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/RevierzwangBisTisch").InnerText)
        PDABediener.Sonderberechtigung1 = Boolean.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/Sonderberechtigung1").InnerText)
        PDABediener.Sonderberechtigung2 = Boolean.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/Sonderberechtigung2").InnerText)
        PDABediener.Sonderberechtigung3 = Boolean.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/Sonderberechtigung3").InnerText)
        PDABediener.SofortstornoVerbieten = Boolean.Parse(XMLDoc.SelectSingleNode("/BedienerStructure/SofortstornoVerbieten").InnerText)

        XMLDoc = Nothing
        Return

    End Sub


    '16.04.2004
    '********************************************
    Public Function LadeAlleTischeTCP() As String

        ' Requests the full table list (VALUE=ALL) and refreshes Tischliste. Returns '' on
        ' success, GlobalCommError on a transport failure, or the server's ERROR text.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Schleife As Integer
        Dim TischNummer As Integer
        Dim LokalSchritt As Integer = 0

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETTABLELIST|USER=" & PDABediener.Benutzer_ID.ToString & "|VALUE=ALL|#")

        ' 'COMFEHLER' is the sentinel TCPSenden returns on failure. The reason is already in
        ' GlobalCommError, so it is passed on unchanged.
        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        ' A non-empty ERROR field means the request was rejected. Both early returns leave
        ' Tischliste untouched.
        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If


        'Lesen der Daten Tischnummer,Bediener,Summe,Name,belegt,sichtbar
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        'Liste einlesen
        MaxTischAnzahlLoaded = 0
        ' Before reading, Bediener, Summe and belegt are cleared for table numbers 1 to 2000, so
        ' tables missing from the reply appear free. Name and sichtbar keep their old values
        ' unless the reply overwrites them.
        For Schleife = 1 To 2000
            Tischliste(Schleife).Bediener = 0
            Tischliste(Schleife).Summe = 0.0
            Tischliste(Schleife).belegt = False
        Next

        ' DATA is a flat tab-separated list with six fields per table: number, Bediener, Summe,
        ' Name, belegt, sichtbar. The bound Length - 6 ignores a trailing partial record. Two
        ' records with a trailing tab split into 13 elements, so LokalSchritt takes 0 and 6. An
        ' empty DATA splits into one element, and the loop does not run.
        For LokalSchritt = 0 To gesendeteDaten.Length - 6 - 0 Step 6
            ' The table number is converted implicitly and used directly as the index, so it must
            ' lie within Tischliste's bounds.
            TischNummer = gesendeteDaten(LokalSchritt)

            'Load Values
            Tischliste(TischNummer).Bediener = Integer.Parse(gesendeteDaten(LokalSchritt + 1).Replace(vbTab, ""))
            ' Double.Parse uses the current culture's decimal separator, and Boolean.Parse needs
            ' 'True' or 'False'. A malformed field throws, which aborts the rest of the list and
            ' leaves earlier entries already updated.
            Tischliste(TischNummer).Summe = Double.Parse(gesendeteDaten(LokalSchritt + 2).Replace(vbTab, ""))
            Tischliste(TischNummer).Name = gesendeteDaten(LokalSchritt + 3).Replace(vbTab, "")
            Tischliste(TischNummer).belegt = Boolean.Parse(gesendeteDaten(LokalSchritt + 4).Replace(vbTab, ""))
            Tischliste(TischNummer).sichtbar = Boolean.Parse(gesendeteDaten(LokalSchritt + 5).Replace(vbTab, ""))
            ' Counts the records received, not the highest table number. Tables 5 and 12 give 2.
            MaxTischAnzahlLoaded = MaxTischAnzahlLoaded + 1
        Next
        Return ""

    End Function


    '16.04.2004
    '********************************************
    Public Function LadeAlleTischNamenTCP() As String
        ' Sends the same request with VALUE=NAME. Unlike LadeAlleTischeTCP, it clears only Name
        ' beforehand, while the loop still overwrites all six fields of each table it receives.
        Dim NamenString As String = ""
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Schleife As Integer
        Dim TischNummer As Integer
        Dim LokalSchritt As Integer = 0

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETTABLELIST|USER=" & PDABediener.Benutzer_ID.ToString & "|VALUE=NAME|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        'Liste einlesen
        For Schleife = 1 To 2000
            Tischliste(Schleife).Name = ""
        Next

        MaxTischAnzahlLoaded = 0

        ' Uses the same six-field record layout and the same bound rule as LadeAlleTischeTCP.
        For LokalSchritt = 0 To gesendeteDaten.Length - 6 - 0 Step 6
            TischNummer = gesendeteDaten(LokalSchritt)
            'Load Values
            Tischliste(TischNummer).Bediener = Integer.Parse(gesendeteDaten(LokalSchritt + 1).Replace(vbTab, ""))
            Tischliste(TischNummer).Summe = Double.Parse(gesendeteDaten(LokalSchritt + 2).Replace(vbTab, ""))
            Tischliste(TischNummer).Name = gesendeteDaten(LokalSchritt + 3).Replace(vbTab, "")
            Tischliste(TischNummer).belegt = Boolean.Parse(gesendeteDaten(LokalSchritt + 4).Replace(vbTab, ""))
            Tischliste(TischNummer).sichtbar = Boolean.Parse(gesendeteDaten(LokalSchritt + 5).Replace(vbTab, ""))
            MaxTischAnzahlLoaded = MaxTischAnzahlLoaded + 1
        Next

        Return ""
    End Function


    ''' <summary>
    ''' Loads the VALUE=STAMMGAST list into the same Tischliste array, replacing the names of
    ''' whichever table list was loaded before. Clearing and parsing match LadeAlleTischNamenTCP, so
    ''' Bediener, Summe and belegt of tables missing from the reply keep their earlier values.
    ''' </summary>
    Public Function LadeAlleStammgaesteTCP() As String

        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Schleife As Integer
        Dim TischNummer As Integer
        Dim LokalSchritt As Integer = 0

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETTABLELIST|USER=" & PDABediener.Benutzer_ID.ToString & "|VALUE=STAMMGAST|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        'Liste einlesen
        For Schleife = 1 To 2000
            Tischliste(Schleife).Name = ""
        Next
        MaxTischAnzahlLoaded = 0

        For LokalSchritt = 0 To gesendeteDaten.Length - 6 - 0 Step 6
            TischNummer = gesendeteDaten(LokalSchritt)

            'Load Values
            Tischliste(TischNummer).Bediener = Integer.Parse(gesendeteDaten(LokalSchritt + 1).Replace(vbTab, ""))
            Tischliste(TischNummer).Summe = Double.Parse(gesendeteDaten(LokalSchritt + 2).Replace(vbTab, ""))
            Tischliste(TischNummer).Name = gesendeteDaten(LokalSchritt + 3).Replace(vbTab, "")
            Tischliste(TischNummer).belegt = Boolean.Parse(gesendeteDaten(LokalSchritt + 4).Replace(vbTab, ""))
            Tischliste(TischNummer).sichtbar = Boolean.Parse(gesendeteDaten(LokalSchritt + 5).Replace(vbTab, ""))

            MaxTischAnzahlLoaded = MaxTischAnzahlLoaded + 1
        Next

        Return ""

    End Function


    '16.04.2004
    '********************************************
    Public Function LadeEigeneTischeTCP() As String

        ' Sends VALUE=OWN. Like LadeAlleTischeTCP, it clears Bediener, Summe and belegt first, so
        ' only tables in this reply end with a nonzero Bediener or Summe or with belegt set.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Schleife As Integer
        Dim TischNummer As Integer
        Dim LokalSchritt As Integer = 0

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETTABLELIST|USER=" & PDABediener.Benutzer_ID.ToString & "|VALUE=OWN|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        'Lesen der Daten Tischnummer,Bediener,Summe,Name,belegt,sichtbar
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        'Liste einlesen
        For Schleife = 1 To 2000
            ' Clears the three fields for every table number before parsing. Name and sichtbar are
            ' not cleared.
            Tischliste(Schleife).Bediener = 0
            Tischliste(Schleife).Summe = 0.0
            Tischliste(Schleife).belegt = False
        Next
        MaxTischAnzahlLoaded = 0
        For LokalSchritt = 0 To gesendeteDaten.Length - 6 - 0 Step 6
            TischNummer = gesendeteDaten(LokalSchritt)

            'Load Values
            Tischliste(TischNummer).Bediener = Integer.Parse(gesendeteDaten(LokalSchritt + 1).Replace(vbTab, ""))
            Tischliste(TischNummer).Summe = Double.Parse(gesendeteDaten(LokalSchritt + 2).Replace(vbTab, ""))
            Tischliste(TischNummer).Name = gesendeteDaten(LokalSchritt + 3).Replace(vbTab, "")
            Tischliste(TischNummer).belegt = Boolean.Parse(gesendeteDaten(LokalSchritt + 4).Replace(vbTab, ""))
            Tischliste(TischNummer).sichtbar = Boolean.Parse(gesendeteDaten(LokalSchritt + 5).Replace(vbTab, ""))
            MaxTischAnzahlLoaded = MaxTischAnzahlLoaded + 1
        Next

        Return ""
    End Function


    '16.04.2004
    '********************************************
    Public Function LadeBelegteTischeTCP() As String

        ' Sends VALUE=OCCUPIED with the same clearing and the same six-field parsing as
        ' LadeEigeneTischeTCP.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Schleife As Integer
        Dim TischNummer As Integer
        Dim LokalSchritt As Integer = 0

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETTABLELIST|USER=" & PDABediener.Benutzer_ID.ToString & "|VALUE=OCCUPIED|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        'Lesen der Daten Tischnummer,Bediener,Summe,Name,belegt,sichtbar
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)


        'Liste einlesen
        For Schleife = 1 To 2000
            ' Resets occupancy data for table numbers 1 to 2000 before the reply refills the
            ' received tables.
            Tischliste(Schleife).Bediener = 0
            Tischliste(Schleife).Summe = 0.0
            Tischliste(Schleife).belegt = False
        Next
        MaxTischAnzahlLoaded = 0
        For LokalSchritt = 0 To gesendeteDaten.Length - 6 - 0 Step 6
            TischNummer = gesendeteDaten(LokalSchritt)
            'Load Values
            Tischliste(TischNummer).Bediener = Integer.Parse(gesendeteDaten(LokalSchritt + 1).Replace(vbTab, ""))
            Tischliste(TischNummer).Summe = Double.Parse(gesendeteDaten(LokalSchritt + 2).Replace(vbTab, ""))
            Tischliste(TischNummer).Name = gesendeteDaten(LokalSchritt + 3).Replace(vbTab, "")
            Tischliste(TischNummer).belegt = Boolean.Parse(gesendeteDaten(LokalSchritt + 4).Replace(vbTab, ""))
            Tischliste(TischNummer).sichtbar = Boolean.Parse(gesendeteDaten(LokalSchritt + 5).Replace(vbTab, ""))
            MaxTischAnzahlLoaded = MaxTischAnzahlLoaded + 1
        Next

        Return ""
    End Function


    '   Übermittelt einen Befehl zur Kasse, die den Lagerstand des Artikels auslesen und zurücksenden soll
    '   Gibt den Lagerstand als Text zurück, bei einem Fehler die Fehlermeldung
    Public Function GetLagerStand(ByVal ArtNr As String) As String

        ' No USER field is sent. Both success and failure come back as text, so a caller can tell
        ' an error message from a stock value only by its content. An absent VALUE yields ''.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETLAGERSTAND|VALUE=" & ArtNr & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If


        'Wert von Kasse zurückgeben
        Return Empfangsdaten.VALUE
    End Function

    '   Lässt für einen Tisch einen Infobeleg drucken
    Public Function Infobelegdruck(ByVal TiNu As Integer, Optional ByVal EgalObGesperrt As String = "", Optional Untertisch As Integer = -1) As String

        ' Untertisch defaults to -1 and is sent as 'SUBTABLE=-1'. EgalObGesperrt is sent unchanged
        ' as VALUE and is '' by default. Only '' or an error text is returned.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""


        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_INFOPRINT|USER=" & PDABediener.Benutzer_ID.ToString & "|TABLE=" & TiNu.ToString & "|SUBTABLE=" & Untertisch.ToString & "|VALUE=" & EgalObGesperrt & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        Return ""

    End Function

    '   Übermittelt einen Tisch an die Abrechnung
    Public Function Tischabrechnung(ByVal TiNu As Integer, ByVal Zahlungsart As String, Optional ByVal Untertisch As Integer = -1, Optional ByVal Kundennnummer As String = "", Optional ByVal ZimmerBuchungsNummer As String = "", Optional ByVal Prozente As Double = 0.0) As String
        ' Sends CMD_BILLING with table, subtable, payment method, customer and room. VALUE carries
        ' either the percentage or the marker 'SPLITT', chosen from KommtVonSplittFunktion.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim ProzenteAlsString As String

        ' This check runs before any network traffic. Not binds to the comparison first, so the
        ' test reads (Prozente <> 0) And (KommtVonSplittFunktion = 'SPLITT'), which rejects a
        ' percentage in split mode.
        If Not Prozente = 0.0 And KommtVonSplittFunktion = "SPLITT" Then
            Return "Splittfunktion und Zahlarten mit Sonderkonditionen am PDA nicht möglich!"
        End If

        ' ToString uses the current culture: 10 gives '10', and 7.5 gives '7.5' or '7,5'. In split
        ' mode the check above ensures Prozente is 0, and the text is replaced by 'SPLITT'.
        ProzenteAlsString = Prozente.ToString
        If KommtVonSplittFunktion = "SPLITT" Then ProzenteAlsString = "SPLITT"

        'Befehl senden
        BefehlsString = "#" & ProgrammSettings.GeraeteID & "|CMD_BILLING|USER=" & PDABediener.Benutzer_ID.ToString & "|TABLE=" & TiNu.ToString & "|SUBTABLE=" & Untertisch.ToString & "|PAYMENT_METHODE=" & Zahlungsart & "|CUSTOMER=" & Kundennnummer & "|ROOM=" & ZimmerBuchungsNummer & "|VALUE=" & ProzenteAlsString & "|#"
        EmpfangsString = TCPSenden(BefehlsString)

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        Return ""

    End Function

    '17.05.2004
    Public Function EntsperreAlleTische() As String
        ' Sends only the device ID and USER. The reply is checked for an ERROR field and otherwise
        ' ignored.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_UNLOCKALLTABLES|USER=" & PDABediener.Benutzer_ID.ToString & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        Return ""
    End Function

    '   Sperrt bzw. entsperrt einen Tisch
    Public Function SperreTisch(ByVal TiNu As Integer, ByVal Sperre As String) As String
        ' Sperre is sent unchanged as VALUE and is not checked here. The same command serves both
        ' directions.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_LOCKTABLE|USER=" & PDABediener.Benutzer_ID.ToString & "|TABLE=" & TiNu.ToString & "|VALUE=" & Sperre & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If
        Return ""
    End Function

    Public Function Opentable(ByVal TiNu As Integer) As String
        ' Sends CMD_OPENTABLE and, on success, replaces TischArtikelListe with the items in the
        ' reply. The ReDim clears every line, so items of a previously opened table do not remain.
        Dim gesendeteDaten() As String

        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim LokalSchritt As Integer = 0
        Dim ArtikelNumrtStringIndex As Integer

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_OPENTABLE|USER=" & PDABediener.Benutzer_ID.ToString & "|TABLE=" & TiNu.ToString & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        'Loeschen der Tischartikelliste
        ReDim TischArtikelListe(1000)

        'Tischartikelliste Lesen 
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        'Liste einlesen
        MaxArtikelAufTischLoaded = 0

        ' Records have 18 fields. The first is the line index into TischArtikelListe, followed by
        ' Artikelnummer through Normalpreis in the order read below. The index must not exceed the
        ' upper bound of 1000 set by the ReDim.
        For LokalSchritt = 0 To gesendeteDaten.Length - 18 - 0 Step 18
            ' The index text is converted to Integer implicitly, so lines keep the positions the
            ' server assigns and may leave gaps.
            ArtikelNumrtStringIndex = gesendeteDaten(LokalSchritt)
            TischArtikelListe(ArtikelNumrtStringIndex).Artikelnummer = gesendeteDaten(LokalSchritt + 1).Replace(vbTab, "")
            TischArtikelListe(ArtikelNumrtStringIndex).Bezeichnung = gesendeteDaten(LokalSchritt + 2).Replace(vbTab, "")
            TischArtikelListe(ArtikelNumrtStringIndex).Zusatztext = gesendeteDaten(LokalSchritt + 3).Replace(vbTab, "")

            TischArtikelListe(ArtikelNumrtStringIndex).Preis = Double.Parse(gesendeteDaten(LokalSchritt + 4).Replace(vbTab, ""))
            TischArtikelListe(ArtikelNumrtStringIndex).Menge = Double.Parse(gesendeteDaten(LokalSchritt + 5).Replace(vbTab, ""))
            TischArtikelListe(ArtikelNumrtStringIndex).Artikelgruppe = gesendeteDaten(LokalSchritt + 6).Replace(vbTab, "")
            TischArtikelListe(ArtikelNumrtStringIndex).InterneID = Integer.Parse(gesendeteDaten(LokalSchritt + 7).Replace(vbTab, ""))
            TischArtikelListe(ArtikelNumrtStringIndex).InterneSubID = Integer.Parse(gesendeteDaten(LokalSchritt + 8).Replace(vbTab, ""))
            TischArtikelListe(ArtikelNumrtStringIndex).Speisenfolge = gesendeteDaten(LokalSchritt + 9).Replace(vbTab, "")
            TischArtikelListe(ArtikelNumrtStringIndex).Steuer = Double.Parse(gesendeteDaten(LokalSchritt + 10).Replace(vbTab, ""))

            TischArtikelListe(ArtikelNumrtStringIndex).Untertisch = Integer.Parse(gesendeteDaten(LokalSchritt + 11).Replace(vbTab, ""))
            TischArtikelListe(ArtikelNumrtStringIndex).MengeSchonGebucht = Double.Parse(gesendeteDaten(LokalSchritt + 12).Replace(vbTab, ""))
            TischArtikelListe(ArtikelNumrtStringIndex).Drucker1 = gesendeteDaten(LokalSchritt + 13).Replace(vbTab, "")
            TischArtikelListe(ArtikelNumrtStringIndex).Drucker2 = gesendeteDaten(LokalSchritt + 14).Replace(vbTab, "")
            TischArtikelListe(ArtikelNumrtStringIndex).IstNormalInfoartikel = Boolean.Parse(gesendeteDaten(LokalSchritt + 15).Replace(vbTab, ""))
            TischArtikelListe(ArtikelNumrtStringIndex).Modifyer = Boolean.Parse(gesendeteDaten(LokalSchritt + 16).Replace(vbTab, ""))
            TischArtikelListe(ArtikelNumrtStringIndex).Normalpreis = Double.Parse(gesendeteDaten(LokalSchritt + 17).Replace(vbTab, ""))
            ' Ends as the highest index seen, not as a count: indices 3, 7 and 5 give 7.
            If ArtikelNumrtStringIndex > MaxArtikelAufTischLoaded Then MaxArtikelAufTischLoaded = ArtikelNumrtStringIndex
        Next
        Return ""
    End Function

    Public Function SendTable(ByVal TiNu As Integer) As String
        ' Serializes TischArtikelListe and sends it with CMD_SENDTABLE. When
        ' ArtikelKumuliertSenden is set (LadeSettingsTCP reads it), matching lines are merged
        ' first. The merge changes TischArtikelListe itself, so the local list keeps the merged
        ' state after the call, whether sending succeeds or not.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim DataString As String
        Dim Schleife As Integer
        Dim Schleife2 As Integer

        Dim MaxVon As Integer
        Dim MaxBis As Integer
        Dim MaxVon2 As Integer
        Dim MaxBis2 As Integer

        If ArtikelKumuliertSenden Then
            ' Pairwise merge over 0 to MaxArtikelEintraege. A later line MaxVon2 is folded into
            ' MaxVon when article number, subtable, price, name, tax, extra text and course all
            ' match, neither line is a modifier, both InterneSubID are -1, and MaxVon is not fully
            ' booked (MengeSchonGebucht differs from Menge).
            For MaxVon = 0 To MaxArtikelEintraege
                If Not TischArtikelListe(MaxVon).Artikelnummer = "" Then
                    For MaxVon2 = MaxVon + 1 To MaxArtikelEintraege
                        If TischArtikelListe(MaxVon).Artikelnummer = TischArtikelListe(MaxVon2).Artikelnummer And _
                            TischArtikelListe(MaxVon).Untertisch = TischArtikelListe(MaxVon2).Untertisch And _
                            TischArtikelListe(MaxVon).Preis = TischArtikelListe(MaxVon2).Preis And _
                            TischArtikelListe(MaxVon).Bezeichnung = TischArtikelListe(MaxVon2).Bezeichnung And _
                            TischArtikelListe(MaxVon).Steuer = TischArtikelListe(MaxVon2).Steuer And _
                            TischArtikelListe(MaxVon).Zusatztext = TischArtikelListe(MaxVon2).Zusatztext And _
                            TischArtikelListe(MaxVon).Speisenfolge = TischArtikelListe(MaxVon2).Speisenfolge And _
                            TischArtikelListe(MaxVon).Modifyer = False And _
                            TischArtikelListe(MaxVon2).Modifyer = False And _
                            TischArtikelListe(MaxVon2).InterneSubID = -1 And _
                            TischArtikelListe(MaxVon).InterneSubID = -1 And _
                            Not TischArtikelListe(MaxVon).MengeSchonGebucht = TischArtikelListe(MaxVon).Menge _
                        Then
                            'diese beiden Artikel sind zusammenrechenbar!
                            TischArtikelListe(MaxVon).Menge = TischArtikelListe(MaxVon).Menge + TischArtikelListe(MaxVon2).Menge
                            TischArtikelListe(MaxVon).MengeSchonGebucht = TischArtikelListe(MaxVon).MengeSchonGebucht + TischArtikelListe(MaxVon2).MengeSchonGebucht
                            ' LoescheZeile blanks Artikelnummer and sets InterneSubID to 0, so a
                            ' cleared line can never match again. Its empty Bezeichnung keeps it
                            ' out of the data sent below.
                            LoescheZeile(MaxVon2)
                        End If
                    Next
                End If
            Next
        End If
        '------------------------------------

        DataString = ""

        ' Sends indices 1 to MaxArtikelAufTischEver, and only lines with a Bezeichnung. Index 0
        ' takes part in the merge but is never serialized. Each line becomes 19 tab-terminated
        ' fields: the index, the 17 fields Opentable reads, and HandschriftlichBildName as an
        ' extra last field.
        For Schleife = 1 To MaxArtikelAufTischEver
            If TischArtikelListe(Schleife).Bezeichnung <> "" Then
                ' Booleans serialize as 'True' or 'False', and numbers use ToString in the current
                ' culture. These are the same forms the loaders in this module parse with
                ' Boolean.Parse and Double.Parse.
                DataString = DataString & Schleife.ToString & vbTab & TischArtikelListe(Schleife).Artikelnummer & vbTab & TischArtikelListe(Schleife).Bezeichnung & vbTab & TischArtikelListe(Schleife).Zusatztext & vbTab & TischArtikelListe(Schleife).Preis.ToString & vbTab & TischArtikelListe(Schleife).Menge.ToString & vbTab & TischArtikelListe(Schleife).Artikelgruppe & vbTab & TischArtikelListe(Schleife).InterneID.ToString & vbTab & TischArtikelListe(Schleife).InterneSubID.ToString & vbTab & TischArtikelListe(Schleife).Speisenfolge & vbTab & TischArtikelListe(Schleife).Steuer.ToString & vbTab & TischArtikelListe(Schleife).Untertisch.ToString & vbTab & TischArtikelListe(Schleife).MengeSchonGebucht.ToString & vbTab & TischArtikelListe(Schleife).Drucker1 & vbTab & TischArtikelListe(Schleife).Drucker2 & vbTab & TischArtikelListe(Schleife).IstNormalInfoartikel.ToString & vbTab & TischArtikelListe(Schleife).Modifyer.ToString & vbTab & TischArtikelListe(Schleife).Normalpreis.ToString & vbTab & TischArtikelListe(Schleife).HandschriftlichBildName & vbTab
            End If
        Next

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_SENDTABLE|USER=" & PDABediener.Benutzer_ID.ToString & "|TABLE=" & TiNu.ToString & "|DATA=" & DataString & "|VALUE=" & KommtVonSplittFunktion & "|#")
        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)
        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If
        Return ""

    End Function

    ''' <summary>
    ''' Blanks one line of TischArtikelListe in place. An empty Bezeichnung makes SendTable skip the
    ''' line, and an empty Artikelnummer makes its merge ignore it. Fields such as InterneID,
    ''' Artikelgruppe and the two printers are left as they were.
    ''' </summary>
    Public Sub LoescheZeile(ByVal kk As Integer)
        TischArtikelListe(kk).Artikelnummer = ""
        TischArtikelListe(kk).InterneSubID = 0
        TischArtikelListe(kk).Menge = 0.0
        TischArtikelListe(kk).MengeSchonGebucht = 0.0
        TischArtikelListe(kk).Modifyer = False
        TischArtikelListe(kk).NormalBezeichnung = ""
        TischArtikelListe(kk).Normalpreis = 0.0
        TischArtikelListe(kk).Einkaufspreis = 0.0
        TischArtikelListe(kk).Normalsteuer = 0.0
        TischArtikelListe(kk).Preis = 0.0
        TischArtikelListe(kk).Speisenfolge = ""
        TischArtikelListe(kk).Steuer = 0.0
        TischArtikelListe(kk).Untertisch = 0
        TischArtikelListe(kk).Zusatztext = ""
        TischArtikelListe(kk).Bezeichnung = ""
        TischArtikelListe(kk).BenutzerID = ""
        TischArtikelListe(kk).AngezeigtTemp = False
    End Sub

    '05.05.2004 Funktion zum Laden eines Tischplans
    Public Function LoadTischplan(ByVal Plan As Integer) As String

        ' Requests plan number Plan and rebuilds TischplanElemente from eight-field records: left,
        ' top, width, height, table number, colour, text colour and background description.
        ' Elements are stored at 1, 2, 3 and so on in arrival order and marked Aktiv. The ReDim
        ' leaves every other slot inactive, and more than 200 records would exceed the upper
        ' bound.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Schleife As Integer
        Dim Zeiger As Integer
        Dim LokalSchritt As Integer = 0

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_LOADTABLEPLAN|USER=" & PDABediener.Benutzer_ID.ToString & "|VALUE=" & Plan.ToString & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        'Loeschen der Tischplanelemente
        '+++++++++++++++++++++++++++++++++++++
        ReDim TischplanElemente(200)

        'Tischplanelementeliste fuer PDA Ebenen
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        'Liste einlesen
        'L,R,BR,HO,TisNum,Color,TextColor,BackgroundImageBesch
        '0,1,2,3,4,5,6,7

        Zeiger = 0
        MaxArtikelAufTischLoaded = 0

        For LokalSchritt = 0 To gesendeteDaten.Length - 8 - 0 Step 8
            Zeiger = Zeiger + 1
            TischplanElemente(Zeiger).links = Integer.Parse(gesendeteDaten(LokalSchritt).Replace(vbTab, ""))
            TischplanElemente(Zeiger).oben = Integer.Parse(gesendeteDaten(LokalSchritt + 1).Replace(vbTab, ""))
            TischplanElemente(Zeiger).breite = Integer.Parse(gesendeteDaten(LokalSchritt + 2).Replace(vbTab, ""))
            TischplanElemente(Zeiger).hoehe = Integer.Parse(gesendeteDaten(LokalSchritt + 3).Replace(vbTab, ""))
            TischplanElemente(Zeiger).Tischnummer = Integer.Parse(gesendeteDaten(LokalSchritt + 4).Replace(vbTab, ""))
            ' Colours arrive as signed 32-bit ARGB integers for Color.FromArgb. CInt accepts
            ' negative text, which is how values with a high alpha byte appear.
            TischplanElemente(Zeiger).Color = Color.FromArgb(CInt(gesendeteDaten(LokalSchritt + 5).Replace(vbTab, "")))
            TischplanElemente(Zeiger).TextColor = Color.FromArgb(CInt(gesendeteDaten(LokalSchritt + 6).Replace(vbTab, "")))
            TischplanElemente(Zeiger).BackgroundImageBeschreibung = gesendeteDaten(LokalSchritt + 7).Replace(vbTab, "")
            TischplanElemente(Zeiger).Aktiv = True
        Next
        Return ""
    End Function


    Public Function LoadTouchEbenenTCP() As String

        ' Loads the level list as name/LinkTaste pairs into PDAEbenen, starting at index 1. It
        ' then records in MenueEbenen which level each of the link keys 1 to 4 opens.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Schleife As Integer
        Dim Zeiger As Integer
        Dim LokalSchritt As Integer = 0


        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETTOUCHEBENEN|USER=" & PDABediener.Benutzer_ID.ToString & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        'Loeschen der touchEbenenListe
        ReDim PDAEbenen(201)

        'Ebenenliste Lesen 
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)


        'Liste einlesen
        Zeiger = 0

        ' Two fields per level. With a trailing tab, three levels split into 7 elements, so
        ' LokalSchritt takes 0, 2 and 4. More than 201 levels would exceed the array.
        For LokalSchritt = 0 To gesendeteDaten.Length - 2 - 0 Step 2
            Zeiger = Zeiger + 1
            PDAEbenen(Zeiger).EbeneName = gesendeteDaten(LokalSchritt).Replace(vbTab, "")
            PDAEbenen(Zeiger).LinkTaste = Integer.Parse(gesendeteDaten(LokalSchritt + 1).Replace(vbTab, ""))
        Next

        'Menueebene-Arrays initialisieren
        ReDim MenueEbenen(4)
        ' Scans slots 1 to 200. When several levels share a LinkTaste, the highest index wins:
        ' levels 3 and 9 with LinkTaste 2 give MenueEbenen(2) = 9. A link key with no matching
        ' level stays 0 after the ReDim.
        For Schleife = 1 To 200
            Select Case PDAEbenen(Schleife).LinkTaste
                Case 1
                    MenueEbenen(1) = Schleife
                Case 2
                    MenueEbenen(2) = Schleife
                Case 3
                    MenueEbenen(3) = Schleife
                Case 4
                    MenueEbenen(4) = Schleife
            End Select

        Next

        Return ""

    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'LoadingTouchTastendaten
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function LoadTouchTastenTCP() As String

        ' Rebuilds PDAFlexXTasten from ten-field records whose first field is the key index, which
        ' must not exceed 3601. Keys absent from the reply keep the default values the ReDim gives
        ' them.
        Dim EmpfangsString As String = ""
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim LokalSchritt As Integer = 0
        Dim GueltigeTaste As Integer = 0

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETTOUCHBUTTONS|USER=" & PDABediener.Benutzer_ID.ToString & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        'Loeschen der Tastenliste
        'V2.5 zusätzliche reDimen rausgenommen!!!
        ReDim PDAFlexXTasten(3601)

        'Tastenliste Lesen 
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        'Liste einlesen
        GueltigeTaste = 0

        For LokalSchritt = 0 To gesendeteDaten.Length - 10 - 0 Step 10
            ' The key index comes from the data, not from the record's position, so keys may
            ' arrive in any order and a repeated index overwrites the earlier record.
            GueltigeTaste = Integer.Parse(gesendeteDaten(LokalSchritt).Replace(vbTab, ""))
            PDAFlexXTasten(GueltigeTaste).Tastenbeschriftung = gesendeteDaten(LokalSchritt + 1).Replace(vbTab, "")
            PDAFlexXTasten(GueltigeTaste).Artikelnummer = gesendeteDaten(LokalSchritt + 2).Replace(vbTab, "")
            PDAFlexXTasten(GueltigeTaste).Funktionsart = Integer.Parse(gesendeteDaten(LokalSchritt + 3).Replace(vbTab, ""))
            PDAFlexXTasten(GueltigeTaste).Funktionsunterart = gesendeteDaten(LokalSchritt + 4).Replace(vbTab, "")
            PDAFlexXTasten(GueltigeTaste).nurManager = Boolean.Parse(gesendeteDaten(LokalSchritt + 5).Replace(vbTab, ""))
            PDAFlexXTasten(GueltigeTaste).DoppeltGrosseTasten = Boolean.Parse(gesendeteDaten(LokalSchritt + 6).Replace(vbTab, ""))

            ' Stored one higher than received, so 0 becomes 1. This lines up with PDAEbenen, which
            ' LoadTouchEbenenTCP fills from index 1.
            PDAFlexXTasten(GueltigeTaste).Zielebene = Integer.Parse(gesendeteDaten(LokalSchritt + 7).Replace(vbTab, "")) + 1
            PDAFlexXTasten(GueltigeTaste).Menge = Double.Parse(gesendeteDaten(LokalSchritt + 8).Replace(vbTab, ""))
            ' A key sent with quantity 0 is stored with quantity 1. Other values, including
            ' negative ones, are kept as received.
            If PDAFlexXTasten(GueltigeTaste).Menge = 0.0 Then
                PDAFlexXTasten(GueltigeTaste).Menge = 1.0
            End If
            PDAFlexXTasten(GueltigeTaste).Farbe = Color.FromArgb(CInt(gesendeteDaten(LokalSchritt + 9).Replace(vbTab, "")))
        Next

        Return ""

    End Function
    'Artikeldaten laden
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function LoadArtikelTCP() As String

        ' Rebuilds Artikelliste from 28-field records. VALUE carries the article count, which
        ' sizes the array before any record is read.
        Dim EmpfangsString As String = ""
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim ZeigerDarinArtikel As Integer = 0
        Dim LokalSchritt As Integer = 0

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETITEMLIST|USER=" & PDABediener.Benutzer_ID.ToString & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        ' CInt on VALUE throws when VALUE is absent (''). Example: 150 sizes Artikelliste to
        ' indices 0 to 151, and records fill 1 to 150. More records than count + 1 would exceed
        ' the upper bound.
        MaxArtikelAnzahlLoaded = CInt(Empfangsdaten.VALUE)

        'Löschen der Artikeldatenstruktur
        ReDim Artikelliste(MaxArtikelAnzahlLoaded + 1)

        'Artikelliste Lesen 
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)


        'Liste einlesen
        ZeigerDarinArtikel = 1

        ' Records are stored in arrival order starting at 1. Field positions 0 to 27 follow the
        ' assignment order below, so a change in the server's layout shifts every later field.
        For LokalSchritt = 0 To gesendeteDaten.Length - 28 - 0 Step 28
            Artikelliste(ZeigerDarinArtikel).Artikelnummer = gesendeteDaten(LokalSchritt).Replace(vbTab, "")
            Artikelliste(ZeigerDarinArtikel).Artikelbezeichnung = gesendeteDaten(LokalSchritt + 1).Replace(vbTab, "")
            Artikelliste(ZeigerDarinArtikel).Artikelgruppe = gesendeteDaten(LokalSchritt + 2).Replace(vbTab, "")
            Artikelliste(ZeigerDarinArtikel).Speisenfolge = gesendeteDaten(LokalSchritt + 3).Replace(vbTab, "")
            Artikelliste(ZeigerDarinArtikel).Zusatztext = gesendeteDaten(LokalSchritt + 4).Replace(vbTab, "")
            Artikelliste(ZeigerDarinArtikel).Preis1 = Double.Parse(gesendeteDaten(LokalSchritt + 5).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Preis2 = Double.Parse(gesendeteDaten(LokalSchritt + 6).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Preis3 = Double.Parse(gesendeteDaten(LokalSchritt + 7).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Preis4 = Double.Parse(gesendeteDaten(LokalSchritt + 8).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Preis5 = Double.Parse(gesendeteDaten(LokalSchritt + 9).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Preis6 = Double.Parse(gesendeteDaten(LokalSchritt + 10).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Steuer1 = Double.Parse(gesendeteDaten(LokalSchritt + 11).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Steuer2 = Double.Parse(gesendeteDaten(LokalSchritt + 12).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Steuer3 = Double.Parse(gesendeteDaten(LokalSchritt + 13).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Steuer4 = Double.Parse(gesendeteDaten(LokalSchritt + 14).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Steuer5 = Double.Parse(gesendeteDaten(LokalSchritt + 15).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Steuer6 = Double.Parse(gesendeteDaten(LokalSchritt + 16).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).VariablerVerkaufspreis = Boolean.Parse(gesendeteDaten(LokalSchritt + 17).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Gutschein = Boolean.Parse(gesendeteDaten(LokalSchritt + 18).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Modifikator = Boolean.Parse(gesendeteDaten(LokalSchritt + 19).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).AllergeneInfo = gesendeteDaten(LokalSchritt + 20).Replace(vbTab, "")
            Artikelliste(ZeigerDarinArtikel).Folgeartikel = gesendeteDaten(LokalSchritt + 21).Replace(vbTab, "")
            Artikelliste(ZeigerDarinArtikel).FolgeartikelOpt = gesendeteDaten(LokalSchritt + 22).Replace(vbTab, "")
            Artikelliste(ZeigerDarinArtikel).NurFolgeArtikel = Boolean.Parse(gesendeteDaten(LokalSchritt + 23).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).Bondrucker1 = gesendeteDaten(LokalSchritt + 24).Replace(vbTab, "")
            Artikelliste(ZeigerDarinArtikel).Bondrucker2 = gesendeteDaten(LokalSchritt + 25).Replace(vbTab, "")
            Artikelliste(ZeigerDarinArtikel).LagerstandAufTaste = Boolean.Parse(gesendeteDaten(LokalSchritt + 26).Replace(vbTab, ""))
            Artikelliste(ZeigerDarinArtikel).EAN = gesendeteDaten(LokalSchritt + 27).Replace(vbTab, "")
            ZeigerDarinArtikel = ZeigerDarinArtikel + 1
        Next
        Return ""
    End Function
    '01.07.03
    '******************************************************************************
    Public Function LoadPreisebenenTCP() As String
        ' Nine fields per price level, with the level number first. The array is cleared and
        ' resized to MaxPreisebenenAnzahl before reading.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Zeiger As Integer
        Dim LokalSchritt As Integer = 0


        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETPREISEBENEN|USER=" & PDABediener.Benutzer_ID.ToString & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        'Loeschen der Preisebenenliste
        ReDim Preisebenen(MaxPreisebenenAnzahl)

        'Preisebenen Lesen 
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        'Liste einlesen
        Zeiger = 0

        For LokalSchritt = 0 To gesendeteDaten.Length - 9 - 0 Step 9
            ' The level number is both index and Nummer, so levels can arrive in any order and
            ' gaps stay empty. Numbers above MaxPreisebenenAnzahl would exceed the array.
            Zeiger = Integer.Parse(gesendeteDaten(LokalSchritt).Replace(vbTab, ""))
            Preisebenen(Zeiger).Nummer = Zeiger
            Preisebenen(Zeiger).Bezeichnung = gesendeteDaten(LokalSchritt + 1).Replace(vbTab, "")
            Preisebenen(Zeiger).Berechnung = Integer.Parse(gesendeteDaten(LokalSchritt + 2).Replace(vbTab, ""))
            Preisebenen(Zeiger).Prozentabzug = Double.Parse(gesendeteDaten(LokalSchritt + 3).Replace(vbTab, ""))
            Preisebenen(Zeiger).Prefix = gesendeteDaten(LokalSchritt + 4).Replace(vbTab, "")
            Preisebenen(Zeiger).Suffix = gesendeteDaten(LokalSchritt + 5).Replace(vbTab, "")
            Preisebenen(Zeiger).Berechtigung = Integer.Parse(gesendeteDaten(LokalSchritt + 6).Replace(vbTab, ""))
            Preisebenen(Zeiger).Gueltigkeit = Integer.Parse(gesendeteDaten(LokalSchritt + 7).Replace(vbTab, ""))
            Preisebenen(Zeiger).Artikelgruppe = gesendeteDaten(LokalSchritt + 8).Replace(vbTab, "")
        Next
        Return ""
    End Function

    '******************************************************************************
    Public Function GetRooms() As String
        ' Return values differ from the other loaders: '1' when rooms were read, '0' when VALUE is
        ' '0', otherwise an error text. Three fields per room: booking number, guest name, room
        ' number.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Zeiger As Integer
        Dim LokalSchritt As Integer = 0

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETROOMS|USER=" & PDABediener.Benutzer_ID.ToString & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        'Loeschen der Zimmerliste
        ReDim Zimmer(1000)

        ' Zimmer was already cleared above, so a '0' reply also empties the local list.
        If Empfangsdaten.VALUE = "0" Then
            Return "0"
        End If

        'Zimmer Lesen 
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        'Liste einlesen
        Zeiger = 1

        For LokalSchritt = 0 To gesendeteDaten.Length - 3 - 0 Step 3
            Zimmer(Zeiger).Buchungsnummer = gesendeteDaten(LokalSchritt).Replace(vbTab, "")
            Zimmer(Zeiger).Gastname = gesendeteDaten(LokalSchritt + 1).Replace(vbTab, "")
            Zimmer(Zeiger).Zimmernummer = gesendeteDaten(LokalSchritt + 2).Replace(vbTab, "")
            ' Zeiger advances only past records with a Buchungsnummer. A record with an empty
            ' number is overwritten by the next one, so filled entries stay contiguous from index
            ' 1.
            If Not Zimmer(Zeiger).Buchungsnummer = "" Then
                Zeiger = Zeiger + 1
            End If
        Next
        Return "1"
    End Function

    '******************************************************************************
    Public Function LoadZahlartenTCP() As String
        ' Six fields per payment method: number, name, prefix, two flags, and terminal. The array
        ' is resized to MaxZahlungsartenAnzahl first.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Zeiger As Integer
        Dim LokalSchritt As Integer = 0


        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETZAHLARTEN|USER=" & PDABediener.Benutzer_ID.ToString & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        'Loeschen der Zahlartenliste
        ReDim Zahlungsarten(MaxZahlungsartenAnzahl)

        'Zahlarten Lesen 
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        'Liste einlesen
        Zeiger = 0

        For LokalSchritt = 0 To gesendeteDaten.Length - 6 - 0 Step 6
            ' The number in the first field is used as the index and stored as Nummer, so methods
            ' can arrive in any order.
            Zeiger = Integer.Parse(gesendeteDaten(LokalSchritt).Replace(vbTab, ""))
            Zahlungsarten(Zeiger).Nummer = Zeiger
            Zahlungsarten(Zeiger).Bezeichnung = gesendeteDaten(LokalSchritt + 1).Replace(vbTab, "")
            Zahlungsarten(Zeiger).Prefix = gesendeteDaten(LokalSchritt + 2).Replace(vbTab, "")
            Zahlungsarten(Zeiger).aufZimmer = Boolean.Parse(gesendeteDaten(LokalSchritt + 3).Replace(vbTab, ""))
            Zahlungsarten(Zeiger).variableProzente = Boolean.Parse(gesendeteDaten(LokalSchritt + 4).Replace(vbTab, ""))
            Zahlungsarten(Zeiger).Zahlungsterminal = gesendeteDaten(LokalSchritt + 5).Replace(vbTab, "")
        Next
        Return ""
    End Function
    'Laden des Settings vom PC
    '*********************************************
    '*********************************************

    Public Function LadeSettingsTCP() As String
        ' Sends DeviceHardwareID in DATA and applies the name/value pairs of the reply to global
        ' settings. Returns '' unless the revision check fails. Even then, the remaining pairs are
        ' still applied.
        Dim Rueckgabe As String = ""
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Schleife As Integer
        Dim BezeichnungGefunden As String
        Dim InhaltGefunden As String

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_LOADSETTINGS|USER=" & PDABediener.Benutzer_ID.ToString & "|DATA=" & DeviceHardwareID & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        'Settings Lesen  
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        BezeichnungGefunden = ""
        InhaltGefunden = ""


        ' Defaults are set before the loop, so plan names missing from the reply fall back to
        ' numbered names.
        Tischplanname(1) = "Tischplan 1"
        Tischplanname(2) = "Tischplan 2"
        Tischplanname(3) = "Tischplan 3"
        Tischplanname(4) = "Tischplan 4"

        ' Two fields per setting, a name and a value, both trimmed. Names not listed below are
        ' ignored.
        For Schleife = 0 To gesendeteDaten.Length - 2 - 0 Step 2
            BezeichnungGefunden = Trim(gesendeteDaten(Schleife).Replace(vbTab, ""))
            InhaltGefunden = Trim(gesendeteDaten(Schleife + 1).Replace(vbTab, ""))

            Select Case BezeichnungGefunden
                Case "KasseRevisionsnummer"
                    ' Exact text comparison with '006'. Any other text, including '6' or '006 ',
                    ' shows the message and sets the return text.
                    If Not "006" = InhaltGefunden Then
                        MessageBox.Show("Diese Version ist nicht mit TorleVia FlexX PRO kompatibel. Bitte verwenden Sie die korrekte Version!" & vbNewLine & "Kasse: " & InhaltGefunden & vbNewLine & "PDA: 006", "Versionsdifferenz", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        Rueckgabe = "Diese Version ist nicht mit TorleVia FlexX PRO kompatibel. Bitte verwenden Sie die korrekte Version!" & vbNewLine & "Kasse: " & InhaltGefunden & vbNewLine & "PDA: 006"
                    End If
                Case "KasseVollversion"
                    ' Only the text 'False' switches on demo mode. Demomodus is never set back to
                    ' False in this function, so it stays on until other code resets it.
                    If InhaltGefunden = "False" Then
                        Demomodus = True
                    End If
                Case "MobileDeviceLizensiert"
                    ' Set to False whenever the key is present and to True only for 'False'. When
                    ' the key is missing, it keeps its earlier value.
                    NichtZugelassen = False
                    If InhaltGefunden = "False" Then
                        MessageBox.Show("Das Gerät befindet sich nicht in der Liste der zugelassenen Geräte. Ein Betrieb ist nicht möglich." & vbNewLine & vbNewLine & "Geben Sie im TorleVia FlexX PRO PDA-Sync Ihre Hardware-ID ein!", "Nicht zugelassen", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1)
                        Demomodus = True
                        NichtZugelassen = True
                    End If
                Case "TischplanName1"
                    Tischplanname(1) = InhaltGefunden
                Case "TischplanName2"
                    Tischplanname(2) = InhaltGefunden
                Case "TischplanName3"
                    Tischplanname(3) = InhaltGefunden
                Case "TischplanName4"
                    Tischplanname(4) = InhaltGefunden
                Case "SplittTouchEbene"
                    ' CInt and CBool throw on text they cannot convert, which aborts the remaining
                    ' pairs. CBool accepts 'True', 'False' and numeric text.
                    SplittTouchEbene = CInt(InhaltGefunden)

                Case "ZeigeFertig"
                    ZeigeFertig = CBool(InhaltGefunden)
                Case "ArtikelKumuliertSenden"
                    ArtikelKumuliertSenden = CBool(InhaltGefunden)
                Case "PDATastenOpfern"
                    TastenOpfern = CBool(InhaltGefunden)
                Case "PDAMehrTastenOpfern"
                    MehrTastenOpfern = CBool(InhaltGefunden)
            End Select
        Next

        Return Rueckgabe

    End Function


    '******************************************************************************
    Public Function GetFernDisplayTCP(ByVal TN As Integer) As String
        ' Six fields per line: booking number, PLU, name, display key, Abruf flag and ReserveID.
        ' Lines are stored contiguously from 1 in arrival order, after the ReDim clears up to 1000
        ' entries.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim gesendeteDaten() As String
        Dim Zeiger As Integer
        Dim LokalSchritt As Integer = 0

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETFERNDISPLAY|USER=" & PDABediener.Benutzer_ID.ToString & "|TABLE=" & TN.ToString & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        'Loeschen der Ferndisplayliste
        ReDim Ferndisplay(1000)

        'Ferndisplay Lesen 
        gesendeteDaten = Empfangsdaten.DATA.Split(vbTab)

        'Liste einlesen
        Zeiger = 1

        ' ReserveID is parsed as Long, and Abruf must read 'True' or 'False'. A malformed record
        ' throws and stops the rest of the list.
        For LokalSchritt = 0 To gesendeteDaten.Length - 6 - 0 Step 6
            Ferndisplay(Zeiger).Buchungsnummer = gesendeteDaten(LokalSchritt).Replace(vbTab, "")
            Ferndisplay(Zeiger).PLU = gesendeteDaten(LokalSchritt + 1).Replace(vbTab, "")
            Ferndisplay(Zeiger).Bezeichnung = gesendeteDaten(LokalSchritt + 2).Replace(vbTab, "")
            Ferndisplay(Zeiger).FerndisplayKennung = gesendeteDaten(LokalSchritt + 3).Replace(vbTab, "")
            Ferndisplay(Zeiger).Abruf = Boolean.Parse(gesendeteDaten(LokalSchritt + 4).Replace(vbTab, ""))
            Ferndisplay(Zeiger).ReserveID = Long.Parse(gesendeteDaten(LokalSchritt + 5).Replace(vbTab, ""))
            Zeiger = Zeiger + 1
        Next
        Return ""
    End Function

    '******************************************************************************
    Public Function SendFerndisplayTCP() As String
        ' Sends a ReserveID/Abruf pair for each Ferndisplay line, in index order from 1. This
        ' relies on GetFernDisplayTCP having filled the lines contiguously.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""
        Dim DataString As String
        Dim Schleife As Integer

        DataString = ""

        For Schleife = 1 To 1000
            If Not Ferndisplay(Schleife).Buchungsnummer = "" And Not Ferndisplay(Schleife).Bezeichnung = "" Then
                DataString = DataString & Ferndisplay(Schleife).ReserveID.ToString & vbTab & Ferndisplay(Schleife).Abruf.ToString & vbTab
            Else
                Exit For
            End If
        Next

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_SENDFERNDISPLAY|USER=" & PDABediener.Benutzer_ID.ToString & "|DATA=" & DataString & "|#")
        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)
        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If
        Return ""
    End Function


    '*********************************************
    Public Sub PruefeBatteriestand()
        ' Reads the battery level into BatterieStand through GetSystemPowerStatusEx and warns when
        ' it is below 15 percent.
        Dim StatusInfo As New SYSTEM_POWER_STATUS_EX

        ' Starting at 100 means that when the call does not return 1, no warning appears and the
        ' last reading is replaced.
        BatterieStand = 100
        'Hole StatusInfo
        If Convert.ToInt32(GetSystemPowerStatusEx(StatusInfo, False)) = 1 Then
            BatterieStand = StatusInfo.BatteryLifePercent
        End If

        ' Example: a reading of 14 shows 'Batteriestand nur noch 14%', while 15 shows nothing.
        If BatterieStand < 15 Then
            MsgBox(String.Format("Batteriestand nur noch {0}%", BatterieStand))
        End If

    End Sub

    Public Function TischUmsetzen(ByVal Quelltisch As Integer, ByVal Zieltisch As Integer) As String
        ' Sends CMD_SWITCHTABLE with Quelltisch as TABLE and Zieltisch as DESTTABLE. The reply is
        ' checked only for an ERROR field.
        Dim EmpfangsString As String
        Dim BefehlsString As String = ""

        'Befehl senden
        EmpfangsString = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_SWITCHTABLE|USER=" & PDABediener.Benutzer_ID.ToString & "|TABLE=" & Quelltisch.ToString & "|DESTTABLE=" & Zieltisch.ToString & "|#")

        If EmpfangsString = "COMFEHLER" Then
            Return GlobalCommError
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        EmpfangeneDatenAufteilen(EmpfangsString)

        If Empfangsdaten.Fehlermeldung <> "" Then
            Return Empfangsdaten.Fehlermeldung
        End If

        Return ""
    End Function

    '   Fragt die aktuelle Uhrzeit ab und synchronisiert sie mit dem PDA
    Public Sub StelleAtomZeit()
        ' Requests the server's date and time with CMD_GETDATE, without a USER field, and sets the
        ' device clock from DATA. Failures are reported through message boxes instead of a return
        ' value.
        Dim EmpfangsString As String = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_GETDATE|#")

        If EmpfangsString = "COMFEHLER" Then
            MessageBox.Show("Kasse bzw. PDA-Sync nicht erreichbar - möglicherweise wurde die Verbindung noch nicht konfiguriert!", "Kasse nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        'Empfangene Daten aufsplitten --> struktur Empfangsdaten
        Empfangsdaten.DATA = ""
        ' Only DATA is parsed here. EmpfangeneDatenAufteilen is not called, so the other
        ' Empfangsdaten fields keep their values from the previous reply.
        Empfangsdaten.DATA = ErmittlePDAData(EmpfangsString)

        ' An empty or all-space DATA shows the update message and leaves the clock unchanged.
        If Not Trim(Empfangsdaten.DATA) = "" Then
            ' Assigning VB's DateString and TimeString sets the system date and time. The first 10
            ' characters go to DateString and the last 8 to TimeString, so DATA must hold a date
            ' and a time in that fixed layout. Text they cannot interpret throws.
            DateString = Left(Empfangsdaten.DATA, 10)
            TimeString = Right(Empfangsdaten.DATA, 8)
            MessageBox.Show("Die Uhrzeit wurde synchronisiert" & vbNewLine & vbNewLine & "Das Gerät benötigt möglicherweise einige Sekunden um die Zeitkorrektur vorzunehmen!", "Systemzeit korrigiert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Else
            MessageBox.Show("Die Version der Kassenanwendung ist zu alt. Bitte Update durchführen!", "Update auf der Kasse erforderlich!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

    End Sub


End Module
