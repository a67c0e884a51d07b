Partial Public Class frm_Artikelstamm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text that is not a number is reset to 0 without stepping, so a click on bad input only
    ''' repairs it.
    ''' </summary>
    Private Sub PictureBox_ShopReihungMinus_Click(sender As Object, e As EventArgs) Handles PictureBox_ShopReihungMinus.Click
        If IsNumeric(TextBox_Shopreihung.Text) = False Then
            TextBox_Shopreihung.Text = "0"
            Exit Sub
        End If

        ' Stops at 0: a value of 0 or less is left unchanged.
        If CInt(TextBox_Shopreihung.Text) < 1 Then Exit Sub

        TextBox_Shopreihung.Text = (CInt(TextBox_Shopreihung.Text) - 1).ToString
    End Sub

    Private Sub PictureBox_ShopReihungPlus_Click(sender As Object, e As EventArgs) Handles PictureBox_ShopReihungPlus.Click
        If IsNumeric(TextBox_Shopreihung.Text) = False Then
            TextBox_Shopreihung.Text = "0"
            Exit Sub
        End If

        ' Caps at 999: 998 steps to 999, and any larger value is left unchanged.
        If CInt(TextBox_Shopreihung.Text) > 998 Then Exit Sub

        TextBox_Shopreihung.Text = (CInt(TextBox_Shopreihung.Text) + 1).ToString
    End Sub

    Private Sub TextBox_FolgeartikelOpt_TextChanged(sender As Object, e As EventArgs) Handles TextBox_FolgeartikelOpt.TextChanged

    End Sub

    Private Sub CheckBox_KeinRabatt_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_KeinRabatt.CheckedChanged

    End Sub

    ''' <summary>
    ''' If no discount is checked, variable price is cleared. Only this direction is handled here.
    ''' </summary>
    Private Sub CheckBox_KeinRabatt_Click(sender As Object, e As EventArgs) Handles CheckBox_KeinRabatt.Click
        If CheckBox_KeinRabatt.Checked Then
            CheckBox_VariablerVerkaufspreis.Checked = False
        End If
    End Sub

    Private Sub ArtikelAusCSVImportierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArtikelAusCSVImportierenToolStripMenuItem.Click
        frm_Artikelimport.ShowDialog()
        ' Reruns the clear-search handler so the form refreshes after the import dialog closes.
        btn_sucheloeschen_Click(sender, e)
    End Sub

    Private Sub ComboBox_Artikelgruppe_GotFocus(sender As Object, e As EventArgs) Handles ComboBox_Artikelgruppe.GotFocus, _
        ComboBox_Artikelgruppe.KeyDown, ComboBox_Artikelgruppe.MouseDown, _
        ComboBox_Artikelgruppe.MouseUp

        ' While the voucher box is checked, the group is forced to Gutschein. Focus moves away
        ' first so the combo cannot be edited, and the red flash marks the cause.
        If CheckBox_Gutschein.Checked = True Then
            TextBox_ArtikelZusatztext.Focus()
            ComboBox_Artikelgruppe.Text = "Gutschein"
            CheckBox_Gutschein.BackColor = Color.Red
            Warte(1)
            CheckBox_Gutschein.BackColor = Color.White
        End If
    End Sub


End Class
