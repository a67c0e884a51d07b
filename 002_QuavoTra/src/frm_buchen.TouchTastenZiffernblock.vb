' Builds the grid of article touch buttons for three screen areas, handles the on-screen keypad,
' and changes the quantity of the currently selected table position by plus, minus and
' cancellation. LetzteBuchungsPosition is shared by every quantity routine: -1 means nothing is
' selected, and those routines then return early. Vorwahlmenge is a preset quantity set by keypad
' keys; ArtikelPlus1Stueck uses it and then resets it. The plus and minus key routines read typed
' input from TastaturPuffer. After a change, each routine redraws the list with ZeigeArtikelListe
' and moves focus to btn_focus. Option Compare Text makes string comparisons here, such as the
' "statt" prefix test, case-insensitive.
Option Compare Text

Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Preset quantity for the next booking, where 0 means none. ZeigeZiffernBlockInhalt sets it;
    ''' ArtikelPlus1Stueck, the DEL key and btn_Storno_Click reset it to 0.
    ''' </summary>
    Private Vorwahlmenge As Double

    ''' <summary>
    ''' Rebuilds every touch key of area xBereich (0, 1 or 2) from Touchtasten, placing them left to
    ''' right and row by row. It stops after the button whose next row would pass the area's lower
    ''' limit. For area 1 it then places the booking list controls below the last row. Layout is
    ''' suspended while the buttons are created.
    ''' </summary>
    Private Sub ErstelleTouchTasten(ByVal xBereich As Integer)
        Dim btnHeight As Integer
        Dim btnWidth As Integer

        Me.SuspendLayout()

        Dim myLeft = 0
        Dim myTop = 0

        '*** Größe einstellen 

        Select Case xBereich
            Case Is = 0
                ' The cell size is the panel size divided by the configured button count, rounded
                ' on assignment to Integer. Example: a panel width of 800 with ButtonsX0 = 6 gives
                ' 133.33, which becomes 133. Area 1 takes its height from Panel_Bereich0 and
                ' ButtonsY0.
                btnHeight = Panel_Bereich0.Height / My.MySettings.Default.ButtonsY0
                btnWidth = Panel_Bereich0.Width / My.MySettings.Default.ButtonsX0
            Case Is = 1
                btnHeight = Panel_Bereich0.Height / My.MySettings.Default.ButtonsY0
                btnWidth = Panel_Bereich1.Width / My.MySettings.Default.ButtonsX1
                ' In area 1, if three cells would be wider than Bildschirmteilung, one pixel is
                ' removed. Example: Bildschirmteilung 300 and width 101 gives 303 > 300, so the
                ' width becomes 100.
                If btnWidth * 3 > Bildschirmteilung Then btnWidth = btnWidth - 1
            Case Is = 2
                btnHeight = Panel_Bereich2.Height / My.MySettings.Default.ButtonsY2
                btnWidth = Panel_Bereich2.Width / My.MySettings.Default.ButtonsX2
        End Select
        ' Each button is drawn 4 pixels smaller than its cell and placed 2 pixels in, which leaves
        ' a 2-pixel margin on every side.
        btnWidth = btnWidth + 1

        '*** durch alle Touchtasten schleifen
        For i = 1 To MaxTastenProEbene

            ' A previous button in this slot is disposed before a new one replaces it, so repeated
            ' rebuilds do not stack buttons in the panel.
            If Not btnArrayArtikelButtons(xBereich, i) Is Nothing Then
                btnArrayArtikelButtons(xBereich, i).Dispose()
            End If
            btnArrayArtikelButtons(xBereich, i) = New Button
            ' Ends as the index of the last button created, because the loop can leave early once
            ' the area is full.
            MaxVisibletouchButtons = i

            With btnArrayArtikelButtons(xBereich, i)
                ' A key with no color set falls back to light gray.
                If Touchtasten(i).Farbe = Nothing Then
                    .BackColor = Color.LightGray
                Else
                    .BackColor = Touchtasten(i).Farbe
                End If

                .Text = Touchtasten(i).Beschriftung

                .FlatStyle = FlatStyle.Flat

                If My.Settings.KeineRahmenAufTouchTasten Then
                    .FlatAppearance.BorderSize = 0
                Else
                    .FlatAppearance.BorderSize = 1
                End If

                .Font = Touchtasten(i).Font
                ' Name carries the key index and Tag carries the area, so the one shared click
                ' handler has both values for a button.
                .Name = i
                .Tag = xBereich

                .Size = New Size(btnWidth - 4, btnHeight - 4)
                .Location = New Point(myLeft + 2, myTop + 2)

                .BackgroundImageLayout = ImageLayout.Stretch
                .BackgroundImage = Touchtasten(i).Icon

                .Visible = True

                Select Case xBereich
                    Case Is = 0
                        Panel_Bereich0.Controls.Add(btnArrayArtikelButtons(xBereich, i))
                    Case Is = 1
                        Panel_Bereich1.Controls.Add(btnArrayArtikelButtons(xBereich, i))
                    Case Is = 2
                        Panel_Bereich2.Controls.Add(btnArrayArtikelButtons(xBereich, i))
                End Select

                ' hier kriegt das array die Routinen zugewiesen
                AddHandler .Click, AddressOf Me.btnArrayArtikelButtons_Click

            End With

            AktiveButtonsInBuchenForm(xBereich, i) = True

            ' Advances x by the button width plus a 2-pixel gap.
            myLeft = myLeft + (btnArrayArtikelButtons(xBereich, i).Width + 2)

            Select Case xBereich
                Case Is = 0
                    ' Starts a new row when the next button's right edge would pass the panel
                    ' width plus ButtonsX0. Example: width 800, ButtonsX0 = 6, cell 134, so each
                    ' button is 130 wide and x steps by 132. After five buttons x = 660, and 660 +
                    ' 130 = 790 ≤ 806. After six, x = 792, and 922 > 806 triggers the wrap, giving
                    ' six keys per row.
                    If myLeft + btnArrayArtikelButtons(xBereich, i).Width > Panel_Bereich0.Width + My.MySettings.Default.ButtonsX0 Then
                        myLeft = 0
                        myTop = myTop + (btnArrayArtikelButtons(xBereich, i).Height + 3)
                    End If
                    ' Stops creating keys when the new row's top lies below the panel height minus
                    ' one cell, plus ButtonsY0 as tolerance.
                    If myTop > Panel_Bereich0.Height - (btnHeight + 1) + My.MySettings.Default.ButtonsY0 Then Exit For
                Case Is = 1
                    ' Area 1 wraps at Bildschirmteilung instead of a panel width.
                    If myLeft + btnArrayArtikelButtons(xBereich, i).Width > Bildschirmteilung + My.MySettings.Default.ButtonsX1 Then
                        myLeft = 0
                        myTop = myTop + (btnArrayArtikelButtons(xBereich, i).Height + 3)
                    End If
                    ' Area 1's lower limit is the client height minus BildschirmteilungBuchung.
                    If myTop > ClientSize.Height - My.MySettings.Default.BildschirmteilungBuchung - (btnHeight + 1) + My.MySettings.Default.ButtonsY0 Then Exit For
                Case Is = 2
                    If myLeft + btnArrayArtikelButtons(xBereich, i).Width > Panel_Bereich2.Width + My.MySettings.Default.ButtonsX2 Then
                        myLeft = 0
                        myTop = myTop + (btnArrayArtikelButtons(xBereich, i).Height + 3)
                    End If
                    ' Area 2's lower limit is BildschirmteilungOben.
                    If myTop > BildschirmteilungOben - (btnHeight + 1) + My.MySettings.Default.ButtonsY2 Then Exit For
            End Select
        Next

        ' Below the last key row of area 1, the controls are stacked in this order: status box and
        ' clear button, booking list, then the keypad, modify and storno buttons. Widths come from
        ' the cell width times the column count, minus 3 per column. Example: btnWidth 101 and
        ' ButtonsX1 = 3 give a list width of 294 and a status width of 284.
        If xBereich = 1 Then
            textbox_statusmeldungen.Left = 2
            textbox_statusmeldungen.Top = myTop + 1
            textbox_statusmeldungen.Width = btnWidth * My.MySettings.Default.ButtonsX1 - My.MySettings.Default.ButtonsX1 * 3 - 10

            btn_loeschen.Left = Bildschirmteilung - btn_loeschen.Width - 5
            btn_loeschen.Top = myTop + 1

            ListView_Buchung.Left = 2
            ListView_Buchung.Top = myTop + textbox_statusmeldungen.Height + 3
            ListView_Buchung.Width = btnWidth * My.MySettings.Default.ButtonsX1 - My.MySettings.Default.ButtonsX1 * 3
            ' The list takes the remaining client height above the upper split area, leaving room
            ' for the row of buttons below it.
            ListView_Buchung.Height = ClientSize.Height - (BildschirmteilungOben + 8) - ListView_Buchung.Top - btn_zahlenblock.Height - 2

            btn_zahlenblock.Left = 2
            btn_zahlenblock.Top = ListView_Buchung.Height + ListView_Buchung.Top + 2

            btn_modifizieren.Left = 71
            btn_modifizieren.Top = ListView_Buchung.Height + ListView_Buchung.Top + 2

            ' The storno button starts right after the keypad and modify buttons and stretches to
            ' the list's right edge.
            btn_storno.Left = btn_modifizieren.Width + btn_zahlenblock.Width + 6
            btn_storno.Width = ListView_Buchung.Width - btn_storno.Left + 2
            btn_storno.Top = ListView_Buchung.Height + ListView_Buchung.Top + 2

        End If

        Me.ResumeLayout()


    End Sub

    ''' <summary>
    ''' Disposes only the slots flagged active in AktiveButtonsInBuchenForm and clears those flags,
    ''' so a second call on the same area does nothing.
    ''' </summary>
    Public Sub LoescheTouchTastenBereich(xBereich As Integer)
        For i = 1 To MaxTastenProEbene
            If AktiveButtonsInBuchenForm(xBereich, i) = True Then
                btnArrayArtikelButtons(xBereich, i).Dispose()
                AktiveButtonsInBuchenForm(xBereich, i) = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Alternates on each click according to FlexXKlickCounter. When the counter is 1 it fills area
    ''' 0 with argument 28. Otherwise it fills areas 1, 2 and 0 with arguments 1, 2 and 3.
    ''' </summary>
    Private Sub btn_FlexX_Click(sender As Object, e As EventArgs)

        If FlexXKlickCounter = 1 Then
            BefuelleTouchTastenBereich(28, 0)
            FlexXKlickCounter = 0
        Else
            FlexXKlickCounter = 1
            BefuelleTouchTastenBereich(1, 1)
            BefuelleTouchTastenBereich(2, 2)
            BefuelleTouchTastenBereich(3, 0)
        End If
        btn_focus.Focus()
    End Sub

    ''' <summary>
    ''' Clamps the keypad panel inside the client area before toggling it, then stores its position
    ''' and visibility in the settings.
    ''' </summary>
    Private Sub btn_zahlenblock_Click(sender As Object, e As EventArgs) Handles btn_zahlenblock.Click
        If Panel_Ziffernblock.Left < 0 Then Panel_Ziffernblock.Left = 0
        If Panel_Ziffernblock.Top < 0 Then Panel_Ziffernblock.Top = 0
        If Panel_Ziffernblock.Left > ClientSize.Width - Panel_Ziffernblock.Width Then Panel_Ziffernblock.Left = ClientSize.Width - Panel_Ziffernblock.Width
        If Panel_Ziffernblock.Top > ClientSize.Height - Panel_Ziffernblock.Height Then Panel_Ziffernblock.Top = ClientSize.Height - Panel_Ziffernblock.Height
        My.MySettings.Default.Ziffernblock_left = Panel_Ziffernblock.Left
        My.MySettings.Default.Ziffernblock_top = Panel_Ziffernblock.Top
        Panel_Ziffernblock.Visible = Not Panel_Ziffernblock.Visible
        My.MySettings.Default.ZiffernblockVisible = Panel_Ziffernblock.Visible
        btn_focus.Focus()
    End Sub

    ''' <summary>
    ''' Each keypad key passes its own caption to ZeigeZiffernBlockInhalt as the pressed key.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub btn_tastatur_Click(sender As Object, e As EventArgs) Handles btn_modifizieren.Click
        ' Modifying needs a selected position.
        If LetzteBuchungsPosition = -1 Then Exit Sub
        ZeigeModifizierenPanel()
        btn_focus.Focus()
    End Sub


    ''' <summary>
    ''' Cancels from the selected position. The default amount is 1; a fractional quantity between 0
    ''' and 1 is cancelled whole. The status text is preset to "not possible / missing rights", so
    ''' that message remains if one of the checks below exits.
    ''' </summary>
    Private Sub btn_Storno_Click(sender As Object, e As EventArgs) Handles btn_storno.Click

        If Bediener(BedienerIndex).SofortstornoVerbieten Then Exit Sub
        If LetzteBuchungsPosition = -1 Then Exit Sub

        Dim stornomenge As Double = 1
        Dim vorhandeneMenge As Double = 0

        ZiffernBlockInhalt = ""
        textbox_statusmeldungen.Text = "nicht möglich / fehlende Rechte"
        Vorwahlmenge = 0

        If TischArtikelListe(LetzteBuchungsPosition).Menge < 1 And TischArtikelListe(LetzteBuchungsPosition).Menge > 0 Then
            stornomenge = TischArtikelListe(LetzteBuchungsPosition).Menge
        End If

        ' Without storno or manager rights, only the part not yet booked can be cancelled.
        ' Example: Menge 3 with MengeSchonGebucht 2 limits the amount to 1. Menge 3 with
        ' MengeSchonGebucht 3 gives 0, and the routine exits.
        If Bediener(BedienerIndex).StornoRecht = False And Bediener(BedienerIndex).ManagerRecht = False Then
            vorhandeneMenge = TischArtikelListe(LetzteBuchungsPosition).Menge - TischArtikelListe(LetzteBuchungsPosition).MengeSchonGebucht
            If vorhandeneMenge < stornomenge Then stornomenge = vorhandeneMenge
        End If

        If stornomenge = 0 Then Exit Sub

        ' Preisänderung durch Preislisten wird als stornorelevent angesehen, der alte Preis wird wieder übernommen.
        If Strings.Left(TischArtikelListe(LetzteBuchungsPosition).Zusatztext, 5) = "statt" Then
            stornomenge = TischArtikelListe(LetzteBuchungsPosition).Menge
            TischArtikelListe(LetzteBuchungsPosition).Preis = TischArtikelListe(LetzteBuchungsPosition).Normalpreis
            TischArtikelListe(LetzteBuchungsPosition).Zusatztext = ""
        End If

        ' With KeineNegativMengen set, a non-manager may not push the quantity below zero.
        ' Example: Menge 0 with amount 1 would give -1, so the routine shows the message and
        ' exits.
        If My.Settings.KeineNegativMengen And Bediener(BedienerIndex).ManagerRecht = False Then
            If TischArtikelListe(LetzteBuchungsPosition).Menge - stornomenge < 0 Then
                MessageboxSelf("Nur Manager dürfen ins Minus stornieren!", "Stornorechte nicht ausreichend", MessageBoxButtons.OK, MessageBoxIcon.Error)
                stornomenge = 0
                Exit Sub
            End If
        End If

        Storniere(LetzteBuchungsPosition, stornomenge)
        TischArtikelListe(LetzteBuchungsPosition).InterneSubID = -1
        ' Each success message here names the article, and the customer display gets the cancelled
        ' amount and the new total.
        textbox_statusmeldungen.Text = TischArtikelListe(LetzteBuchungsPosition).Bezeichnung & " wurde storniert"

        KundenAnzeigeAusgabe(TischArtikelListe(LetzteBuchungsPosition).Bezeichnung, "storno " & stornomenge.ToString & " / total " & TischArtikelListe(LetzteBuchungsPosition).Menge.ToString)

        ZeigeArtikelListe()
        btn_focus.Focus()

    End Sub


    ''' <summary>
    ''' Subtracts menge from pos, treating 0 as 1. Then it walks entries 1 to 1000 and moves every
    ''' entry whose InterneSubID points to pos toward zero by the same amount: negative entries
    ''' rise, others fall. An entry that lands exactly on 0 is unlinked. Example: pos at 2 with a
    ''' linked entry at -2; cancelling 1 leaves pos at 1 and the entry at -1.
    ''' </summary>
    Public Sub Storniere(pos As Integer, menge As Double)
        If menge = 0 Then menge = 1

        TischArtikelListe(pos).Menge -= menge

        ' Position ohne Restmenge verliert ihre Subposition
        If TischArtikelListe(pos).InterneSubID <> -1 And TischArtikelListe(pos).Menge = 0 Then
            TischArtikelListe(pos).InterneSubID = -1
        End If

        ' in TAS werden zusätze mit negativeMengen angelegt, die sehen wir hier wieder
        For i = 1 To 1000
            ' TischArtikelListe must have indices up to 1000 for this loop.
            If TischArtikelListe(i).InterneSubID = pos Then
                If TischArtikelListe(i).Menge < 0 Then
                    TischArtikelListe(i).Menge += menge
                    If TischArtikelListe(i).Menge = 0 Then
                        TischArtikelListe(i).InterneSubID = -1
                    End If
                Else
                    TischArtikelListe(i).Menge -= menge
                    If TischArtikelListe(i).Menge = 0 Then
                        TischArtikelListe(i).InterneSubID = -1
                    End If
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Adds to the selected position from the typed buffer. Input containing both "+" and "-" is
    ''' discarded. Otherwise "+" is stripped and a numeric rest is the amount, else 1. Example: "3+"
    ''' adds 3, while "+" alone or "abc" adds 1. The buffer is cleared even when no position is
    ''' selected.
    ''' </summary>
    Public Sub ArtikelPlusMitPlusTaste()
        Dim sInhalt As String
        sInhalt = TastaturPuffer.ToString

        If InStr(sInhalt, "+") <> 0 And InStr(sInhalt, "-") <> 0 Then
            TastaturPuffer.Clear()
            Exit Sub
        End If

        Dim syMenge As Double = 0
        sInhalt = Replace(sInhalt, "+", "")
        If IsNumeric(sInhalt) Then
            syMenge = CDbl(sInhalt)
        End If

        If syMenge = 0 Then syMenge = 1

        TastaturPuffer.Clear()

        If LetzteBuchungsPosition = -1 Then Exit Sub

        TischArtikelListe(LetzteBuchungsPosition).Menge += syMenge
        KundenAnzeigeAusgabe(TischArtikelListe(LetzteBuchungsPosition).Bezeichnung, "plus " & syMenge.ToString & " / total " & TischArtikelListe(LetzteBuchungsPosition).Menge.ToString)

        ZeigeArtikelListe()
        btn_focus.Focus()

    End Sub

    Public Sub ArtikelMinusMitMinusTaste()
        Dim sInhalt As String

        If LetzteBuchungsPosition = -1 Then Exit Sub


        ' If nothing unbooked remains (Menge minus MengeSchonGebucht ≤ 0), reducing further needs
        ' storno or manager rights.
        If TischArtikelListe(LetzteBuchungsPosition).Menge - TischArtikelListe(LetzteBuchungsPosition).MengeSchonGebucht <= 0 Then
            If Bediener(BedienerIndex).StornoRecht = False And Bediener(BedienerIndex).ManagerRecht = False Then
                textbox_statusmeldungen.Text = "nicht möglich / fehlende Rechte"
                Exit Sub
            End If

        End If

        ' "-" is stripped and a numeric rest is the amount, else 1. Example: "2-" subtracts 2.
        sInhalt = TastaturPuffer.ToString
        Dim syMenge As Double = 0
        sInhalt = Replace(sInhalt, "-", "")
        If IsNumeric(sInhalt) Then
            syMenge = CDbl(sInhalt)
        End If
        If syMenge = 0 Then syMenge = 1


        ' Preisänderung durch Preislisten wird als stornorelevent angesehen, der alte Preis wird wieder übernommen.
        If Strings.Left(TischArtikelListe(LetzteBuchungsPosition).Zusatztext, 5) = "statt" Then
            syMenge = TischArtikelListe(LetzteBuchungsPosition).Menge
            TischArtikelListe(LetzteBuchungsPosition).Preis = TischArtikelListe(LetzteBuchungsPosition).Normalpreis
            TischArtikelListe(LetzteBuchungsPosition).Zusatztext = ""
        End If


        TastaturPuffer.Clear()
        If LetzteBuchungsPosition = -1 Then Exit Sub

        ' Adding the negated amount lowers the quantity; the result may go below zero.
        TischArtikelListe(LetzteBuchungsPosition).Menge += syMenge * -1
        KundenAnzeigeAusgabe(TischArtikelListe(LetzteBuchungsPosition).Bezeichnung, "minus " & syMenge.ToString & " / total " & TischArtikelListe(LetzteBuchungsPosition).Menge.ToString)
        ZeigeArtikelListe()

        btn_focus.Focus()


    End Sub

    ''' <summary>
    ''' Adds to the selected position. The amount is Vorwahlmenge if set, else a numeric keyboard
    ''' buffer, else 1. A negative amount, an amount above 999, or price × amount above 100000
    ''' becomes 0, so nothing is added but the messages still appear. Example: price 150 × 999 =
    ''' 149850 &gt; 100000, so the amount is 0.
    ''' </summary>
    Public Sub ArtikelPlus1Stueck()
        If LetzteBuchungsPosition = -1 Then Exit Sub

        If TischArtikelListe(LetzteBuchungsPosition).MengeSchonGebucht > 0 Then
            TischArtikelListe(LetzteBuchungsPosition).InterneSubID = -1
        End If


        Dim BuchungsMenge As Double = Vorwahlmenge
        ' The buffer text is converted to Double on assignment.
        If BuchungsMenge = 0 And IsNumeric(TastaturPuffer.ToString) Then BuchungsMenge = TastaturPuffer.ToString

        If BuchungsMenge = 0 Then BuchungsMenge = 1
        If BuchungsMenge < 0 Then BuchungsMenge = 0
        If BuchungsMenge > 999 Then BuchungsMenge = 0

        If TischArtikelListe(LetzteBuchungsPosition).Preis * BuchungsMenge > 100000 Then BuchungsMenge = 0

        TastaturPuffer.Clear()
        ' The keypad entry and preset are used up by this booking.
        ZiffernBlockInhalt = ""
        textbox_statusmeldungen.Text = TischArtikelListe(LetzteBuchungsPosition).Bezeichnung & " wurde weitere " & BuchungsMenge.ToString & "x gebucht"
        Vorwahlmenge = 0

        TischArtikelListe(LetzteBuchungsPosition).Menge += BuchungsMenge

        TischArtikelListe(LetzteBuchungsPosition).InterneSubID = -1

        KundenAnzeigeAusgabe(TischArtikelListe(LetzteBuchungsPosition).Bezeichnung, "plus " & BuchungsMenge.ToString & " / total " & TischArtikelListe(LetzteBuchungsPosition).Menge.ToString)
        ZeigeArtikelListe()
        btn_focus.Focus()

    End Sub
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles btn_Plus1Stueck.Click
        ArtikelPlus1Stueck()
    End Sub

    ''' <summary>
    ''' Digit and comma keys all forward their caption, like Button2.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ZeigeZiffernBlockInhalt(CType(sender, Control).Text)
    End Sub

    ''' <summary>
    ''' Clicking the status box only returns focus to btn_focus.
    ''' </summary>
    Private Sub textbox_statusmeldungen_Click(sender As Object, e As EventArgs) Handles textbox_statusmeldungen.Click
        btn_focus.Focus()
    End Sub
    ''' <summary>
    ''' Applies one keypad key. DEL clears the entry, status text and preset. "-" restarts the entry
    ''' as a lone minus sign, so the following digits form a negative preset. Other keys are
    ''' appended. Whenever the text, without its leading minus, is numeric, Vorwahlmenge follows it.
    ''' Example: "1", ",", "5" gives "1,5", which becomes 1.5 when the culture uses a comma as
    ''' decimal separator.
    ''' </summary>
    Public Sub ZeigeZiffernBlockInhalt(Taste As String)

        Select Case Taste
            Case "DEL"
                ZiffernBlockInhalt = ""
                textbox_statusmeldungen.Text = ""
                Vorwahlmenge = 0
            Case "-"
                ZiffernBlockInhalt = ""
                If Strings.Left(ZiffernBlockInhalt, 1) <> "-" Then
                    ZiffernBlockInhalt = "-" + ZiffernBlockInhalt
                Else
                    ZiffernBlockInhalt = Replace(ZiffernBlockInhalt, "-", "")
                    Vorwahlmenge = ZiffernBlockInhalt
                End If
                textbox_statusmeldungen.Text = "Nächster Artikel wird " & ZiffernBlockInhalt & " mal gebucht"
            Case Else
                ZiffernBlockInhalt += Taste
                ' Falls nur ein Komma eingegeben wurde
                If ZiffernBlockInhalt = "," Then ZiffernBlockInhalt = "0,"
                ' Only adjacent double commas are collapsed. "1,2," is not numeric, so the preset
                ' keeps its last value.
                ZiffernBlockInhalt = Replace(ZiffernBlockInhalt, ",,", ",")
                textbox_statusmeldungen.Text = "Nächster Artikel wird " & ZiffernBlockInhalt & " mal gebucht"

                If Strings.Left(ZiffernBlockInhalt, 1) <> "-" Then
                    If IsNumeric(ZiffernBlockInhalt) Then Vorwahlmenge = ZiffernBlockInhalt
                Else
                    ' Example: "-" then "2" gives "-2", which sets the preset to -2.
                    ' ArtikelPlus1Stueck later turns that into 0.
                    If IsNumeric(Replace(ZiffernBlockInhalt, "-", "")) Then Vorwahlmenge = Replace(ZiffernBlockInhalt, "-", "") * -1
                End If
        End Select

        btn_focus.Focus()

    End Sub

    ''' <summary>
    ''' Clears the current input state: lock flags, modify panel, selection (set to -1, so quantity
    ''' routines return early), keypad entry and keyboard buffer.
    ''' </summary>
    Private Sub btn_loeschen_Click(sender As Object, e As EventArgs) Handles btn_loeschen.Click
        BuchungsMaskeIstGesperrt = False
        BefindetSichInnerhalbButtonClick = False
        Panel_modifizieren.Visible = False
        ZeigeArtikelListe()
        LetzteBuchungsPosition = -1
        ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)

        ZeigeZiffernBlockInhalt("DEL")

        TastaturPuffer.Clear()
        btn_focus.Focus()
    End Sub
    ' Mousedown Position / x und y in PanelPos merken
    Private Sub Panel_Ziffernblock_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel_Ziffernblock.MouseDown
        ' Remembers where on the panel the left button was pressed, in panel coordinates.
        If e.Button = MouseButtons.Left Then
            PanelPos = e.Location
        End If
    End Sub
    ' das Panel wird mittels
    '  PanelPos = Aktuelle Mausposition - x- und y-Position des letzten Mausklicks auf dem Panel verschoben
    Private Sub Panel_Ziffernblock_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel_Ziffernblock.MouseMove
        ' A fixed keypad cannot be dragged.
        If ZahlenBlockFixiert = True Then Exit Sub
        With Panel_Ziffernblock
            .BringToFront()
            If e.Button = MouseButtons.Left Then
                ' Aktuelle x/y-Position des Panels
                ' + aktuelle x/y-Position der Maus
                ' - x/y-Position des letzten Mausklicks auf dem Panel
                .Location += e.Location - PanelPos
            End If
        End With
    End Sub

    ''' <summary>
    ''' After dragging, pulls the panel back inside the client area and stores its position in the
    ''' settings. Example: client width 1024, panel width 300 and Left 800 gives Left 724.
    ''' </summary>
    Private Sub Panel_Ziffernblock_MouseUp(sender As Object, e As MouseEventArgs) Handles Panel_Ziffernblock.MouseUp
        If Panel_Ziffernblock.Left < 0 Then Panel_Ziffernblock.Left = 0
        If Panel_Ziffernblock.Top < 0 Then Panel_Ziffernblock.Top = 0

        If Panel_Ziffernblock.Left > ClientSize.Width - Panel_Ziffernblock.Width Then Panel_Ziffernblock.Left = ClientSize.Width - Panel_Ziffernblock.Width
        If Panel_Ziffernblock.Top > ClientSize.Height - Panel_Ziffernblock.Height Then Panel_Ziffernblock.Top = ClientSize.Height - Panel_Ziffernblock.Height

        My.MySettings.Default.Ziffernblock_left = Panel_Ziffernblock.Left
        My.MySettings.Default.Ziffernblock_top = Panel_Ziffernblock.Top
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' Hides the keypad and records it as hidden in the settings.
        Panel_Ziffernblock.Visible = False
        My.MySettings.Default.ZiffernblockVisible = False

    End Sub

    Private Sub btn_focus_GotFocus(sender As Object, e As EventArgs) Handles btn_focus.GotFocus
        ' In NoMausModus, the mouse pointer is moved to a screen point right of and below the
        ' form's client size whenever btn_focus gets focus. Since the routines end by focusing
        ' btn_focus, this happens after each action.
        If NoMausModus = False Then Exit Sub
        Cursor.Position = New Point(ClientSize.Width + Me.Left, ClientSize.Height + Me.Height)
    End Sub
End Class
