' Holds shared state for a partial form: a TCP client with its network stream, reader and writer,
' the chosen profile and menu IDs, references to other booking forms, a restaurant list, and an
' event that reports a room-number check with a validity flag and a user. The Activated, Closing
' and GotFocus handlers shown here have empty bodies.
Imports System.IO
Imports System.Net.Sockets

Partial Public Class frm_manager
    Private connector As TcpClient
    Private mstream As NetworkStream
    Private mrd As StreamReader
    Private mwri As StreamWriter
    Public msg As New clsMeldung
    Public liprofilID As Integer
    Public lihauptmenuID As Integer
    Public lisubmenuID As Integer
    Public StarteBuchen As Boolean

    'Referenz zu den Einzelbuchungsobjekten
    Public objTischuebersicht As frm_Tischuebersicht
    Public objZimmerAusweahl As frm_ZimmerAuswahl
    Public objNummerneingabe As frm_Nummerneingabe
    Public objHauptform As frm_Hauptform
    Public objSetup As frm_Setup
    Private _buchungsobjekt As frm_buchen

    ''' <summary>
    ''' Passes the value straight through to the backing field, with no checks, so Nothing is
    ''' accepted.
    ''' </summary>
    Property buchungsobjekt() As frm_buchen
        Get
            Return _buchungsobjekt
        End Get
        Set(ByVal Value As frm_buchen)
            _buchungsobjekt = Value
        End Set
    End Property

    Private mRestaurants As List(Of cliRestaurant)


    Public Delegate Sub ZimmernummervalidierungHandler(ByVal iValid As Boolean, ByVal muser As cliUser)

    ''' <summary>
    ''' The event lists its own parameters rather than naming the delegate above, though both
    ''' signatures match.
    ''' </summary>
    Public Event Zimmernummervalidierung(ByVal ivalid As Boolean, ByVal muser As cliUser)

    Private Sub frm_manager_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frm_manager_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub

    ' Private Sub frm_manager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' End Sub

    Private Sub frm_manager_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

    End Sub
End Class
