' Holds the menu button toggle, the two buttons that close the booking form, and the form's Load
' handler. Both closing handlers collapse the menu, show a wait cursor and call a helper with
' Tischnummer. They close the form only when that helper returns an empty string; otherwise they
' show GlobalCommError and restore the cursor. Load resets shared booking state, sizes and labels
' the controls, and then arranges the touch buttons. Both the form and the mouse cursor stay
' blocked until that setup finishes.
Option Explicit On
Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    Private Sub btn_menue_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_menue.Click

        'nachschauen, ob der Barcode eingabe-Container sichtbar ist
        'wenn ja, scanfeld aktivieren, sonst menu zeigen
        If Panel_Barcode.Visible = True Then
            textbox_Barcode.Focus()
        Else

            ' A Height of 0 marks the menu as collapsed. Opening it puts it just below the title
            ' panel and makes it tall enough to reach btn_abbrechen's bottom edge plus 5 pixels.
            If Panel_menue.Height = 0 Then
                Panel_menue.Top = Panel_titel.Height + 1
                Panel_menue.Height = btn_abbrechen.Top + btn_abbrechen.Height + 5
            Else
                Panel_menue.Height = 0
            End If

        End If

    End Sub

    Private Sub btn_verlassen_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_abbrechen.Click
        Panel_menue.Height = 0
        ' Repaint now, so the collapsed menu disappears before the call that may block.
        Refresh()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim strRueckgabe As String = SperreTisch(Tischnummer, "0")
        ' Any non-empty return counts as failure, and the form stays open.
        If strRueckgabe <> "" Then
            MsgBox(GlobalCommError)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        Me.Close()
        Me.TextBox_Artikelsuche.Visible = False
    End Sub

    Private Sub btn_fertig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_fertig.Click
        Panel_menue.Height = 0
        Refresh()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Both modification buttons get back their default caption before the form closes.
        btn_modifikation.Text = "Änderung"
        btn_Modif.Text = "Änderung"

        Dim strRueckgabe As String = SendTable(Tischnummer)
        If strRueckgabe <> "" Then
            MsgBox(GlobalCommError)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        Me.Close()
        Me.TextBox_Artikelsuche.Visible = False
    End Sub

    Private Sub frm_buchen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'rasch noch vorgabewert einsetzen für wenn WIP ist und man noch vor dem modus einsteigt
        SplittMengenVorgabe = 1


        ZeigeVorwahlButtons()

        If ProgrammSettings.AlternativeNavigation = True Then
            ' Gives 501 page slots, with slot 0 holding page 1 at depth 0.
            ReDim NavigationsSeiten(500)
            NavigationsSeiten(0) = 1
            NavigationsTiefe = 0
        End If

        ZeigeAlsNaechstesArtikelInformation = False

        ' Disabled during setup so no input arrives while the shared state is half set; it is
        ' enabled again further down.
        Me.Enabled = False

        AktuellePreisebene = HappyHourPreisEbene
        AktuellePDAEbene = 1
        Listenansicht = False
        Tischteilungsflag = 0
        AktuelleArtikelnummer = ""
        AktiveBuchungsID = 0
        AlleUnterTischeZeigen = False


        ResizeControls(Me, FensterBreite, FensterHoehe)

        Panel_menue.Height = 0
        Panel_menue.Left = 0
        Panel_menue.Top = Panel_titel.Height + 1

        ZeigeTitel("")

        btn_Ebene1.Text = PDAEbenen(MenueEbenen(1)).EbeneName
        btn_Ebene2.Text = PDAEbenen(MenueEbenen(2)).EbeneName
        btn_Ebene3.Text = PDAEbenen(MenueEbenen(3)).EbeneName
        btn_Ebene4.Text = PDAEbenen(MenueEbenen(4)).EbeneName
        If ZeigeFertig = False Then
            btn_SchnellEbene4.Text = PDAEbenen(MenueEbenen(4)).EbeneName
        Else
            btn_SchnellEbene4.Text = "Fertig"
        End If

        ' Saved only while still zero, so the btn1 size from the first load is kept across later
        ' loads.
        If OldHeigth = 0 Then
            OldHeigth = btn1.Height
        End If
        If OldWidth = 0 Then
            OldWidth = btn1.Width
        End If

        ZeigeTouchScreenTasten(1)

        AktualisiereBuchungsListBox()
        AktualisiereArtikelListBox()

        ' Seat selection is shown only on a normal entry. On a re-entry the flag is cleared below
        ' before ShowTischSplitt runs, so the next load shows seat selection again.
        If TischSplittWiedereinstieg = 0 Then
            ZeigeSitzPlatzAuswahl(True)
        End If

        btn_modifikation.Text = "Änderung"
        btn_Modif.Text = "Änderung"

        ' The price level was just copied from HappyHourPreisEbene, so a nonzero value replaces
        ' the empty title.
        If AktuellePreisebene <> 0 Then
            ZeigeTitel("Happy Hour: " & Preisebenen(AktuellePreisebene).Bezeichnung)
        End If

        If TischSplittWiedereinstieg <> 0 Then
            TischSplittWiedereinstieg = 0
            ShowTischSplitt()
        End If

        Me.Enabled = True

        TastenMultiLine(Panel_Touchtasten)

        EinzelnesControlMultiline(Button_Teilabrechnung)
        EinzelnesControlMultiline(button_SummeZeigen)

        ' The small list takes the place of hidden buttons. With btn1.Height 40 it becomes 120
        ' high and hides btn1–btn6, or 80 high and hides btn1–btn4.
        If TastenOpfern = True Then
            ListBox_Buchung_Klein.Visible = True

            If MehrTastenOpfern = True Then
                ListBox_Buchung_Klein.Height = btn1.Height * 3

                btn1.Visible = False
                btn2.Visible = False
                btn3.Visible = False
                btn4.Visible = False
                btn5.Visible = False
                btn6.Visible = False

            Else
                ListBox_Buchung_Klein.Height = btn1.Height * 2

                btn1.Visible = False
                btn2.Visible = False
                btn3.Visible = False
                btn4.Visible = False

            End If
        Else
            ListBox_Buchung_Klein.Visible = False
        End If

        'komplette form ziehen und multiline setzbare aktivieren
        TastenMultiLine(Me)

        If ProgrammSettings.TCPAlt = True Then
            'schnellebene4 variabel schmal gemacht, dafür blattern dazu
            If ButtonSkalierung = 0 Then
                ButtonSkalierung = CInt(btn_SchnellEbene4.Width / 3 * 2)
            End If

            btn_SchnellEbene4.Width = ButtonSkalierung
            Button_BlaetternHoch.Top = btn_SchnellEbene4.Top
            ' Each scroll button overlaps its left neighbour by 5 pixels. With 60 the buttons
            ' start at Left, Left+55 and Left+110.
            Button_BlaetternHoch.Left = btn_SchnellEbene4.Left + ButtonSkalierung - 5
            Button_BlaetternHoch.Height = btn_SchnellEbene4.Height
            Button_BlaetternHoch.Width = ButtonSkalierung

            Button_BlaetternRunter.Top = btn_SchnellEbene4.Top
            Button_BlaetternRunter.Left = btn_SchnellEbene4.Left + ButtonSkalierung * 2 - 10
            Button_BlaetternRunter.Height = btn_SchnellEbene4.Height
            Button_BlaetternRunter.Width = ButtonSkalierung

            Button_BlaetternHoch.Visible = True
            Button_BlaetternRunter.Visible = True

            Picturebox_xx.Visible = False
        Else

            Button_BlaetternHoch.Visible = False
            Button_BlaetternRunter.Visible = False

            btn_SchnellEbene4.Visible = True

            Picturebox_xx.Visible = True
        End If


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        warte(0.1)

    End Sub

End Class
