' Lets the cashier record how much a customer handed over against the total in GegebenVon and
' works out the change. Input can be typed, entered on the keypad buttons or added from the coin
' and note images. Every input path edits TextBox_gegeben and then calls ZeigeSummen, which parses
' the text into the shared Gegeben, sets Rueckgeld to GegebenVon minus Gegeben, writes the
' customer display and refreshes the dual display. While the payment falls short, both values are
' put back to 0. OK turns Rueckgeld into a positive change amount, and cancel writes a fixed
' negative marker into Gegeben. Option Compare Text makes the = string comparisons in this file
' case-insensitive.
Option Compare Text

Public Class frm_GegebenRueckgeld
    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' After ZeigeSummen, Rueckgeld is either 0 or negative for an overpayment, so negating it
        ' gives the change to hand back: -7.70 becomes 7.70.
        If Rueckgeld <> 0 Then
            Rueckgeld = Rueckgeld * (-1)
        End If
        Me.Close()
    End Sub
    Private Sub btn_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        ' Cancel leaves a fixed negative marker in Gegeben instead of an amount, and Rueckgeld
        ' keeps whatever ZeigeSummen last left in it.
        Gegeben = -3333
        Me.Close()
    End Sub
    Private Sub frm_GegebenRueckgeld_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Clears the previous payment's values. The ZeigeSummen call at the end then treats the
        ' empty input as 0 and shows the plain total on the customer display.
        Gegeben = 0
        Rueckgeld = 0
        TextBox_Gesamt.Text = FormatNumber(GegebenVon, 2)
        TextBox_gegeben.Text = ""
        TextBox_rueckgeld.Text = "0"
        ZeigeSummen()
    End Sub
    Private Sub ZeigeSummen()
        ' Empty or non-numeric text becomes "0", so the conversion of the text into Gegeben below
        ' has a number to work with.
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        ' Drops one leading zero so that a digit typed after the initial "0" replaces it, e.g. "0"
        ' then "5" gives "05", which becomes "5".
        If TextBox_gegeben.Text.Length > 1 And Strings.Left(TextBox_gegeben.Text, 1) = "0" Then TextBox_gegeben.Text = Strings.Right(TextBox_gegeben.Text, TextBox_gegeben.Text.Length - 1)
        ' Implicit text-to-number conversion, which reads the decimal separator of the current
        ' culture.
        Gegeben = TextBox_gegeben.Text
        ' With GegebenVon 12.30, the text "20" gives -7.70, an overpayment, and "10" gives 2.30,
        ' still missing.
        Rueckgeld = GegebenVon - Gegeben
        If Gegeben = 0 Then
            KundenanzeigeZeile1 = "Gesamtbetrag"
            KundenanzeigeZeile2 = Strings.Left(My.Settings.Waehrungskuerzel & "     ", 5) & Strings.Right("                " & FormatNumber(GegebenVon, 2), 15)
            KundenAnzeigeAusgabe(KundenanzeigeZeile1, KundenanzeigeZeile2)
            TextBox_rueckgeld.Visible = False
            lbl_Rueckgeld.Visible = False
        Else
            ' A positive value means the customer is still short. The display asks for more and
            ' repeats the total instead of showing the missing amount.
            If Rueckgeld > 0 Then
                KundenanzeigeZeile1 = "Gegeben: " & Strings.Right("           " & FormatNumber(Gegeben, 2), 11)
                KundenanzeigeZeile2 = "mehr geben (" & FormatNumber(GegebenVon, 2) & ")"
                TextBox_rueckgeld.Visible = False
                lbl_Rueckgeld.Visible = False
            Else
                KundenanzeigeZeile1 = "Gegeben: " & Strings.Right("           " & FormatNumber(Gegeben, 2), 11)
                KundenanzeigeZeile2 = "Rueckgeld: " & Strings.Right("           " & FormatNumber(Rueckgeld, 2), 9)
                TextBox_rueckgeld.Visible = True
                lbl_Rueckgeld.Visible = True
            End If
            KundenAnzeigeAusgabe(KundenanzeigeZeile1, KundenanzeigeZeile2)
        End If
        ' This reset runs after the display is written, so the display shows a short entry but the
        ' shared values do not keep it: 10 against 12.30 shows "mehr geben", then both values end
        ' at 0.
        If Gegeben < GegebenVon Then
            Gegeben = 0
            Rueckgeld = 0
        End If
        TextBox_rueckgeld.Text = FormatNumber(Rueckgeld, 2)
        If frm_Dualdisplay.Visible Then frm_Dualdisplay.ZeigeBuchungen()
    End Sub
    Private Sub btn_5_Click(sender As Object, e As EventArgs) Handles btn_5.Click
        TextBox_gegeben.Text &= "5"
        ZeigeSummen()
    End Sub
    Private Sub btn_del_Click(sender As Object, e As EventArgs) Handles btn_del.Click
        TextBox_gegeben.Text = ""
        ZeigeSummen()
    End Sub
    ''' <summary>
    ''' Every keystroke triggers a recalculation here, because the TextChanged handler below is
    ''' empty and the buttons call ZeigeSummen themselves.
    ''' </summary>
    Private Sub TextBox_gegeben_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_gegeben.KeyUp
        ZeigeSummen()
    End Sub

    Private Sub TextBox_gegeben_TextChanged(sender As Object, e As EventArgs) Handles TextBox_gegeben.TextChanged

    End Sub

    Private Sub btn_0_Click(sender As Object, e As EventArgs) Handles btn_0.Click
        TextBox_gegeben.Text &= "0"
        ZeigeSummen()
    End Sub

    Private Sub btn_1_Click(sender As Object, e As EventArgs) Handles btn_1.Click
        TextBox_gegeben.Text &= "1"
        ZeigeSummen()
    End Sub

    Private Sub btn_2_Click(sender As Object, e As EventArgs) Handles btn_2.Click
        TextBox_gegeben.Text &= "2"
        ZeigeSummen()
    End Sub

    Private Sub btn_3_Click(sender As Object, e As EventArgs) Handles btn_3.Click
        TextBox_gegeben.Text &= "3"
        ZeigeSummen()
    End Sub

    Private Sub btn_4_Click(sender As Object, e As EventArgs) Handles btn_4.Click
        TextBox_gegeben.Text &= "4"
        ZeigeSummen()
    End Sub


    Private Sub btn_6_Click(sender As Object, e As EventArgs) Handles btn_6.Click
        TextBox_gegeben.Text &= "6"
        ZeigeSummen()
    End Sub

    Private Sub btn_7_Click(sender As Object, e As EventArgs) Handles btn_7.Click
        TextBox_gegeben.Text &= "7"
        ZeigeSummen()
    End Sub

    Private Sub btn_8_Click(sender As Object, e As EventArgs) Handles btn_8.Click
        TextBox_gegeben.Text &= "8"
        ZeigeSummen()
    End Sub

    Private Sub btn_9_Click(sender As Object, e As EventArgs) Handles btn_9.Click
        TextBox_gegeben.Text &= "9"
        ZeigeSummen()
    End Sub

    Private Sub btn_komma_Click(sender As Object, e As EventArgs) Handles btn_komma.Click
        ' Removes any existing comma before appending one, so the text holds at most one
        ' separator, always at the end: "12,5" becomes "125,".
        TextBox_gegeben.Text = Replace(TextBox_gegeben.Text, ",", "")
        TextBox_gegeben.Text &= ","
        ZeigeSummen()
    End Sub

    Private Sub textbox_betrag_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub PictureBox_5_Click(sender As Object, e As EventArgs) Handles PictureBox_5.Click
        ' Empty text becomes "0" first so that the addition on the next line has a number to add
        ' to.
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        ' A string plus a number is evaluated as numeric addition under late binding, and the sum
        ' is written back as text: "12,5" plus 5 gives "17,5" under a comma-decimal culture.
        TextBox_gegeben.Text = TextBox_gegeben.Text + 5
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_10_Click(sender As Object, e As EventArgs) Handles PictureBox_10.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 10
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_20_Click(sender As Object, e As EventArgs) Handles PictureBox_20.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 20
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_50_Click(sender As Object, e As EventArgs) Handles PictureBox_50.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 50
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_100_Click(sender As Object, e As EventArgs) Handles PictureBox_100.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 100
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_200_Click(sender As Object, e As EventArgs) Handles PictureBox_200.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 200
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_2_Click(sender As Object, e As EventArgs) Handles PictureBox_2.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 2
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_1_Click(sender As Object, e As EventArgs) Handles PictureBox_1.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 1
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_05_Click(sender As Object, e As EventArgs) Handles PictureBox_05.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        ' Coin values add the same way, so "1" plus 0.5 shows as "1,5" under a comma-decimal
        ' culture.
        TextBox_gegeben.Text = TextBox_gegeben.Text + 0.5
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_02_Click(sender As Object, e As EventArgs) Handles PictureBox_02.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 0.2
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_01_Click(sender As Object, e As EventArgs) Handles PictureBox_01.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 0.1
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_005_Click(sender As Object, e As EventArgs) Handles PictureBox_005.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 0.05
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_002_Click(sender As Object, e As EventArgs) Handles PictureBox_002.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 0.02
        ZeigeSummen()
    End Sub

    Private Sub PictureBox_001_Click(sender As Object, e As EventArgs) Handles PictureBox_001.Click
        If Not IsNumeric(TextBox_gegeben.Text) Then TextBox_gegeben.Text = "0"
        TextBox_gegeben.Text = TextBox_gegeben.Text + 0.01
        ZeigeSummen()
    End Sub

End Class
