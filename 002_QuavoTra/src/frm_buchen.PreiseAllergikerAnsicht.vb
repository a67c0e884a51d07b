' Implements part of the booking form's interaction logic. The mehr and weniger buttons set a
' quantity modifier on the most recently booked row. MuessenPreiseAnGastAngepasstWerden re-prices
' the booked rows of TischArtikelListe against one price level, chosen from the attached customer
' or from the happy hour check. The allergen panel filters the loaded article list and books the
' chosen article. Other handlers cover the numeric keypad lock, the payment type quick panel, and
' the list view font and screen split menus. Each layout menu handler calls SperreTischNummer for
' the current table, records that table for re-entry and closes the form. With Option Compare
' Text, every string comparison written with = in this file ignores case, including the modifier
' markers and the KKSUM/KKPUNKT article numbers.
Option Compare Text

Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Toggles the "mehr " modifier for the last booked row. Pressing it a second time clears the
    ''' modifier and resets the multiplier to 1.0, and pressing it while "weniger " is active
    ''' switches straight over. A LetzteBuchungsPosition of -1 means nothing has been booked yet, so
    ''' there is no row to modify. If the setting is 0.5, the multiplier becomes 0.5.
    ''' </summary>
    Private Sub btn_mehr_Click(sender As Object, e As EventArgs) Handles btn_mehr.Click
        If LetzteBuchungsPosition = -1 Then
            Exit Sub
        End If

        ' The trailing space belongs to the marker itself, so the label reads "<Bezeichnung> mehr
        ' " with no extra concatenation.
        If Modifikator_Vorwahl = "mehr " Then
            Modifikator_Vorwahl = ""
            Modifikator_Multiplikator = 1.0
        Else
            Modifikator_Vorwahl = "mehr "
            Modifikator_Multiplikator = My.Settings.MehrWenigerMultiplikator
        End If

        lbl_Artikel.Text = TischArtikelListe(LetzteBuchungsPosition).Bezeichnung + " " + Modifikator_Vorwahl
    End Sub

    ''' <summary>
    ''' Mirrors btn_mehr_Click but negates the configured multiplier. With a setting of 0.5 the
    ''' multiplier becomes -0.5, so only the sign tells this modifier apart from the mehr modifier.
    ''' </summary>
    Private Sub btn_weniger_Click(sender As Object, e As EventArgs) Handles btn_weniger.Click
        If LetzteBuchungsPosition = -1 Then
            Exit Sub
        End If

        If Modifikator_Vorwahl = "weniger " Then
            Modifikator_Vorwahl = ""
            Modifikator_Multiplikator = 1.0
        Else
            Modifikator_Vorwahl = "weniger "
            Modifikator_Multiplikator = My.Settings.MehrWenigerMultiplikator * -1
        End If

        lbl_Artikel.Text = TischArtikelListe(LetzteBuchungsPosition).Bezeichnung + " " + Modifikator_Vorwahl

    End Sub

    ''' <summary>
    ''' Toggles whether the numeric keypad is fixed. A fixed keypad loses its border, and an unfixed
    ''' one gets a FixedSingle border. The value is written to My.Settings and saved at once, so the
    ''' choice survives a restart. textbox_statusmeldungen_TextChanged reads the same flag.
    ''' </summary>
    Private Sub btn_lock_Click(sender As Object, e As EventArgs) Handles btn_lock.Click

        If ZahlenBlockFixiert Then
            ZahlenBlockFixiert = False
            Panel_Ziffernblock.BorderStyle = BorderStyle.FixedSingle

        Else
            ZahlenBlockFixiert = True
            Panel_Ziffernblock.BorderStyle = BorderStyle.None
            ' Once hidden here, lbl_Info2 only becomes visible again when the status text changes
            ' while the keypad is visible and fixed.
            lbl_Info2.Visible = False
        End If

        My.Settings.ZahlenBlockFixiert = ZahlenBlockFixiert
        My.Settings.Save()

    End Sub


    Private Sub Panel_Ziffernblock_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Ziffernblock.Paint

    End Sub



    ''' <summary>
    ''' Decides which price level to apply and then rewrites Preis and Steuer of each eligible
    ''' booked row. With a customer attached and no manual price changes, the customer's Preisebene
    ''' is used. With manual changes and no customer, the happy hour level is used. In every other
    ''' case the prices stay as they are. The method ends by redrawing the booking list through
    ''' ZeigeArtikelListe.
    ''' </summary>
    Public Sub MuessenPreiseAnGastAngepasstWerden()

        'Prüfung, ob nach Umbenennung individueller Preis auf den Gast passt.
        Dim AktuellerArtikelZeigerCurrency As Integer = 0

        Dim FlagManuelleAenderungDanebenSchon As Boolean = False
        Dim FlagIndividuellerPreisIstAnzuwendenAufGast As Boolean = False

        ' The booking rows are indexed from 1, so an empty article number in row 1 means the
        ' booking is empty.
        If TischArtikelListe(1).Artikelnummer = "" Then
            Exit Sub 'mindestens 1 Artikel auf dem Konto erforderlich, wegen TischArtikelListe(1) bei Bezug auf ersten Eintrag in folgender Zeile:

        End If


        'Falls es schon manuell preisabgeänderte Positionen gibt, dann individuellen Kundenpreis nicht anwenden, da das durcheinander gibt. Das könnte eine Kette bilden:

        For Position = 1 To MaxArtikelAufTischEver
            ' A row counts as manually changed when Preis differs from a nonzero Normalpreis, for
            ' example Normalpreis 4.00 with Preis 3.50. A row that an earlier call repriced
            ' through a price level also meets this test. Rows with Normalpreis 0 are ignored
            ' here, just as the re-pricing loop skips them.
            If Not TischArtikelListe(Position).Normalpreis = TischArtikelListe(Position).Preis And Not TischArtikelListe(Position).Normalpreis = 0 Then
                'Es gibt eine manuelle Preisänderung:
                FlagManuelleAenderungDanebenSchon = True
                Exit For
            End If
        Next Position


        ' This branch only informs the user. The flag stays False, so the method leaves at the
        ' Exit Sub below without touching any prices.
        If FlagManuelleAenderungDanebenSchon = True And Not KundenInfo.Kundennummer = "" Then
            'Falls die Manuelle Preisänderung danebem schon vorhanden ist, sowie der Kunde angefügt oder der Kunde gewechselt wurde, dann über-ausstand lassen und keine individuelle Kundenpreisbewertung vornehmen:
            MessageboxSelf("Da bereits manuell preisgeänderte Artikel auf der Buchung vorhanden sind, kann die dem Kunden zugewiesene Preisstruktur nicht angewendet werden. Die Preise bleiben also unverändert!", "Individueller Kundenpreis nicht möglich!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'Falls Kunde eines der folgenden Merkmale aufweist:
        If FlagManuelleAenderungDanebenSchon = True And KundenInfo.Kundennummer = "" Then

            ' Reached only when manual changes exist and no customer is attached, as after
            ' "Kundeninfo entfernen" has asked to reset them; the happy hour level is used
            ' instead. When IstGeradeHappyHour returns 0, the loop below still runs and resets
            ' eligible rows to Normalpreis.
            FlagIndividuellerPreisIstAnzuwendenAufGast = True
            AktuellePreisebene = IstGeradeHappyHour() 'Happy-Hour Preisebene überprüfen, falls definiert und aktiv. Gibt sonst "0" zurück. bei Erfolg Nummer der Preisespalte.

        End If

        'Falls FlagManuell...vorhanden = False und der Kunde ungleich "nichts" und die Kundenpreisebene größer 0 ist, also tatsächlich auf dem Kunden vorhanden. Dann anwenden:
        If FlagManuelleAenderungDanebenSchon = False And Not KundenInfo.Kundennummer = "" And KundenInfo.Preisebene > 0 Then

            ' Only a positive Preisebene on the customer record selects a level. A customer with
            ' level 0 falls through to the exit below and the prices stay unchanged.
            FlagIndividuellerPreisIstAnzuwendenAufGast = True
            AktuellePreisebene = KundenInfo.Preisebene ' Preisebene des Kunden überprüfen, falls definiert. Gibt sonst "0" zurück. bei Erfolg Nummer der Preisespalte.

        End If

        'Falls nicht Anzuwenden, dann gehts hier aus der Sub hinaus:
        If FlagIndividuellerPreisIstAnzuwendenAufGast = False Then
            ' This exit is also reached when there are no manual changes and no customer, or when
            ' the customer has no positive level.
            Exit Sub
        End If

        'Preise auf der Buchung passend zur Preisebene anpassen, soweit dort keine Gutscheine (Guthaben) oder Kreditkartensummen oder Kreditkartenpunkte sind.
        'Dabei nur bis jetzt inkl. letztem bebuchten Artikel durchgehen.
        Dim MaxArtikelZeile = MaxArtikelAufTischEver 'Aktuellen Wert einmalig lesen, da er sich bei Bearbeitung innerhalb d. Schleife verändert:
        For Zeile = 1 To MaxArtikelZeile
            ' Vouchers, KKSUM and KKPUNKT rows, and rows with Normalpreis 0 are never repriced.
            ' Because of Option Compare Text, the article number tests ignore case.
            If Not TischArtikelListe(Zeile).Gutschein And Not TischArtikelListe(Zeile).Artikelnummer = "KKSUM" And Not TischArtikelListe(Zeile).Artikelnummer = "KKPUNKT" And Not TischArtikelListe(Zeile).Normalpreis = 0 Then

                ' Among the rows that pass the filter, the first one without an article number
                ' ends the loop.
                If TischArtikelListe(Zeile).Artikelnummer = "" Then
                    Exit For
                End If

                ' Each row first goes back to its normal price and tax, so levels never stack. If
                ' the level is 0 or less, or the article group is outside the level's range, the
                ' row keeps its normal price. For example, when IstGeradeHappyHour returns 0 after
                ' happy hour ends, every eligible row returns to Normalpreis.
                TischArtikelListe(Zeile).Preis = TischArtikelListe(Zeile).Normalpreis
                TischArtikelListe(Zeile).Steuer = TischArtikelListe(Zeile).Normalsteuer

                If Not AktuellePreisebene <= 0 Then
                    ' Only rows for which ArtikelImGueltigkeitsBereichvonPreisebene returns True
                    ' get the level's price, prefix and suffix.
                    If ArtikelImGueltigkeitsBereichvonPreisebene(TischArtikelListe(Zeile).Artikelgruppe, AktuellePreisebene) Then

                        'Artikelliste durchsuchen nach Nummer der aktuellen Artikelposition:
                        If Preisebenen(AktuellePreisebene).Berechnung < 5 Then
                            ' Calculation types 0 to 4 read a price column from the master article
                            ' list, so the booked article is found there by a linear scan on its
                            ' article number. The pointer is reset to 0 first, so an article that
                            ' is not found reads entry 0.
                            AktuellerArtikelZeigerCurrency = 0
                            For Artikelliste_Suchposition = 1 To MaxArtikelAnzahlLoaded
                                If Artikelliste(Artikelliste_Suchposition).Artikelnummer = TischArtikelListe(Zeile).Artikelnummer Then
                                    AktuellerArtikelZeigerCurrency = Artikelliste_Suchposition
                                    Exit For
                                End If
                            Next Artikelliste_Suchposition
                        End If

                        ' Berechnung picks the source: 0 to 4 map to Preis2/Steuer2 through
                        ' Preis6/Steuer6, and 5 is a percentage off Normalpreis. A zero column
                        ' price counts as not maintained, and the row keeps its normal price. Any
                        ' other Berechnung value changes no price, but the prefix and suffix are
                        ' still added.
                        Select Case Preisebenen(AktuellePreisebene).Berechnung

                            Case 0
                                'Direkte Preise gemäß Preisebene:
                                If Not Artikelliste(AktuellerArtikelZeigerCurrency).Preis2 = 0 Then
                                    TischArtikelListe(Zeile).Preis = Artikelliste(AktuellerArtikelZeigerCurrency).Preis2
                                    TischArtikelListe(Zeile).Steuer = Artikelliste(AktuellerArtikelZeigerCurrency).Steuer2
                                End If

                            Case 1
                                'Direkte Preise gemäß Preisebene:
                                If Not Artikelliste(AktuellerArtikelZeigerCurrency).Preis3 = 0 Then
                                    TischArtikelListe(Zeile).Preis = Artikelliste(AktuellerArtikelZeigerCurrency).Preis3
                                    TischArtikelListe(Zeile).Steuer = Artikelliste(AktuellerArtikelZeigerCurrency).Steuer3
                                End If


                            Case 2
                                'Direkte Preise gemäß Preisebene:
                                If Not Artikelliste(AktuellerArtikelZeigerCurrency).Preis4 = 0 Then
                                    TischArtikelListe(Zeile).Preis = Artikelliste(AktuellerArtikelZeigerCurrency).Preis4
                                    TischArtikelListe(Zeile).Steuer = Artikelliste(AktuellerArtikelZeigerCurrency).Steuer4
                                End If

                            Case 3
                                'Direkte Preise gemäß Preisebene:
                                If Not Artikelliste(AktuellerArtikelZeigerCurrency).Preis5 = 0 Then
                                    TischArtikelListe(Zeile).Preis = Artikelliste(AktuellerArtikelZeigerCurrency).Preis5
                                    TischArtikelListe(Zeile).Steuer = Artikelliste(AktuellerArtikelZeigerCurrency).Steuer5
                                End If

                            Case 4
                                'Direkte Preise gemäß Preisebene:
                                If Not Artikelliste(AktuellerArtikelZeigerCurrency).Preis6 = 0 Then
                                    TischArtikelListe(Zeile).Preis = Artikelliste(AktuellerArtikelZeigerCurrency).Preis6
                                    TischArtikelListe(Zeile).Steuer = Artikelliste(AktuellerArtikelZeigerCurrency).Steuer6
                                End If

                            ' Worked example: Normalpreis 4.00 with Prozentabzug 25 gives 4.00 /
                            ' 100 * 75 = 3.00, and Prozentabzug 0 leaves 4.00.
                            Case 5
                                If Preisebenen(AktuellePreisebene).Prozentabzug = 100 Then   'Es kann bei Berechnungsart "5 - Prozent" einen Prozentabzug von "0%" oder auch 100% geben. 0% für Preis beibehalten und 100%: Preis=0, also kostenlos, 0,00€

                                    TischArtikelListe(Zeile).Preis = 0

                                Else
                                    'Prozente seitens Preisebene anbringen:
                                    TischArtikelListe(Zeile).Preis = (TischArtikelListe(Zeile).Normalpreis / 100) * (100 - Preisebenen(AktuellePreisebene).Prozentabzug)

                                End If
                                ' Only the price is reduced under a percentage level, so the tax
                                ' falls back to the normal tax and not to a column tax.
                                TischArtikelListe(Zeile).Steuer = TischArtikelListe(Zeile).Normalsteuer

                        End Select

                        'Wenn Präfix oder Suffix, dann diese anbringen:

                        TischArtikelListe(Zeile).Bezeichnung = Preisebenen(AktuellePreisebene).Prefix + TischArtikelListe(Zeile).Bezeichnung + Preisebenen(AktuellePreisebene).Suffix

                    End If
                End If

            End If
        Next Zeile

        ' Redraws the booking list so the new prices and the prefixed names become visible.
        ZeigeArtikelListe()

    End Sub

    ''' <summary>
    ''' Hides and then shows the on-screen keyboard, so it always opens freshly. Selecting all text
    ''' first means the next keystrokes replace the old entry. Focus is set last, after Warte(1).
    ''' </summary>
    Private Sub btn_tastatur_Click_1(sender As Object, e As EventArgs) Handles btn_tastatur.Click
        VerbergeOnScreenTastatur()
        ZeigeOnScreenTastatur()
        Me.TextBox_Individuell.SelectAll()
        Warte(1)
        Me.TextBox_Individuell.Focus()
    End Sub


    ''' <summary>
    ''' Keeps the target table or quantity to at most four characters. Clearing the box raises
    ''' TextChanged again with empty text, and that non-numeric text falls back to the current
    ''' table. For example, "12" targets table 12, while "12345" shows the error and the target
    ''' becomes Tischnummer.
    ''' </summary>
    Private Sub TextBox_MengeZielTisch_TextChanged(sender As Object, e As EventArgs) Handles TextBox_MengeZielTisch.TextChanged
        If TextBox_MengeZielTisch.Text.Length > 4 Then
            MessageboxSelf("Menge oder Zieltischnummer zu hoch.", "False Eingabe!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextBox_MengeZielTisch.Text = ""
        End If

        If Not IsNumeric(TextBox_MengeZielTisch.Text) Then
            ZielSplittTischNummer = Tischnummer
        Else
            ' The numeric text is converted implicitly when it is assigned to
            ' ZielSplittTischNummer.
            ZielSplittTischNummer = TextBox_MengeZielTisch.Text
        End If

        ' FlagRechts is shown after the slash next to the table number.
        lbl_ziel.Text = "Ziel: Tisch " + ZielSplittTischNummer.ToString + "/" + FlagRechts.ToString
        btn_AufZielTischVerschieben.Text = " auf Tisch " + ZielSplittTischNummer.ToString + " verschieben"

    End Sub


    '######################### Allergencheck

    Private Sub ListView_Allergiker_DoubleClick(sender As Object, e As EventArgs) Handles ListView_Allergiker.DoubleClick
        ' A double-click books the selected article through the button's own handler. PerformClick
        ' does nothing while the button is disabled, but SelectedIndexChanged enables it on the
        ' first selection.
        btn_allergikerbuchen.PerformClick()
    End Sub

    ''' <summary>
    ''' Stores the article number of the selected item, taken from its PLU column, for
    ''' btn_allergikerbuchen_Click.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Allergiker.SelectedIndexChanged


        ' The event also fires when the selection is cleared. In that case the previous article
        ' number and the button state are kept.
        If ListView_Allergiker.SelectedItems.Count = 0 Then Exit Sub
        AllergikerArtikelnummer = ListView_Allergiker.SelectedItems(0).Text

        btn_allergikerbuchen.Enabled = True

    End Sub

    Private Sub btn_allergikerbuchen_Click(sender As Object, e As EventArgs) Handles btn_allergikerbuchen.Click

        ' Books a quantity of 1.0 of the selected article. The returned position becomes both the
        ' current and the last position, so mehr and weniger then act on this row. With no article
        ' selected, only the buttons and the list are refreshed for the previous last position.
        If Not AllergikerArtikelnummer = "" Then

            'Buchung aufnehmen:
            AktuelleBuchungsPosition = BucheArtikel(AllergikerArtikelnummer, 1.0, -1, "", 0)
            LetzteBuchungsPosition = AktuelleBuchungsPosition
        End If


        ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)

        ZeigeArtikelListe()


    End Sub


    Private Sub btn_allergikerabbrechen_Click(sender As Object, e As EventArgs) Handles btn_allergikerabbrechen.Click

        ' Only hides the panel; the filter selections and the list contents remain for the next
        ' time it opens.
        Panel_Allergiker.Visible = False

    End Sub

    Private Sub ComboBox_Allergen1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Allergen1.SelectedIndexChanged

        ' Each of the four allergen boxes rebuilds the whole list from scratch, so their changes
        ' combine.
        ZeigeAllergikerArtikel()
    End Sub

    Private Sub ComboBox_Allergen3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Allergen3.SelectedIndexChanged
        ZeigeAllergikerArtikel()

    End Sub

    Private Sub ComboBox_Allergen2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Allergen2.SelectedIndexChanged
        ZeigeAllergikerArtikel()

    End Sub

    Private Sub ComboBox_Allergen4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Allergen4.SelectedIndexChanged
        ZeigeAllergikerArtikel()

    End Sub

    ''' <summary>
    ''' Rebuilds the allergen list from the loaded article list, indexed from 1. ListView.Clear
    ''' removes items and columns alike, which is why the three columns are added again on every
    ''' call. An article is listed only if none of the chosen allergen texts occurs in its
    ''' AllergeneInfo. For example, with "Gluten" chosen, "Milch, Gluten" is excluded and "Milch" is
    ''' shown.
    ''' </summary>
    Sub ZeigeAllergikerArtikel()

        With ListView_Allergiker

            'Listview mit Spalten füllen:
            '----------------------------
            .Clear()
            ' The PLU column holds the article number, and the selection handler reads it back
            ' from the item's own text.
            .Columns.Add("PLU", 100, HorizontalAlignment.Left)
            .Columns.Add("Artikel", 250, HorizontalAlignment.Left)
            .Columns.Add("Allergene", 250, HorizontalAlignment.Left)
        End With

        ' A new Font object is created on every rebuild.
        ListView_Allergiker.Font = New Font("Tahoma", 14)
        ListView_Allergiker.GridLines = False


        ' InStr finds an empty search text in any non-empty string, so a blank combo box is
        ' skipped: like "--", it filters nothing. CompareMethod.Text makes the match
        ' case-insensitive. When the box is checked, articles with an empty AllergeneInfo are
        ' hidden as well; unchecked, they are listed.
        If CheckBox_Allergikerleer.Checked = True Then
            'Alle ohne Verunreinigung durchlaufen:
            For bzu = 1 To MaxArtikelAnzahlLoaded
                'Falls MaxArtikel.. nicht hinhaut dann 4999
                If (ComboBox_Allergen1.Text = "" Or Not InStr(Artikelliste(bzu).AllergeneInfo, ComboBox_Allergen1.Text, CompareMethod.Text) <> 0) And (ComboBox_Allergen2.Text = "" Or Not InStr(Artikelliste(bzu).AllergeneInfo, ComboBox_Allergen2.Text, CompareMethod.Text) <> 0) And (ComboBox_Allergen3.Text = "" Or Not InStr(Artikelliste(bzu).AllergeneInfo, ComboBox_Allergen3.Text, CompareMethod.Text) <> 0) And (ComboBox_Allergen4.Text = "" Or Not InStr(Artikelliste(bzu).AllergeneInfo, ComboBox_Allergen4.Text, CompareMethod.Text) <> 0) And Not Artikelliste(bzu).AllergeneInfo = "" Then
                    ' Items.Add returns the new item, and the sub-items then fill the Artikel and
                    ' Allergene columns in order.
                    Dim ListviewEintrag As ListViewItem = ListView_Allergiker.Items.Add(Artikelliste(bzu).Artikelnummer)
                    ListviewEintrag.UseItemStyleForSubItems = False
                    ListviewEintrag.SubItems.Add(Artikelliste(bzu).Artikelbezeichnung)
                    ListviewEintrag.SubItems.Add(Artikelliste(bzu).AllergeneInfo)


                End If
            Next bzu
        Else
            'wenn die Abfrage "nur leere anzeigen" nicht angehakt ist:

            For bzu = 1 To MaxArtikelAnzahlLoaded
                'Falls MaxArtikel.. nicht hinhaut dann 4999
                If (ComboBox_Allergen1.Text = "" Or Not InStr(Artikelliste(bzu).AllergeneInfo, ComboBox_Allergen1.Text, CompareMethod.Text) <> 0) And (ComboBox_Allergen2.Text = "" Or Not InStr(Artikelliste(bzu).AllergeneInfo, ComboBox_Allergen2.Text, CompareMethod.Text) <> 0) And (ComboBox_Allergen3.Text = "" Or Not InStr(Artikelliste(bzu).AllergeneInfo, ComboBox_Allergen3.Text, CompareMethod.Text) <> 0) And (ComboBox_Allergen4.Text = "" Or Not InStr(Artikelliste(bzu).AllergeneInfo, ComboBox_Allergen4.Text, CompareMethod.Text) <> 0) Then
                    ' Same row layout as in the checked branch, so both branches produce identical
                    ' columns.
                    Dim ListviewEintrag As ListViewItem = ListView_Allergiker.Items.Add(Artikelliste(bzu).Artikelnummer)
                    ListviewEintrag.UseItemStyleForSubItems = False
                    ListviewEintrag.SubItems.Add(Artikelliste(bzu).Artikelbezeichnung)
                    ListviewEintrag.SubItems.Add(Artikelliste(bzu).AllergeneInfo)

                End If
            Next bzu
        End If

    End Sub

    Private Sub CheckBox_Allergikerleer_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Allergikerleer.CheckedChanged

    End Sub

    ''' <summary>
    ''' The list is rebuilt on Click; the CheckedChanged handler above does nothing.
    ''' </summary>
    Private Sub CheckBox_Allergikerleer_Click(sender As Object, e As EventArgs) Handles CheckBox_Allergikerleer.Click
        ZeigeAllergikerArtikel()

    End Sub

    ''' <summary>
    ''' Any click or key release on the customer memo hides it, so it works as a dismissible note.
    ''' </summary>
    Private Sub RichTextBox_kundemmemo_Click(sender As Object, e As EventArgs) Handles RichTextBox_kundemmemo.Click
        RichTextBox_kundemmemo.Visible = False
    End Sub

    Private Sub RichTextBox_kundemmemo_KeyUp(sender As Object, e As KeyEventArgs) Handles RichTextBox_kundemmemo.KeyUp
        RichTextBox_kundemmemo.Visible = False
    End Sub

    Private Sub RichTextBox_kundemmemo_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox_kundemmemo.TextChanged

    End Sub

    ''' <summary>
    ''' Mirrors status messages into lbl_Info2 only while the keypad is visible and fixed. In every
    ''' other state the label stays hidden.
    ''' </summary>
    Private Sub textbox_statusmeldungen_TextChanged(sender As Object, e As EventArgs) Handles textbox_statusmeldungen.TextChanged
        If Panel_Ziffernblock.Visible = True And ZahlenBlockFixiert = True Then
            lbl_Info2.Text = textbox_statusmeldungen.Text
            lbl_Info2.Visible = True
        Else
            lbl_Info2.Visible = False
        End If
    End Sub

    '########################

    Private Sub pic_xXunten1_Click(sender As Object, e As EventArgs) Handles pic_xXunten1.Click

    End Sub


    Private Sub Label__Click(sender As Object, e As EventArgs) Handles Label_.Click

    End Sub

    ''' <summary>
    ''' Centres the quick payment type panel over the form and toggles its visibility. The payment
    ''' type list is rebuilt on every click, including the click that hides the panel.
    ''' </summary>
    Private Sub pic_bonitflexX_Click(sender As Object, e As EventArgs) Handles pic_bonitflexX.Click



        'Infofenster anzeigen:
        With Panel_Schnellauswahl
            ' "/" yields a Double, which is converted to the Integer position on assignment.
            .Left = (Me.ClientSize.Width - .Width) / 2
            .Top = (Me.ClientSize.Height - .Height) / 2
            .BringToFront()


            .Visible = Not Panel_Schnellauswahl.Visible
        End With

        'Listview mit Zahlarten füllen:
        '-----------------------------
        Dim temp As String
        With ListView_Zahlarten

            .Clear()
            ' Column Nr has width 0, so the payment type index is kept as the item text without
            ' being shown.
            .Columns.Add("Nr", 0, HorizontalAlignment.Left)
            .Columns.Add("Zahlart", 328, HorizontalAlignment.Left)
            .Columns.Add("Drucker", 220, HorizontalAlignment.Left)
            .Columns.Add("Optionen", 200, HorizontalAlignment.Left)


            temp = ""

            ' Payment types are indexed from 1, and entries with an empty name are skipped.
            For bzu = 1 To MaxZahlungsartenAnzahl
                temp = ""
                If Not Zahlungsarten(bzu).Bezeichnung = "" Then

                    ' String.Contains compares ordinally, so this exclusion is case-sensitive,
                    ' unlike the = comparisons in this file.
                    If Not Zahlungsarten(bzu).Bezeichnung.Contains("ohne Druck") And Not Zahlungsarten(bzu).Bezeichnung.Contains("Infobeleg") Then
                        Dim ListviewEintrag As ListViewItem = ListView_Zahlarten.Items.Add(bzu.ToString)
                        ListviewEintrag.UseItemStyleForSubItems = False
                        ListviewEintrag.SubItems.Add(Zahlungsarten(bzu).Bezeichnung)
                        ListviewEintrag.SubItems.Add(Zahlungsarten(bzu).Drucker)

                        ' Builds the options text with " | " separators. For example, a non-cash
                        ' type with 3 percent gives "unbar | 3.00% | ", and the trailing separator
                        ' is then cut to "unbar | 3.00% " (the decimal sign follows the current
                        ' culture).
                        If Zahlungsarten(bzu).Unbar = True Then temp = temp + "unbar | " Else temp = temp + "bar | "
                        If Not Zahlungsarten(bzu).Prozentabzug = 0 Then temp = temp + FormatNumber(Zahlungsarten(bzu).Prozentabzug, 2) + "% | "
                        If Zahlungsarten(bzu).VariableProzente = True Then temp = temp + "*** % | "
                        If Zahlungsarten(bzu).AusserHaus = True Then temp = temp + "außer Haus | "
                        If Strings.Right(temp, 2) = "| " Then temp = Strings.Left(temp, temp.Length - 2)
                        ListviewEintrag.SubItems.Add(temp)
                    End If

                End If

            Next bzu

        End With

        'Focus auf Button öffnen legen, ansonsten wird Listview von der physischen Tastatur nicht bedient.
        btn_focus.Focus() 'Focus auf Öffnen legen, damit man einfach mit der Tastatur holldri..klickdiklickförsch zurück kann zum Hauptreiter.

    End Sub

    ''' <summary>
    ''' Calls SperreTischNummer with False for the current table and sets
    ''' KeinAutomatischerWiedereinstieg to True before closing. This is the only closing handler
    ''' here that sets that flag.
    ''' </summary>
    Private Sub FunktionAbbrechnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FunktionAbbrechnenToolStripMenuItem.Click
        SperreTischNummer(Tischnummer, False, "")
        KeinAutomatischerWiedereinstieg = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Small font, size 9. The column widths are percentages of Bildschirmteilung. For example, 500
    ''' gives widths of 75, 235, 65 and 105, which covers 96 percent. The widths are then copied
    ''' into My.Settings.
    ''' </summary>
    Private Sub KleinToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KleinToolStripMenuItem.Click

        My.Settings.BuchenListViewFontSize = 9
        ' Width 0 hides the Nr column.
        ListView_Buchung.Columns(0).Width = 0 'Spalte Nr = 0
        ListView_Buchung.Columns(1).Width = Bildschirmteilung / 100 * 15    'Spalte z.B. 15%
        ListView_Buchung.Columns(2).Width = Bildschirmteilung / 100 * 47    'Usw.
        ListView_Buchung.Columns(3).Width = Bildschirmteilung / 100 * 13    'Usw.
        ListView_Buchung.Columns(4).Width = Bildschirmteilung / 100 * 21    'Usw.


        'Anpassung der Schriftgröße der Listview:
        ListviewFontSize = My.Settings.BuchenListViewFontSize
        ' The current font family is kept, and only the size changes.
        ListView_Buchung.Font = New Font(ListView_Buchung.Font.Name, ListviewFontSize)

        ListView_Buchung.Refresh()

        My.Settings.BuchenListViewSpalte0 = ListView_Buchung.Columns(0).Width
        My.Settings.BuchenListViewSpalte1 = ListView_Buchung.Columns(1).Width
        My.Settings.BuchenListViewSpalte2 = ListView_Buchung.Columns(2).Width
        My.Settings.BuchenListViewSpalte3 = ListView_Buchung.Columns(3).Width
        My.Settings.BuchenListViewSpalte4 = ListView_Buchung.Columns(4).Width

        ZeigeArtikelListe()
        btn_focus.Focus()

    End Sub

    ''' <summary>
    ''' Same column layout as the small setting, with font size 11.
    ''' </summary>
    Private Sub MittelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MittelToolStripMenuItem.Click

        My.Settings.BuchenListViewFontSize = 11

        ListView_Buchung.Columns(0).Width = 0 'Spalte Nr = 0
        ListView_Buchung.Columns(1).Width = Bildschirmteilung / 100 * 15    'Spalte z.B. 15%
        ListView_Buchung.Columns(2).Width = Bildschirmteilung / 100 * 47
        ListView_Buchung.Columns(3).Width = Bildschirmteilung / 100 * 13
        ListView_Buchung.Columns(4).Width = Bildschirmteilung / 100 * 21

        'Anpassung der Schriftgröße der Listview:
        ListviewFontSize = My.Settings.BuchenListViewFontSize
        ListView_Buchung.Font = New Font(ListView_Buchung.Font.Name, ListviewFontSize)

        ListView_Buchung.Refresh()

        My.Settings.BuchenListViewSpalte0 = ListView_Buchung.Columns(0).Width
        My.Settings.BuchenListViewSpalte1 = ListView_Buchung.Columns(1).Width
        My.Settings.BuchenListViewSpalte2 = ListView_Buchung.Columns(2).Width
        My.Settings.BuchenListViewSpalte3 = ListView_Buchung.Columns(3).Width
        My.Settings.BuchenListViewSpalte4 = ListView_Buchung.Columns(4).Width

        ZeigeArtikelListe()
        btn_focus.Focus()

    End Sub

    ''' <summary>
    ''' Same column layout as the small setting, with font size 14.
    ''' </summary>
    Private Sub GrossToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrossToolStripMenuItem.Click

        My.Settings.BuchenListViewFontSize = 14

        ListView_Buchung.Columns(0).Width = 0 'Spalte Nr = 0
        ListView_Buchung.Columns(1).Width = Bildschirmteilung / 100 * 15    'Spalte z.B. 15%
        ListView_Buchung.Columns(2).Width = Bildschirmteilung / 100 * 47
        ListView_Buchung.Columns(3).Width = Bildschirmteilung / 100 * 13
        ListView_Buchung.Columns(4).Width = Bildschirmteilung / 100 * 21

        'Anpassung der Schriftgröße der Listview:
        ListviewFontSize = My.Settings.BuchenListViewFontSize
        ListView_Buchung.Font = New Font(ListView_Buchung.Font.Name, ListviewFontSize)

        ListView_Buchung.Refresh()

        My.Settings.BuchenListViewSpalte0 = ListView_Buchung.Columns(0).Width
        My.Settings.BuchenListViewSpalte1 = ListView_Buchung.Columns(1).Width
        My.Settings.BuchenListViewSpalte2 = ListView_Buchung.Columns(2).Width
        My.Settings.BuchenListViewSpalte3 = ListView_Buchung.Columns(3).Width
        My.Settings.BuchenListViewSpalte4 = ListView_Buchung.Columns(4).Width

        ZeigeArtikelListe()
        btn_focus.Focus()

    End Sub

    ''' <summary>
    ''' Stores a Bildschirmteilung of 300, calls SperreTischNummer for the table and closes the
    ''' form. KeinAutomatischerWiedereinstieg stays False, and the table number is recorded for
    ''' re-entry.
    ''' </summary>
    Private Sub KleinToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles KleinToolStripMenuItem1.Click
        My.Settings.Bildschirmteilung = 300

        SperreTischNummer(Tischnummer, False, "")

        KeinAutomatischerWiedereinstieg = False
        AutomatischerWiedereinstiegTischnummer = Tischnummer

        Me.Close()

    End Sub

    ''' <summary>
    ''' Same sequence as the small split, with a Bildschirmteilung of 500.
    ''' </summary>
    Private Sub GrossToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GrossToolStripMenuItem1.Click
        My.Settings.Bildschirmteilung = 500

        SperreTischNummer(Tischnummer, False, "")

        KeinAutomatischerWiedereinstieg = False
        AutomatischerWiedereinstiegTischnummer = Tischnummer

        Me.Close()

    End Sub

    ''' <summary>
    ''' Same closing sequence, storing a BildschirmteilungOben of 100.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        My.Settings.BildschirmteilungOben = 100

        SperreTischNummer(Tischnummer, False, "")

        KeinAutomatischerWiedereinstieg = False
        AutomatischerWiedereinstiegTischnummer = Tischnummer

        Me.Close()

    End Sub

    ''' <summary>
    ''' Same closing sequence, storing a BildschirmteilungOben of 200.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        My.Settings.BildschirmteilungOben = 200

        SperreTischNummer(Tischnummer, False, "")

        KeinAutomatischerWiedereinstieg = False
        AutomatischerWiedereinstiegTischnummer = Tischnummer

        Me.Close()
    End Sub

    ''' <summary>
    ''' Same closing sequence, storing a BildschirmteilungBuchung of 400.
    ''' </summary>
    Private Sub NiedrigToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NiedrigToolStripMenuItem.Click
        My.Settings.BildschirmteilungBuchung = 400

        SperreTischNummer(Tischnummer, False, "")

        KeinAutomatischerWiedereinstieg = False
        AutomatischerWiedereinstiegTischnummer = Tischnummer

        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the restart hint first, then follows the same closing sequence with a
    ''' BildschirmteilungBuchung of 600.
    ''' </summary>
    Private Sub HochToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HochToolStripMenuItem.Click
        MessageboxSelf("Die möglicherweise optisch überlappende Anzeige verschwindet nach einem Programm-Neustart!", "Eventuell Neustart erforderlich!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        My.Settings.BildschirmteilungBuchung = 600


        SperreTischNummer(Tischnummer, False, "")

        KeinAutomatischerWiedereinstieg = False
        AutomatischerWiedereinstiegTischnummer = Tischnummer

        Me.Close()
    End Sub
End Class
