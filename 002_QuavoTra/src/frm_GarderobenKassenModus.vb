Option Compare Text

''' <summary>
''' Garderoben-/Ticketkasse: Garderobentextandrucken schaltet den Text GarderobenText auf jedem Bon ein (BonErstellen,
''' mdl_vpe.InternerBeleg.vb) und den Tischnamen statt "Tisch: Nr." auf Bon und Rechnung (mdl_vpe.RechnungBon58/RechnungBon80/RechnungBon112.vb).
''' </summary>
Public Class frm_GarderobenKassenModus

    Private Sub frm_GarderobenKassenModus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CheckBox_Garderobentextandrucken.Checked = My.Settings.Garderobentextandrucken
        TextBox_GarderobenText.Text = My.Settings.GarderobenText & ""
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        My.Settings.Garderobentextandrucken = CheckBox_Garderobentextandrucken.Checked
        My.Settings.GarderobenText = TextBox_GarderobenText.Text
        My.Settings.Save()
        ExportSettings("")
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Garderobenmodus: " & CheckBox_Garderobentextandrucken.Checked.ToString, "", 0)
        Me.Close()
    End Sub

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

End Class
