''' <summary>
''' Form class whose title-label click and load handlers have empty bodies, adding no behavior when
''' those events fire.
''' </summary>
Public Class Frm_EmailVersandInProgress
    Private Sub Label_Titel_Click(sender As Object, e As EventArgs) Handles Label_Titel.Click
    End Sub

    Private Sub Frm_EmailVersandInProgress_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
