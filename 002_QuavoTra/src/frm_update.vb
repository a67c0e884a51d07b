Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Net

Public Class frm_update

    Public Event DownloadProgressChanged As DownloadProgressChangedEventHandler
    ''' <summary>
    ''' The Activated event fires every time the form regains focus, so this flag makes the download
    ''' start only once per form instance.
    ''' </summary>
    Dim SchonDagewesen As Boolean = False
    ''' <summary>
    ''' Progress events that arrive while an earlier one is still being drawn are dropped, so the
    ''' bar can lag behind the actual byte count.
    ''' </summary>
    Dim IsInProgress As Boolean

    Private Sub frm_update_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If SchonDagewesen Then Exit Sub
        SchonDagewesen = True
        Dim pfad As String
        ' The completion handler rebuilds this exact path to launch the setup, so the two must
        ' stay identical.
        pfad = System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "_QuavoTraSetup.exe")

        BODrawProgress(Panel_Progressbar, 0, Color.GreenYellow, Color.YellowGreen, 12, 1, "herunterladen")
        Dim client As New WebClient()

        AddHandler client.DownloadProgressChanged, AddressOf client_ProgressChanged
        AddHandler client.DownloadFileCompleted, AddressOf client_DownloadCompleted
        client.DownloadFileAsync(New Uri("https://www.updates.example/download/QuavoTraSetup.exe"), pfad)
    End Sub

    Private Sub frm_update_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SchonDagewesen = False
    End Sub
    Private Sub client_ProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        If IsInProgress Then Exit Sub
        IsInProgress = True
        Dim ausmassprogress As Double
        Dim ausmasstotal As Double
        Dim prozent As Double

        ausmassprogress = Double.Parse(e.BytesReceived.ToString())
        ausmasstotal = Double.Parse(e.TotalBytesToReceive.ToString())
        ' Example: 512000 of 1024000 bytes gives 512000 / 1024000 * 100 = 50 percent.
        prozent = ausmassprogress / ausmasstotal * 100
        ' The size is shown in whole kilobytes, so 1024000 bytes appears as 1000 kb with the
        ' locale's grouping.
        Label_Dateigroesse.Text = FormatNumber(ausmasstotal / 1024, 0) & "kb"

        Warte(0.1)
        BODrawProgress(Panel_Progressbar, prozent, , , , , FormatNumber(ausmassprogress / 1024, 0) & "kb")
        IsInProgress = False
    End Sub

    Private Sub client_DownloadCompleted(sender As Object, e As AsyncCompletedEventArgs)
        ' A cancelled or failed download skips the launch but still falls through to the shutdown
        ' at beenden.
        If e.Cancelled OrElse e.Error IsNot Nothing Then
            MessageBox.Show("Ein Fehler ist aufgetreten." & vbNewLine & "Möglicherweise keine Internetverbindung vorhanden.", "Updatefehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo beenden
        End If
        BODrawProgress(Panel_Progressbar, 100, Color.GreenYellow, Color.YellowGreen, 12, 0, "starten")
        Dim pfad As String
        pfad = System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "_QuavoTraSetup.exe")
        Dim iP As New Process()
        With iP.StartInfo
            .FileName = pfad
            .CreateNoWindow = False
            .RedirectStandardInput = False
            .RedirectStandardOutput = False
            .RedirectStandardError = False
            ' Shell execute is required for the runas verb, which requests elevation. It is also
            ' why none of the streams are redirected.
            .UseShellExecute = True
            .Verb = "runas"
        End With
        Try
            iP.Start()
        Catch ex As Exception
            MessageBox.Show("Ein Fehler ist aufgetreten." & vbNewLine & "Möglicherweise keine Internetverbindung vorhanden.", "Updatefehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

' Every path through the handler ends here. The nichtbeendet setting is cleared and saved before
' End terminates the application outright.
beenden:
        My.Settings.nichtbeendet = False
        My.Settings.Save()
        End
    End Sub


    Private Sub Panel_Progressbar_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Progressbar.Paint

    End Sub
End Class
