''' <summary>
''' Each button stores its own code in DialogRueckgabe and then closes the form: btn_0 stores 0,
''' btn_1 stores 1 and btn_2 stores -1.
''' </summary>
Public Class frm_AuswahlAoderB
    Private Sub btn_0_Click(sender As Object, e As EventArgs) Handles btn_0.Click
        DialogRueckgabe = 0
        Me.Close()
    End Sub

    Private Sub btn_1_Click(sender As Object, e As EventArgs) Handles btn_1.Click
        DialogRueckgabe = 1
        Me.Close()
    End Sub

    Private Sub btn_2_Click(sender As Object, e As EventArgs) Handles btn_2.Click
        DialogRueckgabe = -1
        Me.Close()
    End Sub
End Class
