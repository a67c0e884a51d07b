''' <summary>
''' Hinweisfenster, solange PruefeDongle das USB Lizenzmodul sucht; PruefeDongle setzt lbl_ausgabe und schließt es.
''' </summary>
Public Class frm_DongleAbfrage

    Private Sub lbl_ausgabe_TextChanged(sender As Object, e As EventArgs) Handles lbl_ausgabe.TextChanged
        lbl_ausgabe.Refresh()
    End Sub

End Class
