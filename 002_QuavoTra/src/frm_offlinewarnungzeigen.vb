''' <summary>
''' Keeps the close button disabled from load, then on first activation counts its caption down from
''' 30, calling Warte(1) per step, and finally enables it; btn_dummy's Enabled flag records that the
''' countdown already ran.
''' </summary>
Public Class frm_offlinewarnungzeigen

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

    Private Sub frm_offlinewarnungzeigen_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires whenever the form regains focus, so this flag stops the countdown from
        ' restarting.
        If btn_dummy.Enabled = True Then Exit Sub
        btn_dummy.Enabled = True
        For i = 30 To 1 Step -1
            btn_schließen.Text = "weiter in " & i.ToString & " Sekunden"
            Warte(1)
        Next


        btn_schließen.Text = "Ich habe verstanden und kümmere mich umgehend darum"
        btn_schließen.Enabled = True
        Exit Sub
    End Sub

    Private Sub frm_offlinewarnungzeigen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btn_schließen.Enabled = False
    End Sub
End Class
