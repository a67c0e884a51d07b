' Fetches orders from the order API at My.Settings.MergePortURL with HttpClient, flattens their
' JSON into the module's fixed-size global arrays, prints slips for orders not seen before, and
' sends state changes back. The three request methods are Async Sub, so they cannot be awaited:
' each clears Global_Mergeport_Response and later leaves the response body or the exception text
' there. Mergeport_Auswerten_AllOrders can then parse that text, resetting every array and filling
' one order slot per order through Mergeport_VerarbeiteBestellung. Ids of already printed orders
' persist in a text file, and the paging key of a list response is stored in GlobalStartKey for
' the next dated archive request.
Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports Newtonsoft.Json


Module MDL_MergePortOrder

    ''' <summary>
    ''' Each request method below declares its own local HttpClient named HTC, which hides this
    ''' field inside that method.
    ''' </summary>
    Private HTC As HttpClient
    ''' <summary>
    ''' Holds the last response body, an exception message, or "ERROR" from a rejected state call,
    ''' and is reset to an empty string when a request starts, so it cannot tell a failure from a
    ''' success by itself.
    ''' </summary>
    Public Global_Mergeport_Response As String
    Public AktuelleMergePortOrder As Integer
    ''' <summary>
    ''' Number of order slots filled by the last list parse, counting from slot 0.
    ''' </summary>
    Public GlobalAnzahlMergePortBestellungen As Integer
    ''' <summary>
    ''' Paging key read from the last list response; it is Nothing when the response has none, and
    ''' in VB a Nothing string compares equal to "", so the next dated request then adds no
    ''' startKey.
    ''' </summary>
    Public GlobalStartKey As String
    ''' <summary>
    ''' UUIDs read back from the archive file, kept newest first because new ids are inserted at
    ''' position 0.
    ''' </summary>
    Public VerarbeiteteBestellungen As New List(Of String)
    ' Orders, in a list or alone, are read with null values skipped, so a null keeps the member's default.
    Private ReadOnly OhneNullwerte As New JsonSerializerSettings With {.NullValueHandling = NullValueHandling.Ignore}

    ''' <summary>
    ''' Slots are addressed by order index; a bound of 101 gives 102 slots, of which the list parse
    ''' fills at most 101 (0 to 100).
    ''' </summary>
    Public Mergeport_Orders(101) As MergePortOrderStructure
    ''' <summary>
    ''' The second index is the item row, 0 to 500 per order, taken from the item's sortIndex and
    ''' followed by rows for extra costs and discounts.
    ''' </summary>
    Public Mergeport_Items(101, 500) As MergePortItemStructure
    Public Mergeport_AdditionalCosts(101, 10) As MergePortAdditionalCostsStructure
    Public MergeportDiscounts(101, 10) As MergePortDiscountsStructure
    Public Mergeport_PaymentInfo(101) As MergePortPaymentInfoStructure
    Public GlobalLastArchivFlag As Boolean

    ''' <summary>
    ''' Dates are stored after conversion to local time, and Zahlsumme and Trinkgeld in currency
    ''' units, the API amounts divided by 100.
    ''' </summary>
    <Serializable>
    Public Structure MergePortOrderStructure
        Public UUID As String
        Public OrderID As String
        Public SiteID As String
        Public Status As String
        Public Lieferzeit As DateTime
        Public Strasse As String
        Public Hausnummer As String
        Public StockTuer As String
        Public PLZ As String
        Public Ort As String
        Public Land As String
        Public Formatted As String
        Public Anrede As String
        Public Titel As String
        Public Vorname As String
        Public Nachname As String
        Public Firma As String
        Public Telefon As String
        Public Email As String
        Public Bestelldatum As DateTime
        Public Zahlsumme As Double
        Public Hinweis As String
        Public Lieferhinweis As String
        Public providerName As String
        Public Kundennummer As String
        Public WirdGeliefert As Boolean
        Public Abholdatum As DateTime
        Public Lieferdatum As DateTime
        Public tableId As Integer
        Public tableDescription As String
        Public serviceAreaDescription As String
        Public serviceAreaId As String
        Public Trinkgeld As Double
        Public JSON As String
    End Structure

    ''' <summary>
    ''' One row per item, extra cost or discount; Menge is 1 for extra costs and -1 for discounts,
    ''' so Menge times Einzelpreis gives the signed line amount.
    ''' </summary>
    Public Structure MergePortItemStructure
        Public internalId As String
        Public parentId As String
        Public Sortindex As Integer
        Public Menge As Double
        Public Einzelpreis As Double
        Public Steuersatz As Double
        Public Artikelgruppe As String
        Public Artikelbezeichnung As String
        Public Artikelnummer As String
    End Structure

    Public Structure MergePortAdditionalCostsStructure
        Public Name As String
        Public Preis As Double
    End Structure

    Public Structure MergePortDiscountsStructure
        Public Name As String
        Public Preis As Double
    End Structure

    ''' <summary>
    ''' Totals over all payment entries of one order; the flags come from the last entry only.
    ''' </summary>
    Public Structure MergePortPaymentInfoStructure
        Public Gesamtpreis As Double
        Public payOnDelivery As Boolean
        Public paymentType As String
        Public brand As String
        Public multipleOrderPayment As Boolean
    End Structure

    ''' <summary>
    ''' Parses a list response, or a single order when no list key is found, into the global arrays,
    ''' printing each order whose UUID is not yet in the archive file.
    ''' </summary>
    Public Sub Mergeport_Auswerten_AllOrders(JsonString As String)

        Dim Neu As CLS_MergePortOrder.StartkeyWrapper
        Dim NeuWrap As CLS_MergePortOrder.OrderWrapper
        Dim Neu2() As CLS_MergePortOrder.Order


        ' ReDim drops all data from the previous parse before either branch runs, so leftover rows
        ' from an earlier, longer order cannot remain.
        ReDim Mergeport_Orders(101)
        ReDim Mergeport_Items(101, 500)
        ReDim Mergeport_AdditionalCosts(101, 10)
        ReDim MergeportDiscounts(101, 10)
        ReDim Mergeport_PaymentInfo(101)

        ' The check looks for the key "orders" directly followed by a colon; Option Compare Text
        ' and CompareMethod.Text make it case-insensitive.
        If InStr(JsonString, Chr(34) & "orders" & Chr(34) & ":", CompareMethod.Text) = 0 Then

            Mergeport_Auswerten_SingleOrders(JsonString) ' Es gibt keine orders Liste, sondern es wurde nur eine einzelne Bestellung abgerufen

        Else
            Dim Archivdatei As String

            ' The same text is parsed a second time only to pick up the paging key, which the
            ' request method appends as startKey.
            Neu = JsonConvert.DeserializeObject(Of CLS_MergePortOrder.StartkeyWrapper)(JsonString)
            GlobalStartKey = Neu?.startKey?.ToString()

            ' Null values are skipped here, so their members keep their defaults: strings and
            ' objects stay Nothing, numbers 0 and flags False. Text that merely contains "null"
            ' is left as it is.
            NeuWrap = JsonConvert.DeserializeObject(Of CLS_MergePortOrder.OrderWrapper)(JsonString, OhneNullwerte)

            Neu2 = NeuWrap.Orders

            Archivdatei = Path.Combine(FlexX_Datenverzeichnis, "onlineorderall.bfp")

            Dim Index As Integer = 0

            ' Each order is processed into its slot before the print decision, because printing
            ' reads the slot by Index.
            For Each Bestellung In Neu2

                Mergeport_VerarbeiteBestellung(Bestellung, Index)

                ' The id list is rebuilt from the file on every pass and the whole file is
                ' rewritten after each order, so the file matches the list once each order is
                ' done.
                VerarbeiteteBestellungen.Clear()

                If File.Exists(Archivdatei) Then
                    Dim Inhalt() As String = File.ReadAllLines(Archivdatei)
                    For Each item In Inhalt
                        VerarbeiteteBestellungen.Add(item)
                    Next
                End If

                ' Only an id missing from the file counts as new; it is printed once, on the main
                ' printer plus each additional printer whose setting is not empty.
                If VerarbeiteteBestellungen.Contains(CStr(Mergeport_Orders(Index).UUID)) = False Then
                    VerarbeiteteBestellungen.Insert(0, CStr(Mergeport_Orders(Index).UUID))

                    If My.Settings.MergePortDruckeNeueBestellungenAutomatisch = True Then
                        DruckeMergePortBestellZettel(Index, My.Settings.MergePortBestellZetteldrucker)
                        If My.Settings.MergePortBestellZetteldrucker1 <> "" Then DruckeMergePortBestellZettel(Index, My.Settings.MergePortBestellZetteldrucker1)
                        If My.Settings.MergePortBestellZetteldrucker2 <> "" Then DruckeMergePortBestellZettel(Index, My.Settings.MergePortBestellZetteldrucker2)
                    End If

                End If

                ' StreamWriter without append overwrites the file, so it always holds the complete
                ' list with the newest id on the first line.
                Using writer As New StreamWriter(Archivdatei)
                    For Each line As String In VerarbeiteteBestellungen
                        writer.WriteLine(line)
                    Next
                    writer.Flush()
                    writer.Close()
                End Using

                Index = Index + 1

                ' Stops after slot 100, so at most 101 orders are kept and later orders in the
                ' response are ignored.
                If Index > 100 Then Exit For

            Next

            ' Index now equals the number of orders processed, for example 3 after slots 0, 1 and
            ' 2.
            GlobalAnzahlMergePortBestellungen = Index

        End If

    End Sub

    ''' <summary>
    ''' Unlike the list path, the arrays are not reset here, so slot 0 keeps any item rows or
    ''' payment text that this order does not overwrite.
    ''' </summary>
    Public Sub Mergeport_Auswerten_SingleOrders(JsonString As String)
        Dim Neu As CLS_MergePortOrder.Order
        Neu = JsonConvert.DeserializeObject(Of CLS_MergePortOrder.Order)(JsonString, OhneNullwerte)
        Mergeport_VerarbeiteBestellung(Neu, 0)
    End Sub

    ''' <summary>
    ''' Copies one deserialized order into slot Index of the global arrays: header and contact data
    ''' first, then payments, then item rows, extra cost rows and discount rows, each block starting
    ''' after the highest row used so far.
    ''' </summary>
    Public Sub Mergeport_VerarbeiteBestellung(Bestellung As CLS_MergePortOrder.Order, Index As Integer)

        Dim tmpSortIndex As Integer
        Dim HöchsterSortIndex As Integer
        Dim TMP As String = ""

        '' ======================= Headerdaten ======================================

        Mergeport_Orders(Index).UUID = CStr(Bestellung?.id?.ToString())

        ' This keeps the whole order as JSON.
        Mergeport_Orders(Index).JSON = JsonConvert.SerializeObject(Bestellung)

        Mergeport_Orders(Index).OrderID = CStr(Bestellung?.orderId?.ToString())
        Mergeport_Orders(Index).SiteID = CStr(Bestellung?.siteId?.ToString())
        ' The creation date is converted through its text form and then shifted to local time.
        If IsNothing(Bestellung.creationDate) = False Then Mergeport_Orders(Index).Bestelldatum = CDate(Bestellung.creationDate.ToString).ToLocalTime()
        Mergeport_Orders(Index).providerName = CStr(Bestellung?.providerName?.ToString())
        Mergeport_Orders(Index).Hinweis = CStr(Bestellung?.notes?.ToString())
        Mergeport_Orders(Index).Kundennummer = CStr(Bestellung?.customerId?.ToString())
        ' Amounts arrive as whole cents; CInt(1999) / 100 gives 19.99.
        If IsNothing(Bestellung?.amountToPay?.amount) = False Then Mergeport_Orders(Index).Zahlsumme = CInt(Bestellung?.amountToPay?.amount) / 100
        Mergeport_Orders(Index).Status = CStr(Bestellung?.status?.ToString())

        ' Contact fields start as empty strings, so an order with no delivery or pickup block
        ' leaves them empty rather than Nothing.
        Mergeport_Orders(Index).Telefon = ""
        Mergeport_Orders(Index).Email = ""
        Mergeport_Orders(Index).Vorname = ""
        Mergeport_Orders(Index).Nachname = ""
        Mergeport_Orders(Index).Firma = ""

        TMP = ""

        ' When more than one info block is present, later blocks win: pickup overwrites the
        ' delivery contact data and sets WirdGeliefert to False, and in-house ordering sets it
        ' back to True.
        If IsNothing(Bestellung.deliveryInfo) = False Then

            Mergeport_Orders(Index).WirdGeliefert = True
            Mergeport_Orders(Index).Formatted = Bestellung?.deliveryInfo?.formatted?.ToString()
            Mergeport_Orders(Index).Vorname = Bestellung?.deliveryInfo?.firstName?.ToString()
            TMP = Bestellung?.deliveryInfo?.middleName?.ToString()
            ' A value of "0" is blanked.
            If TMP = "0" Then TMP = ""
            ' First and middle name are joined with a space and trimmed, so a blank middle name
            ' leaves no trailing space.
            Mergeport_Orders(Index).Vorname = Mergeport_Orders(Index).Vorname & " " & TMP
            Mergeport_Orders(Index).Vorname = Trim(Mergeport_Orders(Index).Vorname)
            Mergeport_Orders(Index).Nachname = Bestellung?.deliveryInfo?.lastName?.ToString()
            If Mergeport_Orders(Index).Nachname = "0" Then Mergeport_Orders(Index).Nachname = ""
            Mergeport_Orders(Index).PLZ = Bestellung?.deliveryInfo?.zip?.ToString()
            Mergeport_Orders(Index).Land = Bestellung?.deliveryInfo?.country?.ToString()
            Mergeport_Orders(Index).Ort = Bestellung?.deliveryInfo?.city?.ToString()
            Mergeport_Orders(Index).Strasse = Bestellung?.deliveryInfo?.street?.ToString()
            ' Parts are joined with single spaces and only the ends are trimmed, so blank inner
            ' parts leave double spaces: street "Hauptstr", number "5", entrance "0", floor "2"
            ' and apt "" give "Hauptstr 5  2".
            Mergeport_Orders(Index).Strasse = Mergeport_Orders(Index).Strasse & " " & Bestellung?.deliveryInfo?.number?.ToString()
            TMP = Bestellung?.deliveryInfo?.entrance?.ToString()
            If TMP = "0" Then TMP = ""
            Mergeport_Orders(Index).Strasse = Mergeport_Orders(Index).Strasse & " " & TMP
            TMP = Bestellung?.deliveryInfo?.floor?.ToString()
            If TMP = "0" Then TMP = ""
            Mergeport_Orders(Index).Strasse = Mergeport_Orders(Index).Strasse & " " & TMP
            TMP = Bestellung?.deliveryInfo?.apt?.ToString()
            If TMP = "0" Then TMP = ""
            Mergeport_Orders(Index).Strasse = Mergeport_Orders(Index).Strasse & " " & TMP
            Mergeport_Orders(Index).Strasse = Trim(Mergeport_Orders(Index).Strasse)
            Mergeport_Orders(Index).Telefon = Bestellung?.deliveryInfo?.phone?.ToString()
            TMP = Bestellung?.deliveryInfo?.company?.ToString()
            If TMP = "0" Then TMP = ""
            Mergeport_Orders(Index).Firma = TMP
            TMP = Bestellung?.deliveryInfo?.salutation?.ToString()
            If TMP = "0" Then TMP = ""
            Mergeport_Orders(Index).Anrede = TMP
            Mergeport_Orders(Index).Email = Bestellung?.deliveryInfo?.email?.ToString()
            If Mergeport_Orders(Index).Email = "0" Then Mergeport_Orders(Index).Email = ""
            Mergeport_Orders(Index).Lieferhinweis = Bestellung?.deliveryInfo?.comment?.ToString()
            If Mergeport_Orders(Index).Lieferhinweis = "0" Then Mergeport_Orders(Index).Lieferhinweis = ""
            If IsNothing(Bestellung.deliveryInfo.deliveryTime) = False Then Mergeport_Orders(Index).Lieferdatum = CDate(Bestellung.deliveryInfo.deliveryTime).ToLocalTime()

        End If

        ' Pickup values are copied as they come; the "0" blanking of the delivery block is not
        ' applied here.
        If IsNothing(Bestellung.pickupInfo) = False Then
            Mergeport_Orders(Index).WirdGeliefert = False
            Mergeport_Orders(Index).Vorname = Bestellung?.pickupInfo?.firstName?.ToString()
            Mergeport_Orders(Index).Vorname = Mergeport_Orders(Index).Vorname & " " & Bestellung?.pickupInfo?.middleName?.ToString()
            Mergeport_Orders(Index).Vorname = Trim(Mergeport_Orders(Index).Vorname)
            Mergeport_Orders(Index).Nachname = Bestellung?.pickupInfo?.lastName?.ToString()
            If IsNothing(Bestellung.pickupInfo.pickupTime) = False Then Mergeport_Orders(Index).Abholdatum = CDate(Bestellung.pickupInfo.pickupTime).ToLocalTime()
            Mergeport_Orders(Index).Telefon = Bestellung?.pickupInfo?.phone?.ToString()
            Mergeport_Orders(Index).Lieferhinweis = Bestellung?.pickupInfo?.comment?.ToString()
            Mergeport_Orders(Index).Email = Bestellung?.pickupInfo?.email?.ToString()
        End If

        If IsNothing(Bestellung.inHouseOrderingInfo) = False Then
            Mergeport_Orders(Index).WirdGeliefert = True
            Mergeport_Orders(Index).tableId = CInt(Bestellung?.inHouseOrderingInfo?.tableId)
            Mergeport_Orders(Index).tableDescription = Bestellung?.inHouseOrderingInfo?.tableDescription?.ToString()
            Mergeport_Orders(Index).serviceAreaDescription = Bestellung?.inHouseOrderingInfo?.serviceAreaDescription?.ToString()
            Mergeport_Orders(Index).serviceAreaId = Bestellung?.inHouseOrderingInfo?.serviceAreaId?.ToString()
        End If

        If IsNothing(Bestellung.paymentInfo) = False Then

            ' Every payment entry is folded in: brand and paymentType are concatenated without a
            ' separator, so "cash" and "card" give "cashcard", amounts are summed (1000 and 550
            ' give 15.5) and both flags end with the last entry's values.
            For Each item In Bestellung.paymentInfo
                Mergeport_PaymentInfo(Index).payOnDelivery = CBool(item?.payOnDelivery)
                Mergeport_PaymentInfo(Index).multipleOrderPayment = CBool(item?.multipleOrderPayment)
                Mergeport_PaymentInfo(Index).brand = Mergeport_PaymentInfo(Index).brand & item?.brand?.ToString()
                Mergeport_PaymentInfo(Index).paymentType = Mergeport_PaymentInfo(Index).paymentType & item?.paymentType?.ToString()
                Mergeport_PaymentInfo(Index).Gesamtpreis += CInt(item?.amount?.amount) / 100
            Next

        End If

        '' ======================= Positionsdaten ======================================

        tmpSortIndex = 0
        HöchsterSortIndex = 0

        ' Each item is stored at the row given by its sortIndex; an item without one takes the
        ' previous row plus one, so indexes 0, none and 5 fill rows 0, 1 and 5, and a repeated
        ' index overwrites the earlier item.
        For Each Position In Bestellung.items

            If IsNothing(Position.sortIndex) = False Then
                tmpSortIndex = CInt(Position?.sortIndex)
            Else
                tmpSortIndex = tmpSortIndex + 1
            End If

            ' Rows below 0 or beyond the array's upper bound are skipped, and the next item
            ' without a sortIndex continues counting from the skipped value.
            If tmpSortIndex < 0 OrElse tmpSortIndex > Mergeport_Items.GetUpperBound(1) Then Continue For

            If tmpSortIndex > HöchsterSortIndex Then HöchsterSortIndex = tmpSortIndex

            Mergeport_Items(Index, tmpSortIndex).Artikelbezeichnung = Position?.orderItemName?.ToString
            Mergeport_Items(Index, tmpSortIndex).Artikelnummer = Position?.posItemId?.ToString
            ' CInt rounds a fractional quantity to a whole number.
            Mergeport_Items(Index, tmpSortIndex).Menge = CInt(Position?.relativeQuantity)
            Mergeport_Items(Index, tmpSortIndex).Einzelpreis = CInt(Position?.singlePrice?.amount) / 100
            Mergeport_Items(Index, tmpSortIndex).internalId = Position?.internalId?.ToString
            Mergeport_Items(Index, tmpSortIndex).parentId = Position?.parentId?.ToString

        Next

        '' ======================= Zusatzkosten ======================================

        If IsNothing(Bestellung.additionalCosts) = False Then
            ' Extra costs are appended after the highest item row; a tip takes no row and sets
            ' Trinkgeld instead, the last tip replacing any earlier one.
            tmpSortIndex = HöchsterSortIndex + 1
            For Each Position In Bestellung.additionalCosts
                If CBool(Position?.tip) = True Then
                    Mergeport_Orders(Index).Trinkgeld = CInt(Position?.value?.amount) / 100
                ElseIf tmpSortIndex <= Mergeport_Items.GetUpperBound(1) Then
                    Mergeport_Items(Index, tmpSortIndex).Artikelbezeichnung = Position?.name?.ToString()
                    Mergeport_Items(Index, tmpSortIndex).Einzelpreis = CInt(Position?.value?.amount) / 100
                    Mergeport_Items(Index, tmpSortIndex).Menge = 1
                    ' Extra cost rows have no article number of their own, so the first 254
                    ' characters of the name are used.
                    Mergeport_Items(Index, tmpSortIndex).Artikelnummer = Left(Mergeport_Items(Index, tmpSortIndex).Artikelbezeichnung, 254)
                    tmpSortIndex = tmpSortIndex + 1
                End If
            Next
            ' With a highest item row of 5 and one delivery fee plus one tip, the fee goes to row
            ' 6 and this sets the highest row to 6.
            HöchsterSortIndex = tmpSortIndex - 1
        End If

        '' ======================= Rabatte ======================================

        If IsNothing(Bestellung.discounts) = False Then
            ' Discounts follow the last extra cost row and stop once the item rows run out.
            tmpSortIndex = HöchsterSortIndex + 1
            For Each Position In Bestellung.discounts
                If tmpSortIndex > Mergeport_Items.GetUpperBound(1) Then Exit For
                Mergeport_Items(Index, tmpSortIndex).Artikelbezeichnung = Position?.name?.ToString()
                Mergeport_Items(Index, tmpSortIndex).Einzelpreis = CInt(Position?.value?.amount) / 100
                Mergeport_Items(Index, tmpSortIndex).Menge = -1
                Mergeport_Items(Index, tmpSortIndex).Artikelnummer = Left(Mergeport_Items(Index, tmpSortIndex).Artikelbezeichnung, 254)
                tmpSortIndex = tmpSortIndex + 1
            Next
        End If

    End Sub

    ''' <summary>
    ''' API state strings that can be passed as OrderStatus to Set_Mergeport_OrderState_V2.
    ''' </summary>
    Public Structure OrderState
        Public Const rejectedByPOS As String = "rejectedByPOS"
        Public Const fetchedByPOS As String = "fetchedByPOS"
        Public Const acceptedByPOS As String = "acceptedByPOS"
        Public Const preparing As String = "preparing"
        Public Const ready As String = "ready"
        Public Const pickedUp As String = "pickedUp"
        Public Const inDelivery As String = "inDelivery"
        Public Const delivered As String = "delivered"
        Public Const receivedByProvider As String = "receivedByProvider"
        Public Const canceledByProvider As String = "canceledByProvider"
        Public Const canceledByPOS As String = "canceledByPOS"
    End Structure

    ''' <summary>
    ''' Fetches either the active orders or, with Archiv set, all orders or those of one day, and
    ''' leaves the body or the exception message in Global_Mergeport_Response; each request has a
    ''' five second timeout.
    ''' </summary>
    Public Async Sub Get_Mergeport_Orders_V2(Archiv As Boolean, Optional StartDatum As Date = Nothing)

        Try

            Using HTC As New HttpClient()
                Dim Neu As String

                Global_Mergeport_Response = ""

                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

                HTC.DefaultRequestHeaders.Accept.Clear()
                HTC.DefaultRequestHeaders.Add("ContentType", "application/json")
                HTC.DefaultRequestHeaders.Add("Authorization", My.Settings.MergePortAPI)
                HTC.Timeout = New TimeSpan(0, 0, 5)


                If Archiv = True Then
                    Dim StartKeyUrl As String

                    ' An omitted StartDatum is Date's default value, which compares equal to
                    ' Nothing, so the request then goes to the base URL without any filter.
                    If StartDatum = Nothing Then

                        Neu = Await HTC.GetStringAsync(New Uri(My.Settings.MergePortURL))

                    Else

                        ' Adding 1438 minutes to a start at midnight stays on the same calendar
                        ' day, and both format strings fix the times to 00:00:01 and 23:59:59, so
                        ' the range covers that one day.
                        Dim datumBis As DateTime = StartDatum.AddMinutes(1438)

                        'startKey= 2025-1-28T00:00:01Z & dateTo = 2025-02-01 00:00:00.000 z
                        StartKeyUrl = My.Settings.MergePortURL & "?dateFrom=" & StartDatum.ToString("yyyy-MM-ddT00:00:01Z") & "&dateTo=" & datumBis.ToString("yyyy-MM-ddT23:59:59Z")

                        ' The key from the previous list parse continues paging through the same
                        ' range.
                        If GlobalStartKey <> "" Then StartKeyUrl = StartKeyUrl & "&startKey=" & GlobalStartKey

                        Neu = Await HTC.GetStringAsync(New Uri(StartKeyUrl))

                    End If

                Else
                    ' Normale AktiveBestellungen bestellungen abholen
                    Neu = Await HTC.GetStringAsync(New Uri(My.Settings.MergePortURL & "?filter=active"))

                End If

                Global_Mergeport_Response = Neu

            End Using

        Catch ex As Exception
            Global_Mergeport_Response = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Fetches one order by appending its id to the base URL; the result goes to
    ''' Global_Mergeport_Response like the list request.
    ''' </summary>
    Public Async Sub Get_Mergeport_SingelOrder_V2(OrderID As String)

        Try

            Using HTC As New HttpClient()

                Global_Mergeport_Response = ""

                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

                HTC.DefaultRequestHeaders.Accept.Clear()
                HTC.DefaultRequestHeaders.Add("ContentType", "application/json")
                HTC.DefaultRequestHeaders.Add("Authorization", My.Settings.MergePortAPI)
                HTC.Timeout = New TimeSpan(0, 0, 5)

                Dim Neu As String = Await HTC.GetStringAsync(New Uri(My.Settings.MergePortURL & "/" & OrderID))

                Global_Mergeport_Response = Neu

            End Using

        Catch ex As Exception
            Global_Mergeport_Response = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Sends a new state for one order, optionally with a changed time, and stores the response
    ''' body or exception text in Global_Mergeport_Response.
    ''' </summary>
    Public Async Sub Set_Mergeport_OrderState_V2(OrderID As String, OrderStatus As String, Optional TimeChange As Date = Nothing)

        ' Generischer Aufruf, um den Status irgendeiner Bestellung zu ändern

        Dim Neu As String
        Dim HTC_Content As StringContent

        Global_Mergeport_Response = ""

        If OrderID = "" Or OrderStatus = "" Then
            Global_Mergeport_Response = "ERROR"
            MsgBox("falsche parameter")
            Exit Sub
        End If

        ' The body is built with single quotes and then converted, giving for example
        ' {"state":"preparing"}; any apostrophe inside OrderStatus is converted to a double quote
        ' as well.
        Neu = "{'state':'" & OrderStatus & "'"

        If TimeChange <> Nothing Then
            ' The time is written as given, followed by a fixed ".001" and "Z", with no conversion
            ' to UTC.
            Neu = Neu & ",'timeChange': '" & Format(TimeChange, "yyyy-MM-ddTHH:mm:ss.001Z") & "'"
        End If


        Neu = Neu & "}"
        Neu = Neu.Replace("'", Chr(34))

        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Try

            Using HTC As New HttpClient()
                HTC.DefaultRequestHeaders.Accept.Clear()
                HTC.DefaultRequestHeaders.Add("ContentType", "application/json")
                HTC.DefaultRequestHeaders.Add("Authorization", My.Settings.MergePortAPI)
                ' The call is sent as POST with this header naming PATCH as the intended method.
                HTC.DefaultRequestHeaders.Add("X-Http-Method-Override", "PATCH")
                HTC.Timeout = New TimeSpan(0, 0, 5)

                HTC_Content = New StringContent(Neu, Encoding.UTF8, "application/json")
                Dim Ergebnis As HttpResponseMessage = Await HTC.PostAsync(New Uri(My.Settings.MergePortURL & "/" & OrderID), HTC_Content)
                ' PostAsync does not throw on an error status, so an error body from the server is
                ' stored here just like a success body.
                Global_Mergeport_Response = Await Ergebnis.Content.ReadAsStringAsync

            End Using

        Catch ex As Exception
            Global_Mergeport_Response = ex.Message
        End Try


    End Sub

End Module
