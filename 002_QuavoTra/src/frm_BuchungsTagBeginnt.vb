Public Class FRM_BuchungsTagBeginnt


    Private Sub btn_festlegen_Click(sender As Object, e As EventArgs) Handles btn_festlegen.Click

        My.Settings.TagesEnde = ComboBox_Tagesende.Text
        My.Settings.Save()
        TagabNeustart = True
        Me.Close()
    End Sub

    Private Sub ComboBox_Tagesende_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_Tagesende.KeyUp
        ' Typed text is reset to 00:00, so only an hour from the list is kept. Keys that pick from
        ' the list or move the focus leave the chosen hour.
        If IstAuswahlTaste(e.KeyCode) Then Exit Sub
        ComboBox_Tagesende.Text = "00:00"

    End Sub
End Class
