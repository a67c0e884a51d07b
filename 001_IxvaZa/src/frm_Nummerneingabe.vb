''' <summary>
''' Numeric keypad form that builds its entry as text in lbl_Summe and hands it back through the
''' shared NummernEingabe_RueckgabeString. On load, controls are scaled to FensterBreite and
''' FensterHoehe, the title and OK caption come from shared values, and the entry starts empty.
''' Digit and comma buttons append, DEL clears, OK passes the entry on and cancel passes an empty
''' string; both then close the form.
''' </summary>
Public Class frm_Nummerneingabe

    '   Das OK-Button beendet das Formular
    Private Sub btn_beenden_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_beenden.Click

        'Die Eingabe-Werte übertragen
        NummernEingabe_RueckgabeString = lbl_Summe.Text

        ' The result is written before closing, so it is already in place when the form is gone.
        Me.Close()
    End Sub

    Private Sub btn_beenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frm_Nummerneingabe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '   Form anzeigen
        ResizeControls(Me, FensterBreite, FensterHoehe)

        ' NummernEingabe_Titel and NummernEingabe_OKButton must be set before the form loads,
        ' because they are read only here.
        lbl_Titel.Text = NummernEingabe_Titel

        '   Übernahme Button mit Titel belegen
        btn_beenden.Text = NummernEingabe_OKButton

        '   Prozente sind 0%
        lbl_Summe.Text = ""
    End Sub

    Private Sub btn_Nr7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Nr8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Nr9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Nr4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Nr5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Nr6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Nr1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Nr2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Nr3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Nr0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_DEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Abbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbruch.Click
        'Die Eingabe-Werte übertragen
        NummernEingabe_RueckgabeString = ""

        ' An empty result here is the same value an OK with no digits gives, so a reader cannot
        ' tell cancel from an empty entry.
        Me.Close()
    End Sub

    Private Sub btn_Nr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            btn_Nr0.Click, _
            btn_Nr1.Click, _
            btn_Nr2.Click, _
            btn_Nr3.Click, _
            btn_Nr4.Click, _
            btn_Nr5.Click, _
            btn_Nr6.Click, _
            btn_Nr7.Click, _
            btn_Nr8.Click, _
            btn_Nr9.Click, _
            btn_komma.Click


        ' Each button's Tag is appended as it stands, so pressing the buttons tagged 1 then 2
        ' makes the entry "12".
        lbl_Summe.Text += CType(sender, Control).Tag
    End Sub

    Private Sub btn_DEL_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DEL.Click
        ' Clears the whole entry, not just the last character.
        lbl_Summe.Text = ""
    End Sub
End Class
