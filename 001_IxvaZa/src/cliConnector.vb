Imports System.Net
Imports System.Net.Sockets ' To support TCP communication
Imports System.Threading ' To use WaitHandle synchronization object

''' <summary>
''' Diese Klasse uebernimmt die Verbindung zum Remoteserver
''' </summary>
Public Class cliConnector

    Private IsConnectionSuccessful As Boolean = False
    Private socketexception As Exception
    Private TimeoutObject As New ManualResetEvent(False)

    ''' <summary>
    ''' Diese Prozedur initiiert die Kommunikation mit dem Server
    ''' </summary>
    ''' <param name="serverendpoint">Der ServerEndpunkt wird angegeben</param>
    ''' <param name="timeoutMSec">Der Timeout wird angegeben</param>
    ''' <returns>TCP-Client mit Streamobjekt</returns>
    Public Function Connect( _
      ByVal serverendpoint As EndPoint, ByVal timeoutMSec As Integer) _
      As TcpClient

        ' Clear the signal left by an earlier call, otherwise WaitOne would return at once with
        ' the previous attempt's result.
        TimeoutObject.Reset()
        socketexception = Nothing

        ' Create the TcpClient.
        Dim tcpclient As New TcpClient
        ' The same timeout later applies to every send and receive on the returned client, not
        ' only to connecting.
        tcpclient.SendTimeout = timeoutMSec
        tcpclient.ReceiveTimeout = timeoutMSec
        tcpclient.Client.BeginConnect(serverendpoint, New AsyncCallback(AddressOf CallBackMethod), tcpclient)

        ' WaitOne returns False when timeoutMSec passes without the callback signalling; for
        ' example, 3000 waits at most three seconds.
        If TimeoutObject.WaitOne(timeoutMSec, False) Then

            If IsConnectionSuccessful Then
                Return tcpclient
            Else
                ' Rethrows the exception that the callback caught from EndConnect.
                tcpclient.Close()
                Throw socketexception
            End If
        Else
            tcpclient.Close()
            Throw New TimeoutException("Connection Timed Out")
        End If

    End Function


    ''' <summary>
    ''' Diese Prozedur ist für die Aufnahme des Returncodes
    ''' verantwortlich. Die Methode wird als Callbackobjekt
    ''' der asynchronen Eventverarbeitung übergeben.
    ''' </summary>
    ''' <param name="asyncResult">Das asyncResult wird als Parameter uebergeben</param>
    Private Sub CallBackMethod(ByVal asyncResult As IAsyncResult)
        Try

            IsConnectionSuccessful = False
            Dim tcpclient As TcpClient = _
              CType(asyncResult.AsyncState, TcpClient)

            If TypeOf tcpclient Is TcpClient Then
                ' Complete the connection.
                tcpclient.Client.EndConnect(asyncResult)
                IsConnectionSuccessful = True
            End If
        Catch ex As Exception
            IsConnectionSuccessful = False
            socketexception = ex
        Finally
            ' Signal in every case, so the waiting Connect call wakes on failure as well as on
            ' success.
            TimeoutObject.Set()
        End Try
    End Sub
End Class
