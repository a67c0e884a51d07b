Public Class FRM_BuchungsTagBeginnt


    Private Sub btn_festlegen_Click(sender As Object, e As EventArgs) Handles btn_festlegen.Click

        My.Settings.TagesEnde = ComboBox_Tagesende.Text
        My.Settings.Save()
        TagabNeustart = True
        Me.Close()
    End Sub

    Private Sub ComboBox_Tagesende_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_Tagesende.KeyUp
        ' Any key release resets the text to 00:00, replacing typed hours.
        ComboBox_Tagesende.Text = "00:00"

    End Sub
End Class
