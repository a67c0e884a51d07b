Option Compare Text

''' <summary>
''' Präfixe der selbst codierten EAN-13-Barcodes, die frm_buchen_KeyUp (frm_buchen.Tastatureingaben.vb) beim Scannen auswertet:
''' Preis (Stelle 8-12 in Cent), Gewicht (in Gramm) und Menge (in Stück).
''' </summary>
Public Class frm_BarCode

    Private Sub frm_BarCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox_EANPreisPraefix.Text = My.Settings.EANPreisPraefix & ""
        TextBox_EANGewichtPraefix.Text = My.Settings.EANGewichtPraefix & ""
        TextBox_EANMengePraefix.Text = My.Settings.EANMengePraefix & ""
        CheckBox_EANPreis4.Checked = My.Settings.EANPreis4
        CheckBox_EANGewicht4.Checked = My.Settings.EANGewicht4
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        ' Verglichen werden die ersten beiden Ziffern des Barcodes: ein Präfix muss leer oder zweistellig sein.
        For Each T As TextBox In {TextBox_EANPreisPraefix, TextBox_EANGewichtPraefix, TextBox_EANMengePraefix}
            If T.Text <> "" And Not (T.Text.Length = 2 And IsNumeric(T.Text)) Then
                MessageboxSelf("Ein Präfix besteht aus genau zwei Ziffern (z.B. 21) oder bleibt leer.", "Falsches Präfix", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                T.Focus()
                Exit Sub
            End If
        Next
        My.Settings.EANPreisPraefix = TextBox_EANPreisPraefix.Text
        My.Settings.EANGewichtPraefix = TextBox_EANGewichtPraefix.Text
        My.Settings.EANMengePraefix = TextBox_EANMengePraefix.Text
        My.Settings.EANPreis4 = CheckBox_EANPreis4.Checked
        My.Settings.EANGewicht4 = CheckBox_EANGewicht4.Checked
        My.Settings.Save()
        ExportSettings("")
        Me.Close()
    End Sub

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

End Class
