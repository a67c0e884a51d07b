' Shows a touch keypad dialog that splits an invoice total between a cash part and a card part,
' using values it shares with its caller: SummeTransfer (the total), GlobalSummeKundenkarte (the
' customer-card balance) and BarTeilbetrag (the cash result). Load prefills the cash amount from
' the card balance and colours the title, the digit and comma buttons edit the amount text, and
' every text change recomputes the summary and the card amount on btn_teilbetrag. Closing through
' btn_teilbetrag stores the cash part in BarTeilbetrag, while btn_ok overwrites SummeTransfer
' instead.
Option Compare Text
Public Class frm_Zahlungsterminal
    Dim ZahlungsterminalTastenTitel As String = ""

    Private Sub btn_modifikationbuchen_Click(sender As Object, e As EventArgs) Handles btn_teilbetrag.Click
        If IsNumeric(TextBox_teilbetrag.Text) Then
            BarTeilbetrag = CDbl(TextBox_teilbetrag.Text)
        Else
            BarTeilbetrag = 0
        End If
        ' Rejects a cash part equal to or above the total, so the card part stays positive; with
        ' total 50, typing 50 is refused, while an empty or non-numeric entry such as "," becomes
        ' 0 and closes the form as a full card payment.
        If BarTeilbetrag >= SummeTransfer And BarTeilbetrag <> 0 Then
            MessageboxSelf("Die Bar-Teilbetragssumme muss kleiner sein als der Rechnungsbetrag. Ggf. verwenden Sie als Abschlussart BAR-Rechnung um die Rechnung zur Gänze bar abzuschließen.", "Barbetrag zu hoch", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btn_modifikationbuchen2_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' Overwrites the shared total with a fixed negative value before closing, so the caller
        ' reads that value rather than the original total.
        SummeTransfer = -3333
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each digit button appends its digit to the amount text; the TextChanged handler then updates
    ''' the summary.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button_1.Click
        TextBox_teilbetrag.Text &= "1"
    End Sub

    Private Sub Button_del_Click(sender As Object, e As EventArgs) Handles Button_del.Click
        TextBox_teilbetrag.Text = ""
    End Sub

    Private Sub Button_0_Click(sender As Object, e As EventArgs) Handles Button_0.Click
        TextBox_teilbetrag.Text &= "0"
    End Sub

    Private Sub Button_2_Click(sender As Object, e As EventArgs) Handles Button_2.Click
        TextBox_teilbetrag.Text &= "2"
    End Sub


    Private Sub Button_3_Click(sender As Object, e As EventArgs) Handles Button_3.Click
        TextBox_teilbetrag.Text &= "3"
    End Sub

    Private Sub Button_4_Click(sender As Object, e As EventArgs) Handles Button_4.Click
        TextBox_teilbetrag.Text &= "4"
    End Sub

    Private Sub Button_5_Click(sender As Object, e As EventArgs) Handles Button_5.Click
        TextBox_teilbetrag.Text &= "5"
    End Sub

    Private Sub Button_6_Click(sender As Object, e As EventArgs) Handles Button_6.Click
        TextBox_teilbetrag.Text &= "6"
    End Sub

    Private Sub Button_7_Click(sender As Object, e As EventArgs) Handles Button_7.Click
        TextBox_teilbetrag.Text &= "7"
    End Sub

    Private Sub Button_8_Click(sender As Object, e As EventArgs) Handles Button_8.Click
        TextBox_teilbetrag.Text &= "8"
    End Sub

    Private Sub Button_9_Click(sender As Object, e As EventArgs) Handles Button_9.Click
        TextBox_teilbetrag.Text &= "9"
    End Sub

    Private Sub Button_komma_Click(sender As Object, e As EventArgs) Handles Button_komma.Click
        ' Removing any earlier comma before appending keeps exactly one decimal separator, now at
        ' the end: "12,5" becomes "125,".
        TextBox_teilbetrag.Text = Replace(TextBox_teilbetrag.Text, ",", "")
        TextBox_teilbetrag.Text &= ","
    End Sub

    Private Sub TextBox_teilbetrag_TextChanged(sender As Object, e As EventArgs) Handles TextBox_teilbetrag.TextChanged
        'Führende Null entfernen
        If TextBox_teilbetrag.Text.Length > 1 And Microsoft.VisualBasic.Left(TextBox_teilbetrag.Text, 1) = "0" And InStr(TextBox_teilbetrag.Text, ",") = 0 Then
            ' Strips a leading zero only while there is no comma, so "05" becomes "5" but "0,5" is
            ' kept; assigning Text raises TextChanged again with the shortened text.
            TextBox_teilbetrag.Text = Microsoft.VisualBasic.Right(TextBox_teilbetrag.Text, TextBox_teilbetrag.Text.Length - 1)
        End If

        'Summenanzeige ändern
        Label_summen.Text = "Gesamtsumme: " & FormatNumber(SummeTransfer, 2) & vbNewLine &
                                         "Teil-Barbetrag: " & TextBox_teilbetrag.Text
        Label_summen.Text &= vbNewLine & "Auf Kundenkarte verfügbar: " & FormatNumber(GlobalSummeKundenkarte, 2)

        'Karte berechnen und Button-Text anpassen
        Dim MeineBarSumme As Double = 0
        Dim MeineKartenSumme As Double = 0

        ' Non-numeric text such as "" or "," counts as 0, so the whole total falls to the card.
        If IsNumeric(TextBox_teilbetrag.Text) Then
            MeineBarSumme = TextBox_teilbetrag.Text
        Else
            MeineBarSumme = 0
        End If
        ' The card part is the total minus the cash part: a total of 80 with 30 typed gives 50 by
        ' card.
        MeineKartenSumme = SummeTransfer - MeineBarSumme
        Label_summen.Text &= vbNewLine & "Bezahlung per Karte: " & FormatNumber(MeineKartenSumme, 2)

        ' The button caption pairs lbl_temp's text with the currency code and the current card
        ' amount.
        btn_teilbetrag.Text = "  " & lbl_temp.Text & vbNewLine & "  " & My.Settings.Waehrungskuerzel & " " & FormatNumber(MeineKartenSumme, 2)

    End Sub

    Private Sub frm_Zahlungsterminal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ZahlungsterminalTastenTitel = btn_teilbetrag.Text

        TextBox_teilbetrag.Text = ""

        Dim MeineTeilbetragssumme As Double

        'Wenn GlobalSummeKundenkarte <> 0, dann von Gesamtsumme SummeTransfer die Kundenkartensumme abziehen und zur Vorbelegung von TextBox_teilbetrag verwenden
        If GlobalSummeKundenkarte <> 0 Then
            ' Prefills cash with whatever the card balance cannot cover: total 80 with balance 50
            ' gives 30,00; a balance of 50 against a total of 30 gives -20,00.
            MeineTeilbetragssumme = SummeTransfer - GlobalSummeKundenkarte
            TextBox_teilbetrag.Text = FormatNumber(MeineTeilbetragssumme, 2)
        End If

        Label_summen.Text = "Gesamtsumme: " & FormatNumber(SummeTransfer, 2) & vbNewLine &
                                         "Teilbetrag bar: " & TextBox_teilbetrag.Text
        Label_summen.Text &= vbNewLine & "Auf Kundenkarte verfügbar: " & FormatNumber(GlobalSummeKundenkarte, 2)

        'Karte berechnen und Button-Text anpassen
        Dim MeineBarSumme As Double = 0
        Dim MeineKartenSumme As Double = 0

        If IsNumeric(TextBox_teilbetrag.Text) Then
            MeineBarSumme = TextBox_teilbetrag.Text
        Else
            MeineBarSumme = 0
        End If
        MeineKartenSumme = SummeTransfer - MeineBarSumme
        Label_summen.Text &= vbNewLine & "Bezahlung per Karte: " & FormatNumber(MeineKartenSumme, 2)

        btn_teilbetrag.Text = "  " & lbl_temp.Text & vbNewLine & "  " & My.Settings.Waehrungskuerzel & " " & FormatNumber(MeineKartenSumme, 2)

        'Roten Titel
        If (SummeTransfer > GlobalSummeKundenkarte Or MeineTeilbetragssumme < 0) And Microsoft.VisualBasic.Right(lbl_Titel.Text, 1) = ":" Then
            ' Reached only while the title still ends with ":", and only when the total exceeds
            ' the card balance or the prefill is negative; with no card balance the prefill stays
            ' 0, so a positive total shows the insufficient-balance message.
            If MeineTeilbetragssumme < 0 Then
                lbl_Titel.Text = "Betrag in Barvorwahl wird in bar ausbezahlt!"
                lbl_Titel.BackColor = Color.Red
                lbl_Titel.ForeColor = Color.White
            Else
                lbl_Titel.Text = "Nicht genügend Guthaben auf Kundenkarte vorhanden. Barbetrag vorwählen!"
                lbl_Titel.BackColor = Color.Red
                lbl_Titel.ForeColor = Color.White
            End If
        Else
            ' Any other case resets the title to black on white.
            lbl_Titel.BackColor = Color.White
            lbl_Titel.ForeColor = Color.Black
        End If
    End Sub

    Private Sub lbl_Titel_Click(sender As Object, e As EventArgs) Handles lbl_Titel.Click

    End Sub
End Class
