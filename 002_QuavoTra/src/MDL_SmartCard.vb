' Reads the type of smart card in the first PC/SC reader and stores the result in SmartCardType.
' PruefeSmartCard opens a WinSCard context, lists the readers, connects to the first one, sends
' one fixed APDU and matches the first two response bytes against two known patterns. Every
' failure path jumps to theEnd, where the card handle is disconnected and the context released.
' Messages are shown only while frm_EFSTAKonfig is visible, so the same check can also run
' silently.
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Text

Module MDL_SmartCard
    ''' <summary>
    ''' Holds "" when no card could be read, otherwise "ACOS-ID 2.1", "CardOS 5.3" or "unbekannt",
    ''' as set by PruefeSmartCard.
    ''' </summary>
    Public SmartCardType As String = ""
    ' Importieren der WinSCard-Bibliotheksfunktionen
    <DllImport("winscard.dll", SetLastError:=True)>
    Public Function SCardEstablishContext(ByVal dwScope As Integer, ByVal pvReserved1 As IntPtr, ByVal pvReserved2 As IntPtr, ByRef phContext As IntPtr) As Integer
    End Function

    <DllImport("winscard.dll", SetLastError:=True)>
    Public Function SCardListReaders(ByVal hContext As IntPtr, ByVal mszGroups As String, ByVal readers As StringBuilder, ByRef pcchReaders As Integer) As Integer
    End Function

    <DllImport("winscard.dll", SetLastError:=True)>
    Public Function SCardConnect(ByVal hContext As IntPtr, ByVal szReader As String, ByVal dwShareMode As Integer, ByVal dwPreferredProtocols As Integer, ByRef hCard As IntPtr, ByRef activeProtocol As Integer) As Integer
    End Function

    <DllImport("winscard.dll", SetLastError:=True)>
    Public Function SCardTransmit(ByVal hCard As IntPtr, ByVal pioSendPci As IntPtr, ByVal sendBuffer As Byte(), ByVal sendLength As Integer, ByVal pioRecvPci As IntPtr, ByVal recvBuffer As Byte(), ByRef recvLength As Integer) As Integer
    End Function

    <DllImport("winscard.dll", SetLastError:=True)>
    Public Function SCardReleaseContext(ByVal hContext As IntPtr) As Integer
    End Function

    <DllImport("winscard.dll", SetLastError:=True)>
    Public Function SCardDisconnect(ByVal hCard As IntPtr, ByVal dwDisposition As Integer) As Integer
    End Function
    Public Sub PruefeSmartCard()
        ' Kontextvariable initialisieren
        Dim hContext As IntPtr = IntPtr.Zero
        ' Cleared first so that any early exit leaves the empty string rather than the result of
        ' an earlier run.
        SmartCardType = ""

        ' Kontext auf den Standardkarten-Leser überprüfen
        Dim returnValue As Integer = SCardEstablishContext(0, IntPtr.Zero, IntPtr.Zero, hContext)
        If (returnValue <> 0) Then
            If frm_EFSTAKonfig.Visible Then MsgBox("Fehler beim Erstellen des SmartCard-Kontextes!")
            GoTo theEnd
        End If

        ' Liste der Leser abrufen
        Dim readersLength As Integer = 0
        ' Called with no buffer, this only asks for the size of the reader list in characters. A
        ' list holding no reader names is just its terminator, so a length of 1 or less means no
        ' reader is present.
        returnValue = SCardListReaders(hContext, Nothing, Nothing, readersLength)
        If returnValue <> 0 OrElse readersLength <= 1 Then
            If frm_EFSTAKonfig.Visible Then MsgBox("Keine Leser gefunden.")
            SCardReleaseContext(hContext)
            GoTo theEnd
        End If

        ' Sized from the first call, so the second call can write the whole null-separated
        ' multi-string.
        Dim readers As New StringBuilder(readersLength)
        returnValue = SCardListReaders(hContext, Nothing, readers, readersLength)
        If (returnValue <> 0) Then
            If frm_EFSTAKonfig.Visible Then MsgBox("Fehler beim Abrufen der Leser.")
            SCardReleaseContext(hContext)
            GoTo theEnd
        End If


        ' Leserliste aufteilen (Beispiel: "Reader1\0Reader2\0\0")
        Dim readerList = readers.ToString().Split(vbNullChar)
        ' Only the first reader is used; any other readers are ignored.
        Dim readerName = readerList(0) ' Den ersten Leser verwenden

        ' Verbindung zur SmartCard herstellen
        Dim hCard As IntPtr = IntPtr.Zero
        Dim activeProtocol As Integer = 0
        returnValue = SCardConnect(hContext, readerName, 2, 3, hCard, activeProtocol) ' SCARD_SHARE_SHARED, SCARD_PROTOCOL_T0 | SCARD_PROTOCOL_T1
        If (returnValue <> 0) Then
            If frm_EFSTAKonfig.Visible Then MsgBox("Fehler beim Verbinden mit der Karte.")
            SCardReleaseContext(hContext)
            GoTo theEnd
        End If

        ' APDU-Befehl senden (Beispiel: "00 A4 04 00 07 A0 00 00 00 04 00 01" für SELECT FILE mit AID)
        Dim apdu As Byte() = {&H0, &HA4, &H4, &H0, &H7, &HA0, &H0, &H0, &H0, &H4, &H0, &H1}
        Dim recvBuffer = New Byte(255) {}
        Dim recvLength As Integer = recvBuffer.Length

        ' SCARD_IO_REQUEST: dwProtocol, cbPciLength
        Dim sendPci As IntPtr = Marshal.AllocHGlobal(8)
        Marshal.WriteInt32(sendPci, 0, activeProtocol)
        Marshal.WriteInt32(sendPci, 4, 8)
        ' recvLength goes in as the buffer size (256) and comes back as the number of bytes the
        ' card returned.
        returnValue = SCardTransmit(hCard, sendPci, apdu, apdu.Length, IntPtr.Zero, recvBuffer, recvLength)
        ' The request block is freed straight after the call, whether or not it succeeded.
        Marshal.FreeHGlobal(sendPci)
        If (returnValue = 0) Then
            ' Antwort der Karte in Hex konvertieren
            Dim responseHex() As String = BitConverter.ToString(recvBuffer, 0, recvLength).Split("-")

            ' Konvertierung der Hexadezimalwerte in Bytes
            Dim byteArray() As Byte = New Byte(responseHex.Length - 1) {}
            For i As Integer = 0 To responseHex.Length - 1
                byteArray(i) = Convert.ToByte(responseHex(i), 16)
            Next

            ' Byte-Array in Text konvertieren
            Dim responseText As String = System.Text.Encoding.ASCII.GetString(byteArray)


            Dim cardinfo As String = "Antwort von der Karte: " & BitConverter.ToString(recvBuffer, 0, recvLength) & vbNewLine & "Lesbare Zeichenkette: " & responseText
            ' Compares the first two response bytes as integers. For example, the entry "67"
            ' parses to 103 and "00" to 0, which selects the ACOS-ID 2.1 case.
            If Convert.ToInt32(responseHex(0), 16) = 103 And Convert.ToInt32(responseHex(1), 16) = 0 Then
                SmartCardType = "ACOS-ID 2.1"
                If frm_EFSTAKonfig.Visible Then MessageBox.Show("Es handelt sich um eine SmartCard mit dem Betriebssystem ACOS-ID 2.1, welcher laut BMF ab 7. Juni 2025 das QSCD Zertifikat vorzeitig entzogen wird." & vbNewLine & vbNewLine & "Ein Kartentausch ist daher erforderlich!" & vbNewLine & vbNewLine & cardinfo, "Ergebnis", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' A first byte of 106 and a second of 130 select CardOS 5.3. Any other pair falls
                ' through to "unbekannt".
                If Convert.ToInt32(responseHex(0), 16) = 106 And Convert.ToInt32(responseHex(1), 16) = 130 Then
                    If frm_EFSTAKonfig.Visible Then MessageBox.Show("Es handelt sich um eine ältere Karte mit dem Betriebssystem ACOS-ID oder einer Karte mit CardOS 5.3, welche NICHT vom Zertifikatsproblem betroffen ist." & vbNewLine & vbNewLine & cardinfo, "Ergebnis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    SmartCardType = "CardOS 5.3"
                Else
                    If frm_EFSTAKonfig.Visible Then MessageBox.Show(cardinfo, "Ergebnis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    SmartCardType = "unbekannt"
                End If
            End If
        Else
            If frm_EFSTAKonfig.Visible Then MsgBox("Fehler beim Senden des APDU.")
        End If
' All exits meet here. If the connect step was never reached, hCard is still IntPtr.Zero when it
' is passed to SCardDisconnect.
theEnd:
        ' Verbindung trennen und Kontext freigeben
        SCardDisconnect(hCard, 0) ' SCARD_LEAVE_CARD
        SCardReleaseContext(hContext)
    End Sub

End Module
