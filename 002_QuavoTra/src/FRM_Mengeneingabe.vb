' A keypad form that builds a quantity as text in textbox_preis and, on confirmation, stores it as
' a Double in VariablerPreisPreis before closing. Digit buttons append characters, while the
' comma, minus and delete buttons edit the string. Every text change rewrites the confirm button's
' caption to show the current entry. Cancel instead sets VariablerPreisPreis to 0, and both exits
' clear the text and reset the caption.
Option Compare Text
Public Class FRM_Mengeneingabe
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btn_del.Click
        Me.textbox_preis.Text = ""
    End Sub

    Private Sub btn_0_Click(sender As Object, e As EventArgs) Handles btn_0.Click
        Me.textbox_preis.Text &= "0"
    End Sub

    Private Sub btn_komma_Click(sender As Object, e As EventArgs) Handles btn_komma.Click
        ' Any existing comma is removed before one is appended, so the text holds at most one
        ' comma, always at the end; for example "12,5" becomes "125,".
        Me.textbox_preis.Text = Replace(Me.textbox_preis.Text, ",", "")
        Me.textbox_preis.Text &= ","

    End Sub

    Private Sub btn_1_Click(sender As Object, e As EventArgs) Handles btn_1.Click
        Me.textbox_preis.Text &= "1"
    End Sub

    Private Sub btn_2_Click(sender As Object, e As EventArgs) Handles btn_2.Click
        Me.textbox_preis.Text &= "2"
    End Sub

    Private Sub btn_3_Click(sender As Object, e As EventArgs) Handles btn_3.Click
        Me.textbox_preis.Text &= "3"
    End Sub

    Private Sub btn_4_Click(sender As Object, e As EventArgs) Handles btn_4.Click
        Me.textbox_preis.Text &= "4"
    End Sub

    Private Sub btn_5_Click(sender As Object, e As EventArgs) Handles btn_5.Click
        Me.textbox_preis.Text &= "5"
    End Sub

    Private Sub btn_6_Click(sender As Object, e As EventArgs) Handles btn_6.Click
        Me.textbox_preis.Text &= "6"
    End Sub

    Private Sub btn_7_Click(sender As Object, e As EventArgs) Handles btn_7.Click
        Me.textbox_preis.Text &= "7"
    End Sub

    Private Sub btn_8_Click(sender As Object, e As EventArgs) Handles btn_8.Click
        Me.textbox_preis.Text &= "8"
    End Sub

    Private Sub btn_9_Click(sender As Object, e As EventArgs) Handles btn_9.Click
        Me.textbox_preis.Text &= "9"
    End Sub

    Private Sub btn_minus_Click(sender As Object, e As EventArgs) Handles btn_minus.Click

        ' Toggles the sign by prepending "-" or, when the text already starts with one, stripping
        ' every "-" from it.
        If Microsoft.VisualBasic.Left(Me.textbox_preis.Text, 1) <> "-" Then
            Me.textbox_preis.Text = "-" & Me.textbox_preis.Text

        Else
            Me.textbox_preis.Text = Replace(Me.textbox_preis.Text, "-", "")

        End If
    End Sub

    Private Sub btn_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        Me.textbox_preis.Text = ""
        ' Cancelling stores 0 rather than leaving the previous value in place.
        VariablerPreisPreis = 0
        btn_ProzentOk.Text = "Gewicht / Menge bestätigen"

        Me.Close()
    End Sub

    Private Sub btn_ProzentOk_Click(sender As Object, e As EventArgs) Handles btn_ProzentOk.Click
        ' Empty or non-numeric text keeps the form open and stores nothing.
        If IsNumeric(Me.textbox_preis.Text) = False Then Exit Sub
        ' Only 0 to 10000 inclusive is accepted, so a negative entry such as "-3" exits here. CDbl
        ' parses with the current culture, so "2,5" reads as 2.5 only where the comma is the
        ' decimal separator.
        If CDbl(Me.textbox_preis.Text) < 0 Or CDbl(Me.textbox_preis.Text) > 10000 Then Exit Sub
        VariablerPreisPreis = CDbl(Me.textbox_preis.Text)
        Me.textbox_preis.Text = ""
        btn_ProzentOk.Text = "Gewicht / Menge bestätigen"
        Me.Close()
    End Sub

    Private Sub FRM_Mengeneingabe_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub textbox_preis_TextChanged(sender As Object, e As EventArgs) Handles textbox_preis.TextChanged

        ' The caption echoes the raw text, for example "12," shows "(12, Einheiten)".
        Me.btn_ProzentOk.Text = "Gewicht / Menge bestätigen" & vbCrLf & "(" & Me.textbox_preis.Text & " Einheiten)"
    End Sub

End Class
