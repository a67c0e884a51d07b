''' <summary>
''' Holds one article record whose five values are set together in the constructor, each exposed
''' through a read-write property that stores to and returns its private field without checks or
''' conversion.
''' </summary>
Public Class CLS_ArtList

#Region "Properties"

    Private _Artikelnummer As String
    Private _Artikelbezeichnung As String
    Private _Einkaufspreis As Double
    Private _Verkaufspreis As Double
    Private _Lagerstand As Double

    ''' <summary>
    ''' Arguments go to the fields by position, so callers must keep the order Artikelnummer,
    ''' Artikelbezeichnung, Einkaufspreis, Verkaufspreis, Lagerstand; nothing is validated, so null
    ''' strings or negative amounts are kept as given.
    ''' </summary>
    Public Sub New(Artikelnummer As String, Artikelbezeichnung As String, Einkaufspreis As Double, Verkaufspreis As Double, Lagerstand As Double)
        _Artikelnummer = Artikelnummer
        _Artikelbezeichnung = Artikelbezeichnung
        _Einkaufspreis = Einkaufspreis
        _Verkaufspreis = Verkaufspreis
        _Lagerstand = Lagerstand
    End Sub

    Public Property Artikelnummer As String
        Get
            Return _Artikelnummer
        End Get
        Set(value As String)
            _Artikelnummer = value
        End Set
    End Property

    Public Property Artikelbezeichnung As String
        Get
            Return _Artikelbezeichnung
        End Get
        Set(value As String)
            _Artikelbezeichnung = value
        End Set
    End Property

    Public Property Einkaufspreis As Double
        Get
            Return _Einkaufspreis
        End Get
        Set(value As Double)
            _Einkaufspreis = value
        End Set
    End Property

    Public Property Verkaufspreis As Double
        Get
            Return _Verkaufspreis
        End Get
        Set(value As Double)
            _Verkaufspreis = value
        End Set
    End Property

    ''' <summary>
    ''' Lagerstand is a Double, so fractional quantities such as 2.5 are stored as given.
    ''' </summary>
    Public Property Lagerstand As Double
        Get
            Return _Lagerstand
        End Get
        Set(value As Double)
            _Lagerstand = value
        End Set
    End Property

#End Region

End Class
