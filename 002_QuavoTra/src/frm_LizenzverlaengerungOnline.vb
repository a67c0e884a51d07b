Option Compare Text

''' <summary>
''' Dialog that asks the licence server to extend the licence, with progress shown in Label11 and
''' ProgressBar1 (steps 1 to 6) and results left in shared flags.
''' </summary>
Public Class frm_LizenzverlaengerungOnline
    Private Sub frm_LizenzverlaengerungOnline_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, so the flag lets the request run only
        ' once; any later activation closes the form.
        If SchonEinmal Then
            Me.Close()
            Exit Sub
        End If
        SchonEinmal = True

        Me.Label11.Text = "Verbindung zum Lizenzserver wird hergestellt ..."
        Me.ProgressBar1.Value = 1

        Warte(1)
        Me.ProgressBar1.Value = 2
        ' Lets the label and progress bar repaint before navigation starts.
        Application.DoEvents()

        ' The interval doubles as a phase marker: 10000 means the first wait, read again in
        ' Timer1_Tick.
        Me.Timer1.Interval = 10 * 1000
        Me.Timer1.Enabled = True
        ' The serial prefix goes out as the sn parameter; the reply arrives in DocumentCompleted,
        ' while Timer1_Tick handles a server that never answers.
        Me.WebBrowser1.Navigate("https://www.lizenzserver.example/FlexXOnlineLizenzVerlaengerung.asp?sn=" & Programmseriennummer.Prefix5Stellig.ToString)
        Me.ProgressBar1.Value = 3

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The first tick after 10 s only switches the interval to 10001 and warns; the next tick,
        ' about 10 s later, is treated as the timeout.
        If Me.Timer1.Interval = 10 * 1000 Then
            Me.ProgressBar1.Value = 4
            Me.Timer1.Interval = 10001
            Me.Label11.Text = "Der Verbindungsaufbau dauert etwas länger ..."
            Exit Sub
        End If

        Me.Timer1.Enabled = False
        Me.WebBrowser1.Stop()
        OnlineAktiviert = False
        Me.Label11.Text = "Lizenzserver wurde nicht erreicht ..."
        Warte(5)
        Me.Close()
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' The page body is the whole reply; for example " 3 " trims to "3" and means three years,
        ' and any text other than 1 to 5 counts as not extended.
        Dim Antwort As String = Trim(Me.WebBrowser1.Document.Body.InnerText)
        Me.ProgressBar1.Value = 5

        If Antwort = "1" Then
            OnlineVerlaengert = True
            OnlineVerlaengertWievielJahre = 1
            Me.Label11.Text = "Lizenz wurde online um 1 Jahr verlängert ..."
        ElseIf Antwort = "2" Then
            OnlineVerlaengert = True
            OnlineVerlaengertWievielJahre = 2
            Me.Label11.Text = "Lizenz wurde online um 2 Jahre verlängert ..."
        ElseIf Antwort = "3" Then
            OnlineVerlaengert = True
            OnlineVerlaengertWievielJahre = 3
            Me.Label11.Text = "Lizenz wurde online um 3 Jahre verlängert ..."
        ElseIf Antwort = "4" Then
            OnlineVerlaengert = True
            OnlineVerlaengertWievielJahre = 4
            Me.Label11.Text = "Lizenz wurde online um 4 Jahre verlängert ..."
        ElseIf Antwort = "5" Then
            OnlineVerlaengert = True
            OnlineVerlaengertWievielJahre = 5
            Me.Label11.Text = "Lizenz wurde online um 5 Jahre verlängert ..."
        Else
            OnlineVerlaengert = False
            OnlineVerlaengertWievielJahre = 0
            Me.Label11.Text = "Lizenz wurde nicht verlängert ..."
        End If
        Warte(2)
        Me.ProgressBar1.Value = 6

        On Error GoTo 0
        ' Stops the timer so a pending tick cannot report a timeout after a reply has already been
        ' handled.
        Me.Timer1.Enabled = False
        Me.Close()
    End Sub

    Private Sub frm_LizenzverlaengerungOnline_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Timer1.Enabled = False
    End Sub

    Private Sub frm_LizenzverlaengerungOnline_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
