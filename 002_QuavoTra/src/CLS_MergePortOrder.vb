''' <summary>
''' Plain data classes describe an order record and the lists that carry it. An Order holds its
''' delivery, pickup and in-house table details, its items, payments, extra costs and discounts.
''' Money appears as an integer amount paired with a currency string. The classes have no behaviour
''' of their own. The wrapper classes at the end put order, item or start-key values under one named
''' member, so a payload of that shape can be read into a typed object.
''' </summary>
Public Class CLS_MergePortOrder
    Public Class DeliveryInfo
        Public Property zip As String
        Public Property lastName As String
        ''' <summary>
        ''' Members typed Object, such as country, apt, title and the driver coordinates, take
        ''' whatever value shape arrives, so code using them must test or cast the runtime type
        ''' first.
        ''' </summary>
        Public Property country As Object
        ''' <summary>
        ''' DateTime is not nullable. The orders are read with null values skipped, so a JSON null,
        ''' like a missing key, leaves DateTime.MinValue.
        ''' </summary>
        Public Property deliveryTime As DateTime
        Public Property apt As Object
        Public Property city As String
        Public Property formatted As String
        Public Property driverLatitude As Object
        Public Property title As Object
        ''' <summary>
        ''' The destination coordinates are non-nullable Doubles, so a missing value leaves 0.0,
        ''' which cannot be told apart from a real zero coordinate.
        ''' </summary>
        Public Property destinationLongitude As Double
        Public Property driverLongitude As Object
        Public Property firstName As String
        Public Property number As String
        Public Property phone As String
        Public Property street As String
        Public Property middleName As Object
        Public Property company As Object
        Public Property salutation As Object
        Public Property floor As Object
        Public Property entrance As Object
        Public Property destinationLatitude As Double
        Public Property email As String
        Public Property comment As String
    End Class

    Public Class Value
        ''' <summary>
        ''' Value, Amount, AmountToPay, SinglePrice, RowTotal and RelativeRowTotal have the same two
        ''' members but are separate types, so one cannot be assigned to another. Their Integer
        ''' amount cannot hold fractions, and a missing amount leaves 0.
        ''' </summary>
        Public Property amount As Integer
        Public Property currency As String
    End Class

    Public Class AdditionalCost
        Public Property name As String
        Public Property value As Value
        ''' <summary>
        ''' tip is a plain Boolean, so a cost with no flag reads as False.
        ''' </summary>
        Public Property tip As Boolean
    End Class
    ''' <summary>
    ''' The same name and Value pair as AdditionalCost, without the tip flag.
    ''' </summary>
    Public Class discounts
        Public Property name As String
        Public Property value As Value
    End Class
    Public Class Amount
        Public Property amount As Integer
        Public Property currency As String
    End Class

    Public Class PaymentInfo
        Public Property amount As Amount
        ''' <summary>
        ''' Order.paymentInfo is an array of these, so one order can list several payments.
        ''' </summary>
        Public Property multipleOrderPayment As Boolean
        Public Property brand As String
        Public Property referenceId As Object
        Public Property paymentType As String
        Public Property payOnDelivery As Boolean
    End Class

    Public Class AmountToPay
        Public Property amount As Integer
        Public Property currency As String
    End Class
    Public Class SinglePrice
        Public Property amount As Integer
        Public Property currency As String
    End Class

    Public Class RowTotal
        Public Property amount As Integer
        Public Property currency As String
    End Class

    Public Class RelativeRowTotal
        Public Property amount As Integer
        Public Property currency As String
    End Class

    Public Class Item
        Public Property quantity As Integer
        Public Property singlePrice As SinglePrice
        Public Property orderId As String
        Public Property rowTotal As RowTotal
        Public Property sortIndex As Integer
        Public Property posItemId As String
        Public Property orderItemId As String
        Public Property providerId As String
        Public Property orderItemName As String
        Public Property relativeRowTotal As RelativeRowTotal
        Public Property internalId As String
        Public Property relativeQuantity As Integer
        Public Property parentId As String
        ''' <summary>
        ''' Unlike the other flags, isNote is nullable, so a missing value stays Nothing and is
        ''' distinguishable from False.
        ''' </summary>
        Public Property isNote As Boolean?
    End Class


    Public Class Order
        Public Property deliveryInfo As DeliveryInfo
        ''' <summary>
        ''' The same DateTime rule applies: a null or a missing key leaves DateTime.MinValue.
        ''' </summary>
        Public Property lastModifyDate As DateTime
        Public Property orderReference As String
        Public Property siteId As String
        Public Property additionalCosts As AdditionalCost()
        Public Property discounts As discounts()
        Public Property orderId As String
        Public Property status As String
        Public Property creationDate As DateTime
        ''' <summary>
        ''' An array, while amountToPay is a single object, so the payment entries and the amount to
        ''' pay are held apart.
        ''' </summary>
        Public Property paymentInfo As PaymentInfo()
        Public Property providerId As String
        Public Property amountToPay As AmountToPay
        Public Property pickupInfo As PickupInfo
        Public Property notes As String
        Public Property providerName As String
        Public Property id As String
        Public Property customerId As String
        Public Property possibleActions As String()
        Public Property items As Item()
        ''' <summary>
        ''' Each detail object is a reference, and one that is missing stays Nothing, so callers
        ''' must check it before reading its members.
        ''' </summary>
        Public Property inHouseOrderingInfo As InHouseOrderingInfo
    End Class

    Public Class InHouseOrderingInfo
        Public Property tableId As String
        Public Property tableDescription As String
        Public Property serviceAreaDescription As String
        Public Property serviceAreaId As String
    End Class

    Public Class PickupInfo
        Public Property firstName As String
        Public Property lastName As String
        ''' <summary>
        ''' pickupTime follows the same DateTime rule, so a missing value leaves DateTime.MinValue.
        ''' </summary>
        Public Property pickupTime As DateTime
        Public Property phone As String
        Public Property middleName As String
        Public Property comment As String
        Public Property email As String
    End Class
    Public Class b
        ''' <summary>
        ''' The orders array and startKey are held together here, as properties, while OrderWrapper
        ''' and StartkeyWrapper each hold one of them.
        ''' </summary>
        Public Property orders As CLS_MergePortOrder.Order()
        Public Property startKey As String
    End Class
    Public Class OrderWrapper
        ''' <summary>
        ''' A public field rather than a property, so reflection over properties does not see it.
        ''' </summary>
        Public orders As Order()
    End Class

    Public Class ArtikelWrapper
        ''' <summary>
        ''' Holds an Item array under the member name artikel.
        ''' </summary>
        Public artikel As Item()
    End Class

    Public Class StartkeyWrapper
        ''' <summary>
        ''' Holds only the startKey string, as a public field.
        ''' </summary>
        Public startKey As String
    End Class
End Class
