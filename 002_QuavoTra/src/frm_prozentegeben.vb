' A dialog for entering a percentage from −100 to 100 with an on-screen keypad, preset buttons and
' a button that recalls the last value used. The result goes into the shared variable
' Prozentabzug, and the dialog closes only on Cancel or on a valid OK. Before the form loads,
' NichtAbbrechbar can be set to disable Cancel. Load clears that flag again.
Option Compare Text
Public Class frm_prozentegeben

    Private Sub btn_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        ' −3333 lies outside the −100..100 range that OK accepts, so it cannot be mistaken for an
        ' entered percentage.
        Prozentabzug = -3333
        Me.Close()
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' Empty or non-numeric text becomes 0, so OK on a blank field closes the dialog with 0.
        If IsNumeric(textbox_prozent.Text) = True Then
            Prozentabzug = CDbl(textbox_prozent.Text)
        Else
            Prozentabzug = 0
        End If
        ' An out-of-range entry such as 150 keeps the form open. Prozentabzug still holds 150
        ' until the next attempt.
        If Prozentabzug < -100 Or Prozentabzug > 100 Then
            Exit Sub
        Else
            ' A 0 is not saved, so the last-used button keeps its previous value.
            If Prozentabzug = 0 Then
                'nichts tun
            Else
                My.Settings.ProzenteZuletztVerwendet = Prozentabzug
            End If
            Me.Close()
        End If

    End Sub

    Private Sub btn_0_Click(sender As Object, e As EventArgs) Handles btn_0.Click
        textbox_prozent.Text &= "0"
    End Sub

    Private Sub btn_1_Click(sender As Object, e As EventArgs) Handles btn_1.Click
        textbox_prozent.Text &= "1"
    End Sub

    Private Sub btn_2_Click(sender As Object, e As EventArgs) Handles btn_2.Click
        textbox_prozent.Text &= "2"
    End Sub

    Private Sub btn_3_Click(sender As Object, e As EventArgs) Handles btn_3.Click
        textbox_prozent.Text &= "3"
    End Sub

    Private Sub btn_4_Click(sender As Object, e As EventArgs) Handles btn_4.Click
        textbox_prozent.Text &= "4"
    End Sub

    Private Sub btn_5_Click(sender As Object, e As EventArgs) Handles btn_5.Click
        textbox_prozent.Text &= "5"
    End Sub

    Private Sub btn_6_Click(sender As Object, e As EventArgs) Handles btn_6.Click
        textbox_prozent.Text &= "6"
    End Sub

    Private Sub btn_7_Click(sender As Object, e As EventArgs) Handles btn_7.Click
        textbox_prozent.Text &= "7"
    End Sub

    Private Sub btn_8_Click(sender As Object, e As EventArgs) Handles btn_8.Click
        textbox_prozent.Text &= "8"
    End Sub

    Private Sub btn_9_Click(sender As Object, e As EventArgs) Handles btn_9.Click
        textbox_prozent.Text &= "9"
    End Sub

    Private Sub btn_minus_Click(sender As Object, e As EventArgs) Handles btn_minus.Click
        ' Any minus is removed first and one is then put at the front, so the sign never toggles:
        ' "5" gives "-5", and "-5" stays "-5".
        textbox_prozent.Text = Replace(textbox_prozent.Text, "-", "")
        textbox_prozent.Text = "-" & textbox_prozent.Text
    End Sub

    Private Sub btn_komma_Click(sender As Object, e As EventArgs) Handles btn_komma.Click
        ' Only one comma is kept, and it moves to the end: "1,5" becomes "15,".
        textbox_prozent.Text = Replace(textbox_prozent.Text, ",", "")
        textbox_prozent.Text &= ","
    End Sub

    Private Sub btn_Preis1_Click(sender As Object, e As EventArgs) Handles btn_Preis1.Click
        textbox_prozent.Text = "5,00"

    End Sub

    Private Sub btn_Preis2_Click(sender As Object, e As EventArgs) Handles btn_Preis2.Click
        textbox_prozent.Text = "10,00"
    End Sub

    Private Sub btn_Preis3_Click(sender As Object, e As EventArgs) Handles btn_Preis3.Click
        textbox_prozent.Text = "15,00"
    End Sub

    Private Sub btn_Preis4_Click(sender As Object, e As EventArgs) Handles btn_Preis4.Click
        textbox_prozent.Text = "20,00"
    End Sub

    Private Sub btn_Preis5_Click(sender As Object, e As EventArgs) Handles btn_Preis5.Click
        textbox_prozent.Text = "25,00"
    End Sub

    Private Sub btn_Preis6_Click(sender As Object, e As EventArgs) Handles btn_Preis6.Click
        textbox_prozent.Text = "50,00"
        ' Shows the last-used percentage with two decimals, matching the button caption set in
        ' Load.
        textbox_prozent.Text = FormatNumber(My.Settings.ProzenteZuletztVerwendet, 2)
    End Sub

    Private Sub btn_del_Click(sender As Object, e As EventArgs) Handles btn_del.Click
        textbox_prozent.Text = ""


    End Sub

    Private Sub frm_prozentegeben_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        textbox_prozent.Text = ""
        btn_Preis6.Text = FormatNumber(My.Settings.ProzenteZuletztVerwendet, 2) & "%"
        If NichtAbbrechbar = True Then
            btn_abbrechen.Enabled = False
        Else
            btn_abbrechen.Enabled = True
        End If
        ' Cleared on every load, so a disabled Cancel applies only to this one opening.
        NichtAbbrechbar = False
    End Sub

End Class
