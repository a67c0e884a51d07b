''' <summary>
''' Loads GlobalRegistUrl in a zero-size window and closes the form once the page has loaded, or
''' after two timer ticks if loading stalls.
''' </summary>
Public Class Frm_WebbrowserFormular
    Private Sub Frm_WebbrowserFormular_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Fenster als Hintergrund, positionieren
        Left = 0
        Top = 0
        Height = 0
        Width = 0
    End Sub

    Private Sub Frm_WebbrowserFormular_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        '2023.11.13 - jetzt wird timer-intervall und timer enable only per programm gesetzt.
        Timer1.Interval = 10000
        Timer1.Enabled = True
        WebBrowser2.Navigate(GlobalRegistUrl)
    End Sub

    Private Sub WebBrowser2_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted
        Timer1.Enabled = False
        Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The interval value marks the step: the first tick switches 10000 to 10001, and the
        ' second tick aborts, about 20 seconds after activation.
        If Timer1.Interval = 10000 Then
            Timer1.Interval = 10001 'Als zweiten schritt, 10001 setzen..
        Else
            Timer1.Enabled = False
            WebBrowser2.Stop()
            Close()
        End If
    End Sub
End Class
