' Builds fiscal-register XML transactions for German cash registers and posts them over HTTP to a
' register service on port 5618 of the host in My.Settings.EFSTA_IP. Replies are parsed into
' module-wide state. Every transaction sender first calls EFSTAD_GetNewTID, which itself goes
' through SendEFSTA_V2_DE, and then sends its own XML through that same function, so
' EFSTA_D_TRA(1) describes the reply to the most recent register post. Callers fill EFSTA_D_ESR,
' EFSTA_D_PosA, EFSTA_D_PayA and EFSTA_D_Ctm from index 1 before calling a sender, and afterwards
' read the TID or the warnings from EFSTA_D_TRA(1). Other helpers read TSE status and
' configuration and download an export file, and values are cut out of reply text with plain
' string searches rather than an XML parser. Option Compare Text makes the module's string
' comparisons ignore case, for example the NFS check against ORDER.
Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports QuavoTra.mdl_AllgemeineFunktionen

Module MDL_EFSTADE

    ''' <summary>
    ''' GetTSE_STATE fills this together with EFSTA_D_EXPIRY from the status reply and clears both
    ''' to "" when the reply holds no serial; a failed connection leaves the previous values
    ''' untouched.
    ''' </summary>
    Public EFSTA_D_TSESerial As String
    ''' <summary>
    ''' Hold the last XML posted and the last reply body, set by SendEFSTA_V2_DE and EFR_CFG_Senden;
    ''' the reply copy is emptied as soon as a response arrives, so a non-200 status leaves it "".
    ''' </summary>
    Public EFSTAD_GlobalSendString As String,
        EFSTAD_GlobalEmpfangsString As String,
        EFSTA_D_EXPIRY As String

    ' Deutschland Typen und Tabellen
    Public Structure EFSTA_D_ESR_Structure          ' <ESR   NUR FÜR DEUTSCHLAND!!!!
        Dim D As Date                               ' Pflichtangabe; Zeitpunkt der Transaktion
        Dim D0 As Date                              ' Nur bei Storno: Zeitpunkt des zugehörigen Geschäftsvorfalls
        Dim TL As String                            ' Pflichtangabe; Kassen-ID Teil 1 = Laden-ID
        Dim TT As String                            ' Pflichtangabe; Kassen-ID Teil 2 = Terminal-ID
        Dim TN As String                            ' Transaktionsnummer
        Dim T As Double                             ' Pflichtangabe; Gesamtbetrag
        Dim TaxN As Boolean                         ' Steuernummer
        Dim Opr As Integer                          ' Bediener-ID
        Dim OprN As String                          ' Name des Bedieners
        Dim DT As String                            ' Pflichtangabe; Geschäftsvorfall-Typ
        Dim DN As String                            ' Pflichtangabe; Buchungstext
        Dim NF As String                            ' Kennzeichen Sonderbeleg
        Dim NFS As String                           ' Kennzeichen Sonderbeleg als Text, z.B. TRAINING
        Dim Void As Boolean                         ' Storno-Transaktion
        Dim TP As String                            ' Berechnungsart: BRUTTO/NETTO
        Dim TID As String
    End Structure
    ''' <summary>
    ''' Only slots 1 and 2 of EFSTA_D_PayA are read, and a slot is sent only when Dsc is not empty;
    ''' CC and FAmt are added only by SendeRechnung_EFSTAD and only when CC is set.
    ''' </summary>
    Public Structure EFSTA_D_PayA_Structure          ' <PayA NUR FÜR DEUTSCHLAND!!!!
        Dim Dsc As String                           ' Pflichtangabe; Beschreibung der Zahlungsart
        Dim Amt As Double                           ' Pflichtangabe; Zahlungsbetrag je Zahlungsart
        Dim UID As String
        Dim PayG As String                          ' Zahlungsart-Gruppe
        Dim CC As String                            ' Optionale Angabe: Währungscode lt ISO-4217
        Dim FAmt As Double                          ' Optionale Angabe: Zahlungsbetrag in Fremdwährung
    End Structure
    ''' <summary>
    ''' SendeRechnung_EFSTAD reads slots 1 to MaxArtikelAufTischEver and sends a slot only when its
    ''' Dsc is not empty; INU is written under the attribute name In.
    ''' </summary>
    Public Structure EFSTA_D_PosA_Structure
        Dim PTY As String
        Dim PN As Integer
        Dim INU As String
        Dim ID As String
        Dim Dsc As String
        Dim TaxG As String
        Dim Amt As Double
        Dim Qty As Double
        Dim QtyU As String
        Dim Pri As Double
        Dim Info As String
        Dim VouID As String
        Dim Dev As String
        Dim InH As String
        Dim Void As Boolean
        Dim DE_AGENTUR_ID As String
        Dim Cat As String
        Dim CatN As String
        Dim Mod_PN As Integer                       ' Pflichtangabe für Modifikator-Items: Artikelnummer des Basisitems
        Dim Mod_Dsc As String                       ' Pflichtangabe für Modifikator-Items: Bezeichnung der Modifikation / Modifikator-Item
        Dim Mod_Amt As Double                       ' Pflichtangabe für Modifikator-Items:
        Dim Inhouse As String                       ' Verzehr vor Ort oder zum Mitnehmen
    End Structure
    ''' <summary>
    ''' Only slot 1 is used, and the whole Ctm element is left out when CN is empty; Ctry is written
    ''' under the attribute name CTry.
    ''' </summary>
    Public Structure EFSTA_D_Ctm_Structure          ' <ESR
        Dim CN As String                            ' Kundennummer
        Dim Cat As String                           ' Kundenkategorie
        Dim Nam As String                           ' Name
        Dim Nam2 As String                          ' Namenszusatz
        Dim Adr As String                           ' Straße
        Dim Adr2 As String                          ' Anschriftszusatz
        Dim Zip As String                           ' Postleitzahl
        Dim City As String                          ' Ort
        Dim Ctry As String                          ' Land der Postanschrift
        Dim TaxId As String                         ' Mehrwertsteuer(identifikations)nummer
    End Structure

    ''' <summary>
    ''' The senders read these arrays only at index 1 and upward, never at index 0, so callers must
    ''' size and fill them before calling SendeRechnung_EFSTAD, SendeZahlung_EFSTAD or
    ''' SendeEFSTADAbbruch.
    ''' </summary>
    Public EFSTA_D_ESR() As EFSTA_D_ESR_Structure
    Public EFSTA_D_PosA() As EFSTA_D_PosA_Structure
    Public EFSTA_D_PayA() As EFSTA_D_PayA_Structure
    Public EFSTA_D_Ctm() As EFSTA_D_Ctm_Structure

    ''' <summary>
    ''' Holds the parsed register reply, and only slot 1 is used. SendEFSTA_V2_DE sizes Tag_Label
    ''' and Tag_Value 0 to 11 and fills slots 1 to 10; fields that the chosen parse branch does not
    ''' set stay Nothing.
    ''' </summary>
    Public Structure EFSTA_D_TRA_Structure           ' <Tra           RÜCKGABE VOM REGISTER
        Dim D As String
        Dim SQ As String
        Dim TID As String
        Dim Code As String  'optional
        Dim ZI As String
        Dim Tag_Label() As String                   ' Optional; Label aus den Tag-Elementen
        Dim Tag_Value() As String                   ' Optional; Wert zum Label
        Dim ErrorCode As String
        Dim UserMessage As String
        Dim Warning As String
        Dim TN As String
        Dim RC As String                            ' Ergebnis, z.B. OK
    End Structure

    ''' <summary>
    ''' Re-created with ReDim on every SendEFSTA_V2_DE call, which wipes all fields and tag slots,
    ''' so nothing from an earlier reply survives into the next one.
    ''' </summary>
    Public EFSTA_D_TRA() As EFSTA_D_TRA_Structure

    ''' <summary>
    ''' Posts one XML document to /register, parses the reply into EFSTA_D_TRA(1) and returns its
    ''' RC. Callers that need more than RC read the shared slot afterwards.
    ''' </summary>
    Function SendEFSTA_V2_DE(Datenstring As String) As String

        ' Every "&" becomes "u." before sending, so no raw ampersand reaches the register as the
        ' start of an XML entity; XMLTag_Hinzufuegen and AttributText leave "&" alone and rely on
        ' this step.
        Datenstring = Replace(Datenstring, "&", "u.", 1, -1, CompareMethod.Text)

        EFSTAD_GlobalSendString = Datenstring

        ' ReDim without Preserve: slot 1 starts blank on every call, including the nested calls
        ' made through EFSTAD_GetNewTID.
        ReDim EFSTA_D_TRA(1)
        ReDim EFSTA_D_TRA(1).Tag_Label(11)
        ReDim EFSTA_D_TRA(1).Tag_Value(11)
        Dim ret As String
        Dim EFSTAReturn As String = ""

        ' UMWANDELEN IN EFA-DEFINIERTES DATENFORMAT
        Dim PostDaten As Byte() = StrToByteArray(Datenstring) ' Real UTF-8 conversion

        ' VERBINDUNG MIT EFSTA REGISTERN
        mdl_AllgemeineFunktionen.EFSTALog("OUTGOING XML:" & vbNewLine & Datenstring & vbNewLine)
        ' DoEvents lets the window handle pending messages so the log and UI can update before the
        ' blocking HTTP call.
        Application.DoEvents()

        mdl_AllgemeineFunktionen.EFSTALog("Zielregister: " & "http://" & My.Settings.EFSTA_IP & ":5618/register" & vbNewLine)
        Application.DoEvents()

        Dim HttpRequest As WebRequest = WebRequest.Create("http://" & My.Settings.EFSTA_IP & ":5618/register")
        HttpRequest.Timeout = 20000

        HttpRequest.ContentType = "application/vnd.efsta.efr.v1+xml; encoding='utf-8'"
        ' The length is taken from the converted byte array, not from the string, because
        ' multi-byte characters make the two differ.
        HttpRequest.ContentLength = (PostDaten.Length)
        HttpRequest.Method = WebRequestMethods.Http.Post
        Try
            Dim newStream As System.IO.Stream = HttpRequest.GetRequestStream()
            newStream.Write(PostDaten, 0, PostDaten.Length)
            newStream.Close()

            ' HttpWebRequest throws a WebException for error status codes, so those reach the
            ' Catch below rather than the Else branch.
            Dim HttpResponse As HttpWebResponse = HttpRequest.GetResponse

            Dim datan As String
            EFSTAD_GlobalEmpfangsString = ""
            If (HttpResponse.StatusCode = HttpStatusCode.OK) Then

                Dim receiveStream As System.IO.Stream = HttpResponse.GetResponseStream()
                Dim sr As New System.IO.StreamReader(receiveStream)
                datan = sr.ReadToEnd()
                sr.Close()
                mdl_AllgemeineFunktionen.EFSTALog(vbNewLine & "RECEIVE: " & vbNewLine & datan & vbNewLine)
                EFSTAD_GlobalEmpfangsString = datan

                ' A reply without the text TraSC (case ignored) is read as a single transaction.
                ' The other branch reads only the start date, the TID and the message blocks, so
                ' SQ, RC, TN, Code and ZI stay Nothing and the function then returns Nothing.
                If InStr(datan, "TraSC", CompareMethod.Text) = 0 Then
                    ' <Tra  ANTWORT ENTHÄLT NUR eine Transaktion!!!
                    EFSTA_D_TRA(1).SQ = LeseWertAusItem_DE(datan, "TraC", "SQ")
                    EFSTA_D_TRA(1).TID = LeseWertAusItem_DE(datan, "Fis", "TID")
                    EFSTA_D_TRA(1).RC = LeseWertAusItem_DE(datan, "Result", "RC")
                    EFSTA_D_TRA(1).TN = LeseWertAusItem_DE(datan, "ESR", "TN")
                    ' Code and a first D value come from path lookups under TraC/Fis through
                    ' LeseWertAusXML; D may be replaced below by the ESR date.
                    EFSTA_D_TRA(1).Code = LeseWertAusXML(datan, "/TraC/Fis/Code")
                    EFSTA_D_TRA(1).D = LeseWertAusXML(datan, "/TraC/Fis/D")

                    EFSTA_D_TRA(1).ErrorCode = LeseWertAusXMLBlock_DE(datan, "ErrorCode")
                    EFSTA_D_TRA(1).UserMessage = LeseWertAusXMLBlock_DE(datan, "UserMessage")
                    EFSTA_D_TRA(1).Warning = LeseWertAusXMLBlock_DE(datan, "Warning")
                    EFSTA_D_TRA(1).ZI = LeseWertAusXMLBlock_DE(datan, "ZI")

                    LeseLabelValuesAusXMLBlock_DE(datan)

                    ' Only the exact text <ESR D= triggers this, so the ESR date replaces the Fis
                    ' date only when D is the first attribute of the ESR element.
                    If InStr(datan, "<ESR D=", CompareMethod.Text) > 0 Then
                        EFSTA_D_TRA(1).D = LeseWertAusItem_DE(datan, "ESR", "D")
                    End If

                Else
                    ' In this branch the date comes from the StartD attribute of Fis, and the TID
                    ' is read the same way as above, which EFSTAD_GetNewTID depends on.
                    EFSTA_D_TRA(1).D = LeseWertAusItem_DE(datan, "Fis", "StartD")
                    EFSTA_D_TRA(1).TID = LeseWertAusItem_DE(datan, "Fis", "TID")

                    EFSTA_D_TRA(1).ErrorCode = LeseWertAusXMLBlock_DE(datan, "ErrorCode")
                    EFSTA_D_TRA(1).UserMessage = LeseWertAusXMLBlock_DE(datan, "UserMessage")
                    EFSTA_D_TRA(1).Warning = LeseWertAusXMLBlock_DE(datan, "Warning")

                    LeseLabelValuesAusXMLBlock_DE(datan)

                End If

                ' Stores the TID in a variable shared with the rest of the program and resets the
                ' failure counter that the Catch increments, so the counter counts failed
                ' connections since the last good reply.
                LetzteEFSTA_DE_TransaktionsID = EFSTA_D_TRA(1).TID

                My.Settings.EFSTA_STATE_AnzahlAusgefallen = 0

                ' Ergebnis , wenn ok , zurückgeben
                ret = EFSTA_D_TRA(1).RC
            Else
                ' A success status other than 200 lands here. The reply fields are blanked so that
                ' callers calling Contains on Warning, UserMessage or ErrorCode get "" rather than
                ' Nothing.
                mdl_AllgemeineFunktionen.EFSTALog("ERROR: " & HttpResponse.StatusCode.ToString & vbNewLine)

                MessageboxSelf("Register konnte nicht korrekt angesprochen werden", "EFSTA-Register Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                EFSTA_D_TRA(1).SQ = ""
                EFSTA_D_TRA(1).TID = ""
                EFSTA_D_TRA(1).RC = ""
                EFSTA_D_TRA(1).TN = ""
                EFSTA_D_TRA(1).Code = ""
                EFSTA_D_TRA(1).D = Nothing
                EFSTA_D_TRA(1).ErrorCode = ""
                EFSTA_D_TRA(1).UserMessage = ""
                EFSTA_D_TRA(1).Warning = ""


                ret = "ERROR"
            End If
            HttpResponse.Close()
        Catch vException As Exception
            With My.Settings
                ' Counts connection failures in the settings; the next reply with status 200
                ' resets the count to 0.
                .EFSTA_STATE_AnzahlAusgefallen += 1
            End With

            ' After the log entry and the message box, End stops the whole application, so no
            ' caller continues after a failed connection.
            mdl_AllgemeineFunktionen.EFSTALog("CATCH ERROR: " & vException.Message & vbNewLine)

            MessageboxSelf("Die Verbindung zum EFSTA Register kann nicht aufgebaut werden. Die technische Sicherheitseinrichtung steht nicht zur Verfügung - das Erstellen von Barbelegen ist nicht möglich. Prüfen Sie die IP-Adresse und die Einstellungen (RN_MULTI ?)" & vbNewLine &
                vbNewLine & "Webservice-Adresse (nicht erreichbar): " & "http://" & My.Settings.EFSTA_IP & "/state" & vbNewLine & "Fehler: " & vException.Message, "EFSTA Webservice nicht erreichbar!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
            ret = "ERROR"

        End Try

        ' Returns RC, for example OK, for a single-transaction reply, "ERROR" for a non-200
        ' success status, and Nothing in the TraSC branch.
        Return ret

    End Function

    ''' <summary>
    ''' Copies up to ten Tag Label/Value pairs into slots 1 to 10 of EFSTA_D_TRA(1). Each pass
    ''' shortens Rest to the text after its last match, so the x-th label and the value after it
    ''' land in slot x; once no Tag is left, later passes leave their slots unset. Example: &lt;Tag
    ''' Label="A" Value="B"/&gt; gives label A and value B in slot 1.
    ''' </summary>
    Sub LeseLabelValuesAusXMLBlock_DE(Allezeichen As String)
        Dim Rest As String = Trim(Allezeichen)
        Dim Pos As Integer

        For x As Integer = 1 To 10
            Pos = InStr(Rest, "<Tag Label=" & Chr(34), CompareMethod.Text)
            If Pos > 0 Then
                ' The pattern <Tag Label=" is 12 characters long and starts at Pos, so keeping
                ' Length - Pos - 11 characters from the right leaves exactly the text after its
                ' quote; Left$ then takes everything up to the closing quote.
                Rest = Right$(Rest, Rest.Length - Pos - 11)
                Pos = InStr(Rest, Chr(34), CompareMethod.Text)
                EFSTA_D_TRA(1).Tag_Label(x) = Left$(Rest, Pos - 1)
            End If

            Pos = InStr(Rest, " Value=" & Chr(34), CompareMethod.Text)
            If Pos > 0 Then
                ' The same cut for the 8-character pattern space Value=quote: Length - Pos - 7
                ' keeps the text after the quote. This search runs even when the pass found no
                ' Label.
                Rest = Right$(Rest, Rest.Length - Pos - 7)
                Pos = InStr(Rest, Chr(34), CompareMethod.Text)
                EFSTA_D_TRA(1).Tag_Value(x) = Left$(Rest, Pos - 1)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Returns the text between &lt;Name&gt; and the next "&lt;", or "" when the opening tag is
    ''' missing. Example with "&lt;ZI&gt;123&lt;/ZI&gt;" and ZI: Pos = 1 + 4 - 1 = 4 (the "&gt;"),
    ''' Right$ keeps 12 - 4 = 8 characters "123&lt;/ZI&gt;", the next "&lt;" is at 4, so Left$
    ''' returns "123". A tag with attributes is not matched, and a tag whose content begins with a
    ''' child element yields "".
    ''' </summary>
    Function LeseWertAusXMLBlock_DE(Allezeichen As String, Suchstring As String) As String
        Dim Rest As String
        Dim Pos As Integer

        ' The search on the untrimmed text only decides the early return; the position is computed
        ' again on the trimmed copy because Trim$ can shift it.
        Pos = InStr(Allezeichen, "<" & Suchstring & ">", CompareMethod.Text)
        If Pos = 0 Then Return ""
        Rest = Trim$(Allezeichen)
        Pos = InStr(Rest, "<" & Suchstring & ">", CompareMethod.Text) + ("<" & Suchstring & ">").Length - 1
        Rest = Right$(Rest, Rest.Length - Pos)
        Pos = InStr(Rest, "<", CompareMethod.Text) - 1
        Return Left$(Rest, Pos)

    End Function

    ''' <summary>
    ''' Reads a double-quoted attribute from the first opening tag whose name starts with Subsring.
    ''' Example with &lt;TraC SQ="5"&gt; (13 characters) and SQ: the text SQ=" starts at 7, Right$
    ''' keeps 13 - 7 - 2 - 1 = 3 characters 5"&gt;, and the quote at 2 leaves "5".
    ''' </summary>
    Function LeseWertAusItem_DE(AlleZeichen As String, Subsring As String, SuchString As String) As String
        Dim wert, Rest As String
        Dim pos As Integer

        Rest = Trim$(AlleZeichen)
        ' A prefix match: "<" followed by Subsring also matches longer tag names that start the
        ' same way, and the first such tag in the reply is used.
        pos = InStr(Rest, "<" & Subsring, CompareMethod.Text)
        If pos > 0 Then
            ' Keeps the text from "<" up to the first ">", so only the attributes of that opening
            ' tag are searched, never those of its children.
            Rest = Right$(Rest, Rest.Length - pos + 1)
            pos = InStr(Rest, ">", CompareMethod.Text)
            Rest = Left$(Rest, pos)
        Else
            Return ""
        End If

        wert = ""
        Dim position As Integer = 0
        Dim EndeString As String = ""
        ' The attribute is found as plain text, so the first place where the name followed by ="
        ' occurs in the tag counts; a single-quoted attribute is not found and gives "".
        position = InStr(Rest, SuchString & "=" & Chr(34), CompareMethod.Text)
        If position = 0 Then Return ""
        wert = Right$(Rest, Rest.Length - position - SuchString.Length - 1)
        Dim EndePos As Integer = InStr(wert, Chr(34), CompareMethod.Text)
        EndeString = Left$(wert, EndePos - 1)
        wert = EndeString
        Return wert
    End Function

    ''' <summary>
    ''' Signs a daily closing with NFS Z, the given number as TN and the total as T. The TID is
    ''' requested through EFSTAD_GetNewTID while the string is built, so each call makes two
    ''' register posts. Opr is the current operator index and OprN that operator's name; the result
    ''' is left in EFSTA_D_TRA(1).
    ''' </summary>
    Public Sub TSE_Tagesabschluss(Znummer As Integer, ZSumme As Double, BezeichnungDN As String)

        If My.Settings.EFSTAD_KassennummerTT = "" Then
            MessageboxSelf("Kassen-ID fehlt!", "Kassen-ID fehlt!",
                           MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim xmlTra As String = "<Tra>" &
            "<ESR TL='" & My.Settings.EFSTAD_KassennummerTL & "' TT='" & My.Settings.EFSTAD_KassennummerTT &
                    "' NFS='Z' TID='" & EFSTAD_GetNewTID() & "' " &
                    " TN='" & Znummer.ToString &
                    "' DN='" & AttributText(BezeichnungDN) &
                    "' T='" & mdl_AllgemeineFunktionen.ZahlMitPunkt(ZSumme) &
                    "' Opr='" & BedienerIndex.ToString &
                    "' OprN='" & AttributText(Bediener(BedienerIndex).Name) &
                    "'/></Tra>"

        SendEFSTA_V2_DE(xmlTra)

    End Sub


    ''' <summary>
    ''' Formats the message fields and non-empty tag pairs of the last reply for display. It needs
    ''' an earlier SendEFSTA_V2_DE call, because EFSTA_D_TRA is only created there.
    ''' </summary>
    Public Function ZeigeDebugTSELabels() As String
        Dim Text As String = ""
        Text = Text & "ErrorCode: " & EFSTA_D_TRA(1).ErrorCode & vbNewLine
        Text = Text & "UserMessage: " & EFSTA_D_TRA(1).UserMessage & vbNewLine
        Text = Text & "Warning: " & EFSTA_D_TRA(1).Warning & vbNewLine
        Text = Text & "TID: " & EFSTA_D_TRA(1).TID & vbNewLine
        Text = Text & "CODE: " & EFSTA_D_TRA(1).Code & vbNewLine
        For x As Integer = 1 To 10
            ' Slots that were never set are Nothing, which VB's <> treats as equal to "", so they
            ' are skipped.
            If EFSTA_D_TRA(1).Tag_Label(x) <> "" Then
                Text = Text & EFSTA_D_TRA(1).Tag_Label(x) & " " & EFSTA_D_TRA(1).Tag_Value(x) & vbNewLine
            End If
        Next
        Return Text
    End Function

    ''' <summary>
    ''' Downloads the register's export for register number TL_TT and saves it in Zielordner, with a
    ''' name taken from the response headers or built from the content type.
    ''' </summary>
    Public Sub EfstaDEPExportD(Zielordner As String)
        Dim tsePfad As String = "http://" & My.Settings.EFSTA_IP & ":5618/control/exportDSFinVK?RN=" & My.Settings.EFSTAD_KassennummerTL & "_" & My.Settings.EFSTAD_KassennummerTT & "&Open=on"
        Dim ext As String = ""
        Dim filename As String = ""
        Dim data As Byte()

        Try
            Dim url As New Uri(tsePfad)
            Dim hrequest As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
            ' 3 * 60 * 1000 = 180000 ms, three minutes, much longer than the 10- and 20-second
            ' timeouts of the status and register calls.
            hrequest.Timeout = 3 * 60 * 1000

            Using tseResponse As HttpWebResponse = CType(hrequest.GetResponse(), HttpWebResponse)

            Dim filenamePre As String = tseResponse.ContentType

            ' The whole header value is compared, so a content type that carries a charset
            ' parameter falls to the .json default.
            Select Case filenamePre
                Case "application/zip"
                    ext = ".zip"
                Case "application/json"
                    ext = ".json"
                Case "text/json"
                    ext = ".json"
                Case "application/csv"
                    ext = ".csv"
                Case "application/xml"
                    ext = ".xml"
                Case Else
                    ext = ".json"
            End Select

            filename = "DEP_" & My.Settings.EFSTAD_KassennummerTT & ext
            ' A header whose value contains attachment;filename= (with no space) replaces the
            ' default name; Path.GetFileName drops any folder part, so the file stays in
            ' Zielordner.
            For i As Integer = 0 To tseResponse.Headers.Count - 1
                If InStr(tseResponse.Headers(i).ToString, "attachment;filename=", CompareMethod.Text) <> 0 Then
                    filename = Path.GetFileName(tseResponse.Headers(i).ToString.Replace("attachment;filename=", ""))
                    Exit For
                End If
            Next

            ' Example: TT 2, content type application/zip and no filename header give DEP_2.zip,
            ' which then becomes 2_DEP_2.zip.
            filename = My.Settings.EFSTAD_KassennummerTT & "_" & filename

            Dim tseStream As Stream = tseResponse.GetResponseStream()
            ' New Byte(4096) has 4097 elements in VB. Each read takes at most 4096 bytes, and the
            ' loop ends when Read returns 0 at the end of the body.
            Dim buffer As Byte() = New Byte(4096) {}
            Dim bytesread As Integer
            Dim ms As New MemoryStream

            Do
                bytesread = tseStream.Read(buffer, 0, 4096)
                If (bytesread > 0) Then
                    ms.Write(buffer, 0, bytesread)
                End If
            Loop While (bytesread > 0)

            tseStream.Close()
            tseResponse.Close()

            data = ms.ToArray
            End Using

        Catch ex As Exception
            MessageboxSelf("Fehler beim Exportieren der Daten: " & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Dim ms As New MemoryStream
            ' After a failed download nothing is written, so an earlier export stays in place.
            data = ms.ToArray
            Exit Sub
        End Try

        'write File
        Try
            ' WriteAllBytes replaces an existing file with the same name.
            File.WriteAllBytes(Path.Combine(Zielordner, filename), data)
        Catch ex As Exception
            MessageboxSelf("Auf den Registerpfad '" & tsePfad & "' kann nicht zugegriffen werden!" & vbNewLine & vbNewLine & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Queries /control/tse and logs the reply. It returns the IP plus the body when the body
    ''' contains SERIAL, an explanatory text when it does not, and "" after a connection error.
    ''' </summary>
    Public Function GetTSE_STATE() As String
        mdl_AllgemeineFunktionen.EFSTALog("Webservice-Adresse: " & "http://" & My.Settings.EFSTA_IP & ":5618/control/tse" & vbNewLine)
        ' DoEvents runs only when the status window setting is on.
        If My.Settings.EFSTA_StatusFensterAnzeigen = True Then Application.DoEvents()

        Try
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create("http://" & My.Settings.EFSTA_IP & ":5618/control/tse"), HttpWebRequest)

            request.Timeout = 10000
            request.ContentType = "application/xml"

            Dim response As HttpWebResponse = request.GetResponse()
            Dim dataStream As Stream = response.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim responseFromServer As String = reader.ReadToEnd()
            mdl_AllgemeineFunktionen.EFSTALog(responseFromServer & vbNewLine)
            reader.Close()
            dataStream.Close()

            reader = Nothing
            dataStream = Nothing
            request = Nothing
            response = Nothing
            ' When the text SERIAL is present, in any case, serial and expiry are read by path
            ' lookups into the module globals that PruefeTSEExpire-style checks and other code can
            ' use.
            If InStr(UCase(responseFromServer), "SERIAL", CompareMethod.Text) <> 0 Then

                EFSTA_D_TSESerial = LeseWertAusXML(responseFromServer, "tseA/tse/Serial")
                EFSTA_D_EXPIRY = LeseWertAusXML(responseFromServer, "tseA/tse/Expiry")

                GetTSE_STATE = "EFSTA Webservice IP: " & My.Settings.EFSTA_IP & vbNewLine & vbNewLine & responseFromServer
            Else
                EFSTA_D_TSESerial = ""
                EFSTA_D_EXPIRY = ""
                GetTSE_STATE = "EFSTA Webservice nicht erreichbar bzw. falsche Rückmeldung vom Register:" & vbNewLine & vbNewLine & responseFromServer
            End If

        Catch ex As Exception
            MessageboxSelf("Die Verbindung zum EFSTA Webservice kann nicht aufgebaut werden. Die technische Sicherheitseinrichtung steht nicht zur Verfügung - das Erstellen von Barbelegen ist nicht möglich." & vbNewLine &
                vbNewLine & "Webservice-Adresse (nicht erreichbar): " & "http://" & My.Settings.EFSTA_IP & "/control/tse" & vbNewLine & "Fehler: " & ex.Message, "EFSTA Webservice nicht erreichbar!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Dim failed As Boolean = True
            Return ""
        End Try

    End Function


    ''' <summary>
    ''' Posts a TraS request with the register IDs and returns the TID parsed from the reply.
    ''' Because it goes through SendEFSTA_V2_DE it overwrites EFSTA_D_TRA and the global strings,
    ''' and the senders call it inside their string expressions, before their own post.
    ''' </summary>
    Public Function EFSTAD_GetNewTID() As String

        Dim xmlTra As String = "<TraS><ESR TL=" & Chr(34) & My.Settings.EFSTAD_KassennummerTL & Chr(34) & " TT=" & Chr(34) & My.Settings.EFSTAD_KassennummerTT & Chr(34) & "/></TraS>"
        SendEFSTA_V2_DE(xmlTra)
        Return EFSTA_D_TRA(1).TID
    End Function

#Region "Config"

    ''' <summary>
    ''' Posts a configuration document to /cfg. Unlike SendEFSTA_V2_DE it has no Try, no "&amp;"
    ''' replacement and no parsing, so network errors and error statuses propagate as exceptions.
    ''' The reply is kept only in EFSTAD_GlobalEmpfangsString, and the return value is always "".
    ''' </summary>
    Function EFR_CFG_Senden(Datenstring As String) As String

        EFSTAD_GlobalSendString = Datenstring

        ' UMWANDELN IN EFA-DEFINIERTES DATENFORMAT
        Dim PostDaten As Byte() = StrToByteArray(Datenstring) ' Real UTF-8 conversion

        ' VERBINDUNG MIT EFSTA REGISTERN
        mdl_AllgemeineFunktionen.EFSTALog("OUTGOING XML:" & vbNewLine & Datenstring & vbNewLine)
        Application.DoEvents()

        mdl_AllgemeineFunktionen.EFSTALog("Zielregister: " & "http://" & My.Settings.EFSTA_IP & ":5618/cfg" & vbNewLine)
        Application.DoEvents()

        Dim HttpRequest As WebRequest = WebRequest.Create("http://" & My.Settings.EFSTA_IP & ":5618/cfg")
        HttpRequest.Timeout = 20000

        HttpRequest.ContentType = "application/vnd.efsta.efr.v1+xml; encoding='utf-8'"
        HttpRequest.ContentLength = (PostDaten.Length)
        HttpRequest.Method = WebRequestMethods.Http.Post
        Dim newStream As System.IO.Stream = HttpRequest.GetRequestStream()
        newStream.Write(PostDaten, 0, PostDaten.Length)
        newStream.Close()
        ' Error status codes throw here and reach the caller directly.
        Dim HttpResponse As HttpWebResponse = HttpRequest.GetResponse
        Dim datan As String
        EFSTAD_GlobalEmpfangsString = ""
        If (HttpResponse.StatusCode = HttpStatusCode.OK) Then

            Dim receiveStream As System.IO.Stream = HttpResponse.GetResponseStream()
            Dim sr As New System.IO.StreamReader(receiveStream)
            datan = sr.ReadToEnd()
            sr.Close()
            mdl_AllgemeineFunktionen.EFSTALog(vbNewLine & "RECEIVE: " & vbNewLine & datan & vbNewLine)

            EFSTAD_GlobalEmpfangsString = datan
        Else
            mdl_AllgemeineFunktionen.EFSTALog("ERROR: " & HttpResponse.StatusCode.ToString & vbNewLine)

            MessageboxSelf("Register konnte nicht korrekt angesprochen werden", "EFSTA-Register Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

        HttpResponse.Close()

        Return ""

    End Function

    ''' <summary>
    ''' GETs the configuration for register number TL_TT and returns the body, or "" after showing a
    ''' message on any exception.
    ''' </summary>
    Public Function EFR_CFG_Auslesen() As String
        mdl_AllgemeineFunktionen.EFSTALog("Webservice-Adresse: " & "http://" & My.Settings.EFSTA_IP & ":5618/cfg?RN=" & My.Settings.EFSTAD_KassennummerTL & "_" & My.Settings.EFSTAD_KassennummerTT & vbNewLine)

        Try
            Dim request As HttpWebRequest = DirectCast(WebRequest.Create("http://" & My.Settings.EFSTA_IP & ":5618/cfg?RN=" & My.Settings.EFSTAD_KassennummerTL & "_" & My.Settings.EFSTAD_KassennummerTT), HttpWebRequest)

            request.Timeout = 10000
            request.ContentType = "application/xml"

            Dim response As HttpWebResponse = request.GetResponse()
            Dim dataStream As Stream = response.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim responseFromServer As String = reader.ReadToEnd()
            mdl_AllgemeineFunktionen.EFSTALog(responseFromServer & vbNewLine)
            reader.Close()
            dataStream.Close()

            reader = Nothing
            dataStream = Nothing
            request = Nothing
            response = Nothing

            EFR_CFG_Auslesen = responseFromServer


        Catch ex As Exception
            MessageboxSelf("Webservice-Adresse (nicht erreichbar oder unerwartete Rückgabe): " & vbNewLine &
                    vbNewLine & "http://" & My.Settings.EFSTA_IP & "/cfg" & vbNewLine & vbNewLine & "Fehler: " & ex.Message, "EFSTA Webservice nicht erreichbar!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return ""
        End Try


    End Function

#End Region


    ''' <summary>
    ''' Returns an attribute with a leading space and single quotes, or "" to leave it out when the
    ''' value is Nothing or its text is empty. Example: "Kaffee 'Extra'" with Dsc gives "
    ''' Dsc='Kaffee  Extra '".
    ''' </summary>
    Public Function XMLTag_Hinzufuegen(Wert As Object, Tag As String) As String
        If IsNothing(Wert) Then Return ""
        If Wert.ToString = "" Then Return ""
        ' Boxed Double and Integer values go through ZahlMitPunkt, and zero is kept because its
        ' text is not empty, so an Integer PN is always written, as 0 when unset.
        If TypeOf Wert Is Double Or TypeOf Wert Is Integer Then Return " " & Tag & "=" & Chr(39) & mdl_AllgemeineFunktionen.ZahlMitPunkt(CDbl(Wert)) & Chr(39)
        Dim WertString As String = Wert.ToString
        ' Both quote characters become spaces, so the single-quoted attribute cannot be closed
        ' early; "<" is kept here.
        WertString = Replace(WertString, Chr(39), " ", 1, -1, CompareMethod.Text)
        WertString = Replace(WertString, Chr(34), " ", 1, -1, CompareMethod.Text)
        Return " " & Tag & "=" & Chr(39) & WertString & Chr(39)
    End Function

    ''' <summary>
    ''' Used for DN, OprN and the cash-book Dsc, which are placed directly into single-quoted
    ''' attributes without XMLTag_Hinzufuegen.
    ''' </summary>
    Private Function AttributText(Wert As String) As String
        ' Apostrophes and "<" become spaces so the value stays inside a single-quoted attribute.
        Wert = Replace(Wert, Chr(39), " ", 1, -1, CompareMethod.Text)
        Return Replace(Wert, "<", " ", 1, -1, CompareMethod.Text)
    End Function
    ''' <summary>
    ''' Builds a complete receipt from slot 1 of EFSTA_D_ESR and EFSTA_D_Ctm, the position slots and
    ''' pay slots 1 and 2, and posts it. The fresh TID is requested first, because VB evaluates the
    ''' concatenation from left to right.
    ''' </summary>
    Public Sub SendeRechnung_EFSTAD()

        Dim xmlTra As String = "<Tra>" & vbNewLine &
            "<ESR TID='" & EFSTAD_GetNewTID() & "' TL='" & My.Settings.EFSTAD_KassennummerTL &
                    "' TT='" & My.Settings.EFSTAD_KassennummerTT &
                    "' T='" & ZahlMitPunkt(EFSTA_D_ESR(1).T) &
                    "' DT='" & EFSTA_D_ESR(1).DT &
                    "' DN='" & AttributText(EFSTA_D_ESR(1).DN) &
                    "' Opr='" & EFSTA_D_ESR(1).Opr.ToString &
                    "' OprN='" & AttributText(EFSTA_D_ESR(1).OprN) &
                    "' "

        ' A Date compared with Nothing is compared with the default date, so an unset D or D0 is
        ' left out; in the format string T is not a format letter and is copied literally.
        If EFSTA_D_ESR(1).D <> Nothing Then
            xmlTra = xmlTra & "D='" & EFSTA_D_ESR(1).D.ToString("yyyy-MM-ddTHH:mm:ss") & "' "
        End If

        If EFSTA_D_ESR(1).D0 <> Nothing Then
            xmlTra = xmlTra & "D0='" & EFSTA_D_ESR(1).D0.ToString("yyyy-MM-ddTHH:mm:ss") & "' "
        End If

        If EFSTA_D_ESR(1).NFS <> "" Then
            xmlTra = xmlTra & "NFS='" & EFSTA_D_ESR(1).NFS & "' "
        End If

        ' TP closes the ESR start tag and is written even when empty, as TP=''.
        xmlTra = xmlTra & "TP='" & EFSTA_D_ESR(1).TP & "'>" & vbNewLine

        Dim CtmString As String
        ' The customer element appears only when CN is set; each of the other fields is dropped on
        ' its own when empty.
        If EFSTA_D_Ctm(1).CN <> "" Then

            CtmString = "<Ctm "
            CtmString = CtmString & XMLTag_Hinzufuegen(EFSTA_D_Ctm(1).CN, "CN")
            CtmString = CtmString & XMLTag_Hinzufuegen(EFSTA_D_Ctm(1).Cat, "Cat")
            CtmString = CtmString & XMLTag_Hinzufuegen(EFSTA_D_Ctm(1).Nam, "Nam")
            CtmString = CtmString & XMLTag_Hinzufuegen(EFSTA_D_Ctm(1).Nam2, "Nam2")
            CtmString = CtmString & XMLTag_Hinzufuegen(EFSTA_D_Ctm(1).Adr, "Adr")
            CtmString = CtmString & XMLTag_Hinzufuegen(EFSTA_D_Ctm(1).Adr2, "Adr2")
            CtmString = CtmString & XMLTag_Hinzufuegen(EFSTA_D_Ctm(1).Zip, "Zip")
            CtmString = CtmString & XMLTag_Hinzufuegen(EFSTA_D_Ctm(1).City, "City")
            CtmString = CtmString & XMLTag_Hinzufuegen(EFSTA_D_Ctm(1).Ctry, "CTry")
            CtmString = CtmString & XMLTag_Hinzufuegen(EFSTA_D_Ctm(1).TaxId, "TaxId")
            CtmString = CtmString & " />"

            xmlTra = xmlTra & CtmString & vbNewLine
        End If

        xmlTra = xmlTra & "<PosA>" & vbNewLine
        ' The loop bound comes from MaxArtikelAufTischEver, so EFSTA_D_PosA must reach at least
        ' that index.
        Dim MaxArtikel As Integer = MaxArtikelAufTischEver
        Dim PosString As String
        For x As Integer = 1 To MaxArtikel

            If EFSTA_D_PosA(x).Dsc <> "" Then

                PosString = "<Pos"
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).PTY, "PTY")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).PN, "PN")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).Dsc, "Dsc")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).TaxG, "TaxG")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).Amt, "Amt")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).Qty, "Qty")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).QtyU, "QtyU")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).Pri, "Pri")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).INU, "In")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).ID, "ID")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).Cat, "Cat")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).CatN, "CatN")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).VouID, "VouID")
                PosString = PosString & XMLTag_Hinzufuegen(EFSTA_D_PosA(x).Inhouse, "Inhouse")
                PosString = PosString & "/>"

                xmlTra = xmlTra & PosString & vbNewLine
            End If

        Next
        xmlTra = xmlTra & "</PosA>" & vbNewLine
        ' ORDER receipts, in any case, leave out PayA; for other receipts PayA is written even
        ' when both pay slots are empty.
        If (EFSTA_D_ESR(1).NFS = "ORDER") = False Then
            xmlTra = xmlTra & "<PayA>" & vbNewLine

            Dim PayString As String
            For x As Integer = 1 To 2
                If EFSTA_D_PayA(x).Dsc <> "" Then

                    PayString = "<Pay"
                    PayString = PayString & XMLTag_Hinzufuegen(EFSTA_D_PayA(x).Dsc, "Dsc")
                    PayString = PayString & XMLTag_Hinzufuegen(EFSTA_D_PayA(x).Amt, "Amt")
                    PayString = PayString & XMLTag_Hinzufuegen(EFSTA_D_PayA(x).UID, "UID")
                    PayString = PayString & XMLTag_Hinzufuegen(EFSTA_D_PayA(x).PayG, "PayG")
                    ' FAmt is sent only together with a currency code.
                    If (EFSTA_D_PayA(x).CC <> "") Then
                        PayString = PayString & XMLTag_Hinzufuegen(EFSTA_D_PayA(x).CC, "CC")
                        PayString = PayString & XMLTag_Hinzufuegen(EFSTA_D_PayA(x).FAmt, "FAmt")
                    End If
                    PayString = PayString & "/>"

                    xmlTra = xmlTra & PayString & vbNewLine
                End If

            Next
            xmlTra = xmlTra & "</PayA>" & vbNewLine
        End If
        xmlTra = xmlTra & "</ESR>" & vbNewLine
        xmlTra = xmlTra & "</Tra>"

        SendEFSTA_V2_DE(xmlTra)

    End Sub

    ''' <summary>
    ''' Posts a payment-only transaction: the same ESR header as the receipt but without D, D0 and
    ''' NFS, with no customer or positions, and pay slots 1 and 2 without CC and FAmt.
    ''' </summary>
    Public Sub SendeZahlung_EFSTAD()

        Dim xmlTra As String = "<Tra>" & vbNewLine &
            "<ESR TID='" & EFSTAD_GetNewTID() & "' TL='" & My.Settings.EFSTAD_KassennummerTL &
                    "' TT='" & My.Settings.EFSTAD_KassennummerTT &
                    "' T='" & ZahlMitPunkt(EFSTA_D_ESR(1).T) &
                    "' DT='" & EFSTA_D_ESR(1).DT &
                    "' DN='" & AttributText(EFSTA_D_ESR(1).DN) &
                    "' Opr='" & EFSTA_D_ESR(1).Opr.ToString &
                    "' OprN='" & AttributText(EFSTA_D_ESR(1).OprN) &
                    "' TP='" & EFSTA_D_ESR(1).TP &
                    "'>" &
                    vbNewLine

        xmlTra = xmlTra & "<PayA>" & vbNewLine
        Dim PayString As String
        For x As Integer = 1 To 2
            If EFSTA_D_PayA(x).Dsc <> "" Then

                PayString = "<Pay"
                PayString = PayString & XMLTag_Hinzufuegen(EFSTA_D_PayA(x).Dsc, "Dsc")
                PayString = PayString & XMLTag_Hinzufuegen(EFSTA_D_PayA(x).Amt, "Amt")
                PayString = PayString & XMLTag_Hinzufuegen(EFSTA_D_PayA(x).UID, "UID")
                PayString = PayString & XMLTag_Hinzufuegen(EFSTA_D_PayA(x).PayG, "PayG")
                PayString = PayString & "/>"

                xmlTra = xmlTra & PayString & vbNewLine
            End If

        Next
        xmlTra = xmlTra & "</PayA>" & vbNewLine

        xmlTra = xmlTra & "</ESR>" & vbNewLine
        xmlTra = xmlTra & "</Tra>"

        SendEFSTA_V2_DE(xmlTra)

    End Sub

    ''' <summary>
    ''' Runs only with both register IDs set, the service active and country setting 2. It signs a
    ''' zero-amount TRAINING transaction with one zero cash payment to check the TSE at startup,
    ''' then evaluates the reply.
    ''' </summary>
    Public Sub Programmstartsignatur_Deutschland()

        If My.Settings.EFSTAD_KassennummerTT = "" Or My.Settings.EFSTAD_KassennummerTL = "" Then Exit Sub

        If (My.Settings.EFSTA_active = False) Then Exit Sub

        If (My.Settings.EFSTA_Land <> 2) Then Exit Sub

        Dim SignatureString As String
        ' The TID is requested before the string is built, so the nested post has finished by the
        ' time the signature is sent.
        Dim StartSequenceNumber As String = EFSTAD_GetNewTID()

        SignatureString = "<Tra>" &
        "<ESR TL=" & Chr(34) & My.Settings.EFSTAD_KassennummerTL & Chr(34) &
        " TT=" & Chr(34) & My.Settings.EFSTAD_KassennummerTT & Chr(34) &
        " NFS=" & Chr(34) & "TRAINING" & Chr(34) & " TID=" & Chr(34) & StartSequenceNumber & Chr(34) &
        "  DN=" & Chr(34) & "Programmstartsignatur zur Kontrolle der Funktikonen der TSE" & Chr(34) &
        " T=" & Chr(34) & "0" & Chr(34) & ">" &
        "<PayA><Pay Dsc='Bar' PayG='0' Amt='0'/></PayA>" &
        "</ESR>" &
        "</Tra>"

        SendEFSTA_V2_DE(SignatureString)

        ' Sollte eine TSE Warning etc. vorhanden sein oder ein Fehler passiert sein, dann hier warnen!

        If EFSTA_D_TRA(1).Warning <> "" Or EFSTA_D_TRA(1).UserMessage <> "" Or EFSTA_D_TRA(1).ErrorCode <> "" Then
            Dim BeschreibungFehlerCode As String = ""
            ' The warning text is searched for fixed markers. Only the markers checked in this
            ' line and the next lead to a message box; the other markers only choose a
            ' description.
            If EFSTA_D_TRA(1).Warning.Contains("#TSE_NF") Or EFSTA_D_TRA(1).Warning.Contains("UNLOADED") Then BeschreibungFehlerCode = "Vermutlicher Fehler: USB TSE ist nicht angesteckt oder wird nicht erkannt. Lösung: Windows Updates abschließen, USB TSE anstecken und Computer neu starten."
            If EFSTA_D_TRA(1).Warning.Contains("#TSE_NF") Or EFSTA_D_TRA(1).Warning.Contains("UNLOADED") Then MessageboxSelf("Warning: " & EFSTA_D_TRA(1).Warning & vbNewLine & "UserMessage:" & EFSTA_D_TRA(1).UserMessage & vbNewLine & "ErrorCode: " & EFSTA_D_TRA(1).ErrorCode & vbNewLine & vbNewLine & BeschreibungFehlerCode, "TSE-Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            If EFSTA_D_TRA(1).Warning.Contains("OPENING") Or EFSTA_D_TRA(1).Warning.Contains("OFFLINE") Or EFSTA_D_TRA(1).Warning.Contains("CONNREFUSED") Or EFSTA_D_TRA(1).Warning.Contains("#TSE_DN_11") Or EFSTA_D_TRA(1).Warning.Contains("#DATE_NV") Then BeschreibungFehlerCode = "Vermutliche Ursache: USB TSE wird gerade initialisiert (nach dem neu Anstecken) oder der PC wurde erst kürzlich hochgefahren. Lösung: Warten Sie 30 Sekunden und starten danach die Software neu."
            ' Every reply with a warning, user message or error code is written to the error log,
            ' joined with " | ".
            mdl_AllgemeineFunktionen.ErrorLog("TSE: " & EFSTA_D_TRA(1).Warning & " | " & EFSTA_D_TRA(1).UserMessage & " | " & EFSTA_D_TRA(1).ErrorCode, False)
        End If

    End Sub
    ''' <summary>
    ''' Sends an abort: an ESR with operator, optional date, TP and a fresh TID from
    ''' EFSTAD_GetNewTID, but with no amount, positions or payments.
    ''' </summary>
    Public Sub SendeEFSTADAbbruch(TID As String)

        Dim EFSTAD_xmlESR As String = "<Tra>" & vbNewLine &
            "<ESR TID='" & EFSTAD_GetNewTID() & "' TL='" & My.Settings.EFSTAD_KassennummerTL &
                    "' TT='" & My.Settings.EFSTAD_KassennummerTT &
                    "' Opr='" & EFSTA_D_ESR(1).Opr.ToString &
                    "' OprN='" & AttributText(EFSTA_D_ESR(1).OprN) &
                    "' "

        If EFSTA_D_ESR(1).D <> Nothing Then
            EFSTAD_xmlESR = EFSTAD_xmlESR & "D='" & EFSTA_D_ESR(1).D.ToString("yyyy-MM-ddTHH:mm:ss") & "' "
        End If
        ' NFS ABORT marks the transaction, and the ESR element closes itself here.
        EFSTAD_xmlESR = EFSTAD_xmlESR & "NFS='ABORT' TP='" & EFSTA_D_ESR(1).TP & "'/></Tra>" & vbNewLine
        SendEFSTA_V2_DE(EFSTAD_xmlESR)

    End Sub


    ''' <summary>
    ''' Signs a cash-book entry as one position with PN 1 and one cash payment, both for amount T,
    ''' with the caller's NFS and TN. Any warning in the reply is both logged and shown.
    ''' </summary>
    Public Sub SigniereKassenbuchDeutschland(DSC As String, T As Double, NFS As String, TN As Integer)

        ' The multi-line string literal keeps its line breaks and indentation, which only adds
        ' whitespace between the XML elements.
        Dim xmlTra As String = "
                        <Tra> <ESR TL='" & My.Settings.EFSTAD_KassennummerTL & "' TT='" & My.Settings.EFSTAD_KassennummerTT & "' TN='" & TN.ToString &
                        "' TID='" & EFSTAD_GetNewTID &
                        "' T='" & mdl_AllgemeineFunktionen.ZahlMitPunkt(T) &
                        "' NFS='" & NFS & "'>
                        <PosA><Pos PN='1' Dsc='" & AttributText(DSC) & "' Amt='" & mdl_AllgemeineFunktionen.ZahlMitPunkt(T) &
                        "'/></PosA>
                        <PayA><Pay Dsc='Bar' PayG='0' Amt='" & mdl_AllgemeineFunktionen.ZahlMitPunkt(T) & "'/></PayA>
                        </ESR></Tra>"

        SendEFSTA_V2_DE(xmlTra)

        ' Sollte eine TSE Warning etc. vorhanden sein oder ein Fehler passiert sein, dann hier warnen!

        If EFSTA_D_TRA(1).Warning <> "" Or EFSTA_D_TRA(1).UserMessage <> "" Or EFSTA_D_TRA(1).ErrorCode <> "" Then
            Dim BeschreibungFehlerCode As String = ""
            If EFSTA_D_TRA(1).Warning.Contains("#TSE_NF") Or EFSTA_D_TRA(1).Warning.Contains("UNLOADED") Then BeschreibungFehlerCode = "Vermutlicher Fehler: USB TSE ist nicht angesteckt oder wird nicht erkannt. 1. Lösung: USB TSE anstecken und Software nach 1 Minute neu starten. 2. Lösung: Computer neu starten."
            If EFSTA_D_TRA(1).Warning.Contains("OPENING") Or EFSTA_D_TRA(1).Warning.Contains("OFFLINE") Or EFSTA_D_TRA(1).Warning.Contains("CONNREFUSED") Or EFSTA_D_TRA(1).Warning.Contains("#TSE_DN_11") Then BeschreibungFehlerCode = "Vermutlicher Fehler: USB TSE wird gerade initialisiert (nach dem neu Anstecken) oder der PC wurde erst kürzlich hochgefahren. Lösung: Warten Sie 30 Sekunden und starten danach die Software neu."
            ' Unlike the startup check, this logs and shows a message for every warning, user
            ' message or error code.
            mdl_AllgemeineFunktionen.ErrorLog("TSE ausgefallen: " & EFSTA_D_TRA(1).Warning & " | " & EFSTA_D_TRA(1).UserMessage & " | " & EFSTA_D_TRA(1).ErrorCode, False)
            mdl_AllgemeineFunktionen.MessageboxSelf("Warning: " & EFSTA_D_TRA(1).Warning & vbNewLine & "UserMessage:" & EFSTA_D_TRA(1).UserMessage & vbNewLine & "ErrorCode: " & EFSTA_D_TRA(1).ErrorCode & vbNewLine & vbNewLine & BeschreibungFehlerCode, "TSE-Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Returns the date between &lt;Expiry&gt; and &lt;/Expiry&gt;, parsed with the current
    ''' culture, or a fixed far-future fallback when either tag is missing; Date.Parse throws on
    ''' text it cannot read.
    ''' </summary>
    Public Function PruefeTSEExpire(TSEString As String) As Date
        If TSEString.Contains("<Expiry>") And TSEString.Contains("</Expiry>") Then

            ' The start of "<Expiry>" plus 7 is its ">", so Right$ keeps the text after it; Left$
            ' then stops before "</Expiry>". Contains is case-sensitive, while InStr here ignores
            ' case.
            Dim Position As Integer = InStr(TSEString, "<Expiry>", CompareMethod.Text) + 7
            TSEString = Right$(TSEString, TSEString.Length - Position)
            Dim Pos As Integer = InStr(TSEString, "</Expiry>", CompareMethod.Text) - 1
            TSEString = Left$(TSEString, Pos)

            Dim realDate As Date
            realDate = Date.Parse(TSEString)
            Return realDate
        Else

            ' The fallback literal is also parsed with the current culture.
            Return Date.Parse("01.01.2099")

        End If

    End Function


End Module
