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
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Tab, Keys.Escape, Keys.Up, Keys.Down, Keys.Left, Keys.Right,
                 Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown, Keys.ShiftKey, Keys.ControlKey, Keys.Menu
                Exit Sub
        End Select
        ComboBox_Tagesende.Text = "00:00"

    End Sub
End Class
