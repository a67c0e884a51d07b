' Lets the booking form split a table's items between two sub-tables and move a sub-table's items
' to another table, and supplies a numeric keypad for the quantity or target-table entry. The
' eleven right-side buttons choose FlagRechts, and every change redraws the two lists through
' ZeigeSplittAnzeige(FlagLinks, FlagRechts). Clicking a row on the left moves all or part of that
' position to FlagRechts, and clicking a row on the right moves the whole position back to
' FlagLinks. Follow-up positions whose InterneSubID equals a moved position's InterneID are given
' the same Untertisch. TextBox_MengeZielTisch is a quantity for a left-list click and a table
' number for the move button, and Option Compare Text makes string comparisons here
' case-insensitive.
Option Compare Text

Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each btnr_ handler, for values 0 to 10, sets the right sub-table and clears
    ''' ZeigeKompletteTischteilung before redrawing, so FlagLinks is kept and only the right side
    ''' changes.
    ''' </summary>
    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles btnr_0.Click
        FlagRechts = 0
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles btnr_1.Click
        FlagRechts = 1
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles btnr_2.Click
        FlagRechts = 2
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles btnr_3.Click
        FlagRechts = 3
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles btnr_4.Click
        FlagRechts = 4
        ZeigeKompletteTischteilung = False

        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles btnr_5.Click
        FlagRechts = 5
        ZeigeKompletteTischteilung = False

        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles btnr_6.Click
        FlagRechts = 6
        ZeigeKompletteTischteilung = False

        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button32_Click(sender As Object, e As EventArgs) Handles btnr_7.Click
        FlagRechts = 7
        ZeigeKompletteTischteilung = False
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles btnr_8.Click
        FlagRechts = 8
        ZeigeKompletteTischteilung = False

        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles btnr_9.Click
        FlagRechts = 9
        ZeigeKompletteTischteilung = False

        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles btnr_10.Click
        FlagRechts = 10
        ZeigeKompletteTischteilung = False

        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    ''' <summary>
    ''' Leaves the split view for normal booking once the chosen right sub-table has at least one
    ''' item, saving that sub-table in TischTeilungsFlag and marking the current table as
    ''' MultiTisch.
    ''' </summary>
    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles btn_TeilmengenAnzeigen.Click
        If ListView_rechts.Items.Count = 0 Then
            MessageboxSelf("Keine Artikel zum Teilabrechnen vorhanden!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        EinmalNichtNachUnterTischFragen = True

        ListView_Buchung.Visible = True
        TischTeilungsFlag = FlagRechts
        ZeigeKompletteTischteilung = False
        ListviewSchmal()
        ZeigeArtikelListe()
        Panel_Bereich0.Enabled = True
        Panel_Bereich1.Enabled = True
        Panel_Bereich2.Enabled = True
        Panel_Splitt.Visible = False
        Panel_HinterSplitt.Visible = False
        Tischliste(Tischnummer).MultiTisch = True
        ' A SplittEbene of 0 keeps the current touch keys, and any other value loads the
        ' configured level and area.
        If My.Settings.SplittEbene <> 0 Then
            BefuelleTouchTastenBereich(My.Settings.SplittEbene, My.Settings.SplittBereich)
        End If
    End Sub

    ''' <summary>
    ''' The item text is an index into TischArtikelListe, and a text of -1 is ignored.
    ''' </summary>
    Private Sub ListView_links_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_links.SelectedIndexChanged
        If ListView_links.SelectedItems.Count = 0 Then Exit Sub
        LetzteBuchungsPosition = CInt(ListView_links.SelectedItems(0).Text)
        If LetzteBuchungsPosition = -1 Then Exit Sub
        ' A position can only be split once its whole quantity is booked, that is when Menge
        ' equals MengeSchonGebucht.
        If TischArtikelListe(LetzteBuchungsPosition).Menge <> TischArtikelListe(LetzteBuchungsPosition).MengeSchonGebucht Then
            MessageboxSelf("Artikel müssen zuerst mit 'Fertig', 'Artikel verbuchen' oder 'Tischwechsel' am Tisch gebucht werden, bevor Sie eine Teilabrechnung durchführen können!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A non-numeric or empty entry becomes 0, and 0 means the whole quantity. A larger entry
        ' is cut down to Menge, so with Menge 3 both 0 and 5 move all 3 and take the first branch.
        If IsNumeric(TextBox_MengeZielTisch.Text) = False Then TextBox_MengeZielTisch.Text = "0"
        Dim TempMenge As Double = CDbl(TextBox_MengeZielTisch.Text)
        If TempMenge = 0 Then TempMenge = TischArtikelListe(LetzteBuchungsPosition).Menge
        If TempMenge > TischArtikelListe(LetzteBuchungsPosition).Menge Then TempMenge = TischArtikelListe(LetzteBuchungsPosition).Menge
        If TempMenge = TischArtikelListe(LetzteBuchungsPosition).Menge Then
            TischArtikelListe(LetzteBuchungsPosition).Untertisch = FlagRechts
            TischArtikelListe(LetzteBuchungsPosition).MengeSchonGebucht = TischArtikelListe(LetzteBuchungsPosition).Menge
            ' A sub ID of -1 detaches the position from any parent, so later parent moves no
            ' longer pull it along.
            TischArtikelListe(LetzteBuchungsPosition).InterneSubID = -1
            ' Passes the new sub-table to every follow-up position attached to this one by
            ' scanning indexes 1 to 1000.
            For I As Integer = 1 To 1000
                If TischArtikelListe(I).InterneSubID = TischArtikelListe(LetzteBuchungsPosition).InterneID Then
                    TischArtikelListe(I).Untertisch = TischArtikelListe(LetzteBuchungsPosition).Untertisch
                End If
            Next
        Else
            ' Partial case: with Menge 3 and entry 1, this position keeps 2 on its old sub-table
            ' and a new position of 1 is booked below.
            TischArtikelListe(LetzteBuchungsPosition).Menge -= TempMenge
            TischArtikelListe(LetzteBuchungsPosition).MengeSchonGebucht = TischArtikelListe(LetzteBuchungsPosition).Menge
            ' The original position's Untertisch has not changed here, so attached follow-up
            ' positions stay with the part that remains.
            For I As Integer = 1 To 1000
                If TischArtikelListe(I).InterneSubID = TischArtikelListe(LetzteBuchungsPosition).InterneID Then
                    TischArtikelListe(I).Untertisch = TischArtikelListe(LetzteBuchungsPosition).Untertisch
                End If
            Next

            ' BucheArtikel returns the new position's index, which replaces
            ' LetzteBuchungsPosition, so the next three lines apply to the new position at the
            ' original price.
            LetzteBuchungsPosition = BucheArtikel(TischArtikelListe(LetzteBuchungsPosition).Artikelnummer, TempMenge, -1, "", TischArtikelListe(LetzteBuchungsPosition).Preis)
            TischArtikelListe(LetzteBuchungsPosition).Untertisch = FlagRechts
            ' Marking the new position fully booked lets it be split or moved again without the
            ' check above stopping it.
            TischArtikelListe(LetzteBuchungsPosition).MengeSchonGebucht = TischArtikelListe(LetzteBuchungsPosition).Menge
            TischArtikelListe(LetzteBuchungsPosition).InterneSubID = -1

        End If
        ' Clearing the entry makes the next click move a whole position unless a new quantity is
        ' typed.
        TextBox_MengeZielTisch.Text = ""
        ZeigeSplittAnzeige(FlagLinks, FlagRechts)

    End Sub

    ''' <summary>
    ''' Moves the whole position back to the left sub-table, with no quantity entry and no
    ''' booked-quantity check, and also moves any attached follow-up positions.
    ''' </summary>
    Private Sub ListView_rechts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_rechts.SelectedIndexChanged

        If ListView_rechts.SelectedItems.Count = 0 Then Exit Sub
        LetzteBuchungsPosition = CInt(ListView_rechts.SelectedItems(0).Text)
        If LetzteBuchungsPosition = -1 Then Exit Sub
        TischArtikelListe(LetzteBuchungsPosition).Untertisch = FlagLinks
        TischArtikelListe(LetzteBuchungsPosition).InterneSubID = -1
        For I As Integer = 1 To 1000
            If TischArtikelListe(I).InterneSubID = TischArtikelListe(LetzteBuchungsPosition).InterneID Then
                TischArtikelListe(I).Untertisch = TischArtikelListe(LetzteBuchungsPosition).Untertisch
            End If
        Next

        ZeigeSplittAnzeige(FlagLinks, FlagRechts)
    End Sub

    Private Sub btn_AufZielTischVerschieben_Click(sender As Object, e As EventArgs) Handles btn_AufZielTischVerschieben.Click
        If ListView_rechts.Items.Count = 0 Then
            MessageboxSelf("Keine Artikel zum Verschieben vorhanden!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Here the entry is a table number, and a non-numeric value becomes 0, which fails the
        ' range check and exits without a message.
        If IsNumeric(TextBox_MengeZielTisch.Text) = False Then TextBox_MengeZielTisch.Text = "0"
        Dim Zieltisch As Integer = CInt(TextBox_MengeZielTisch.Text)
        If Zieltisch < 1 Or Zieltisch > MaxTischAnzahlEver Then Exit Sub
        If DarfTischNichtOeffnen(CInt(Zieltisch), BedienerIndex) = True Then Exit Sub
        LadeTischDatenbank(Zieltisch)
        ' With these EFSTA settings the target must already be in use, so a table that is
        ' unoccupied, has an empty Buchungs_ID and a sum of 0 is refused.
        If My.Settings.EFSTA_Land = 2 And My.Settings.EFSTA_active = True Then
            If Tischliste(Zieltisch).belegt = False And Tischliste(Zieltisch).Buchungs_ID = "" And Tischliste(Zieltisch).Summe = 0 Then
                MessageboxSelf("Mit aktivierter TSE können Sie nur auf bereits bebuchte Tische verschieben. Sie können aber jederzeit auf andere Sitzplätze verschieben!", "Mit TSE nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If


        AutomatischerWiedereinstiegTischnummer = Zieltisch
        ' The button stays disabled and the wait cursor stays on until the transfer finishes or
        ' the lock check fails, and both paths restore them.
        sender.enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' A False result stops the move. Otherwise the target is unlocked again at once, before
        ' any data is written.
        If SperreTischNummer(Zieltisch, True, "") = False Then
            MsgBox("Der Zielttisch ist gesperrt!")
            sender.enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        SperreTischNummer(Zieltisch, False, "")
        ' The current table is saved and its status written before new articles are processed and
        ' the merge runs.
        SpeichereTischInhalt(Tischnummer)
        SpeichereTischDatenInTStatus(Tischnummer, False)
        ' Adds Menge times Preis for every position not on FlagRechts, which gives the value that
        ' stays here. For example 2 × 3.50 on the left and 1 × 4.00 on the right give 7.00.
        Dim TempWert As Double = 0
        For I As Integer = 1 To 1000
            If TischArtikelListe(I).Untertisch = FlagRechts Then Continue For
            TempWert += TischArtikelListe(I).Menge * TischArtikelListe(I).Preis
        Next
        NeueArtikelVerarbeiten(Tischnummer)
        TischZusammenFuehrenEndgueltig(Tischnummer, CInt(FlagRechts), CInt(Zieltisch), CInt(FlagRechts), False)
        ' The remaining value is set as the table sum after the merge and before the table
        ' database is written.
        Tischliste(Tischnummer).Summe = TempWert
        SchreibeTischDatenbank(Tischnummer)

        sender.enabled = True
        Me.Cursor = Cursors.Default

        Panel_Bereich0.Enabled = True
        Panel_Bereich1.Enabled = True
        Panel_Bereich2.Enabled = True
        Panel_Splitt.Visible = False
        Panel_HinterSplitt.Visible = False
        ListviewFontSize = My.Settings.BuchenListViewFontSize
        ListView_Buchung.Font = New Font("Tahoma", ListviewFontSize)
        ListView_Buchung.Visible = True
        ' The form closes after the move, and AutomatischerWiedereinstiegTischnummer was set to
        ' the target table earlier.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keypad handlers: this one clears the entry, and the digit buttons append their digit to the
    ''' text.
    ''' </summary>
    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        TextBox_MengeZielTisch.Text = ""
    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        TextBox_MengeZielTisch.Text += "9"
    End Sub

    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        TextBox_MengeZielTisch.Text += "8"
    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        TextBox_MengeZielTisch.Text += "7"
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        TextBox_MengeZielTisch.Text += "6"
    End Sub

    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        TextBox_MengeZielTisch.Text += "5"
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        TextBox_MengeZielTisch.Text += "4"
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        TextBox_MengeZielTisch.Text += "3"
    End Sub

    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        TextBox_MengeZielTisch.Text += "2"
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        TextBox_MengeZielTisch.Text += "1"
    End Sub

    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        TextBox_MengeZielTisch.Text += "0"
    End Sub

    ''' <summary>
    ''' Removes any comma already typed before appending one, so at most one comma remains and it
    ''' sits at the end. For example "1,5" becomes "15,".
    ''' </summary>
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        TextBox_MengeZielTisch.Text = Replace(TextBox_MengeZielTisch.Text, ",", "")
        TextBox_MengeZielTisch.Text += ","
    End Sub

    ''' <summary>
    ''' Books each comma-separated article number, trimmed, with the same quantity and a price of
    ''' 0.0. After "12, 34" both positions are booked and LetzteBuchungsPosition points to the one
    ''' for 34.
    ''' </summary>
    Public Sub BucheFolgeArtikel(Folgeartikel As String, FolgeartikelMenge As Double)
        Dim side() As String
        side = Folgeartikel.Split(","c)
        For I As Integer = 0 To side.Count - 1
            side(I) = Trim(side(I))
            AktuelleBuchungsPosition = BucheArtikel(side(I), FolgeartikelMenge, -1, "", 0.0)
            LetzteBuchungsPosition = AktuelleBuchungsPosition
        Next
    End Sub

    Public Sub ZeigeKundenInfoAmDisplay()
        ' Nothing is shown unless a customer card is active. Both lines are reset first, so a part
        ' that does not apply is sent as an empty line.
        If KundenInfo.KarteAktiv = True Then
            KundenanzeigeZeile1 = ""
            KundenanzeigeZeile2 = ""
            If KundenInfo.Kredit = True Or KundenInfo.Debit = True Then
                ' Available amount is balance plus credit limit with two decimals, so a balance of
                ' -20 and a limit of 50 show 30 with two decimals and the currency code.
                KundenanzeigeZeile1 = "Verfuegbar: " & FormatNumber(KundenInfo.Kontostand + KundenInfo.Kredithoehe, 2) & " " & My.Settings.Waehrungskuerzel
            End If
            If KundenInfo.PunkteSystemAktiv = True Then
                ' Points are shown with no decimals and only when the points system is active.
                KundenanzeigeZeile2 = "Punktestand: " & FormatNumber(KundenInfo.Punktestand, 0)
            End If
            KundenAnzeigeAusgabe(KundenanzeigeZeile1, KundenanzeigeZeile2)
        End If
    End Sub


    ''' <summary>
    ''' Both label click handlers send the current customer info to the customer display again.
    ''' </summary>
    Private Sub lbl_linksoben_Click(sender As Object, e As EventArgs)
        ZeigeKundenInfoAmDisplay()
    End Sub

    Private Sub lbl_daten_Click(sender As Object, e As EventArgs)
        ZeigeKundenInfoAmDisplay()
    End Sub

End Class
