''' <summary>
''' Closes itself when btn_demo is clicked, or on activation once Warte(5) returns. The Load handler
''' is empty.
''' </summary>
Public Class frm_HinweisDoppelstart

    Private Sub btn_demo_Click(sender As Object, e As EventArgs) Handles btn_demo.Click
        Me.Close()
    End Sub

    Private Sub frm_HinweisDoppelstart_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Warte(5)
        Me.Close()
    End Sub

    Private Sub frm_HinweisDoppelstart_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
