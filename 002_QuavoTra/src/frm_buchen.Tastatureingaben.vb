Option Compare Text

Imports System.Data.OleDb
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports Bytescout.BarCode

Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    Dim ZiffernBlockInhalt As String
    Dim FlexXKlickCounter As Integer
    Dim LetzteBuchungsPosition As Integer
    Dim AktuelleBuchungsPosition As Integer
    Dim LetzterFolgeArtikel As String
    Dim BuchenFormGesamtSumme As Double

    Dim istInArtikelAktualisieren As Boolean


    Sub ListviewSchmal()

        'Teste Werte
        If My.Settings.BuchenListViewSpalte2 < 10 Then My.Settings.BuchenListViewSpalte2 = 130

        If My.Settings.BuchenListViewSpalte4 < 10 Then My.Settings.BuchenListViewSpalte4 = 58


        With ListView_Buchung
            ' Clear removes columns as well as items, so every column is rebuilt here and the list
            ' is refilled by ZeigeArtikelListe.
            .Clear()
            .Columns.Add("ID", My.Settings.BuchenListViewSpalte0, HorizontalAlignment.Left)
            .Columns.Add("PLU", My.Settings.BuchenListViewSpalte1, HorizontalAlignment.Left)
            .Columns.Add("Artikel", My.Settings.BuchenListViewSpalte2, HorizontalAlignment.Left)
            .Columns.Add("St.", My.Settings.BuchenListViewSpalte3, HorizontalAlignment.Center)
            .Columns.Add("Preis", My.Settings.BuchenListViewSpalte4, HorizontalAlignment.Right)
            ' The zero-width columns keep item data hidden. They occupy indexes 5 to 11, so the
            ' visible columns keep indexes 0 to 4, and Activated relies on index 2.
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("x", 0, HorizontalAlignment.Center)
            .Columns.Add("Drucker1", 0, HorizontalAlignment.Left)
            .Columns.Add("Drucker2", 0, HorizontalAlignment.Left)
        End With

        ListviewFontSize = My.Settings.BuchenListViewFontSize

        ' The font size comes from the settings and must be greater than 0, or the Font
        ' constructor throws.
        ListView_Buchung.Font = New Drawing.Font("Microsoft YaHei UI", CSng(ListviewFontSize))


        ListView_Buchung.GridLines = False

        ZeigeArtikelListe()

    End Sub
    ' Alle Tastatureingaben müssen im Formtastaturlistener übernommen werden
    Private Sub frm_buchen_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        ' Wenn das Formular über die Backengine geladen wird, dann wird dieses Sub nicht ausgeführt
        If istInArtikelAktualisieren = True Then Exit Sub

        If ListView_Buchung.Items.Count > 0 Then
            Dim t As Integer = 0
            ' The row height times the item count plus two is compared with the list height.
            ' Example: with 20-pixel rows and 18 items, 400 is greater than 380, so column 2 loses
            ' 16 pixels to leave room beside a vertical scrollbar.
            Dim anzahl As Integer = ListView_Buchung.Items.Count + 2
            t += (ListView_Buchung.Items.Item(0).GetBounds(ItemBoundsPortion.Entire).Height) * anzahl

            If t > ListView_Buchung.Height Then
                ListView_Buchung.Columns(2).Width = My.Settings.BuchenListViewSpalte2 - 16
            Else
                ListView_Buchung.Columns(2).Width = My.Settings.BuchenListViewSpalte2
            End If

        End If

        If ListView_Buchung.Items.Count > 0 Then
            ' In der Listview den letzten Eintrag markieren, und diesen so wählen, dass er gut sichtbar ist
            ListView_Buchung.Select()
            ListView_Buchung.EnsureVisible(ListView_Buchung.Items.Count - 1)
        End If

        ' Focus goes to btn_focus so that the form's key handlers keep receiving Enter.
        btn_focus.Focus()

    End Sub

    Private Sub frm_buchen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Das Kundenfenster wird gleich nach Funktionsaufruf ausgeblendet
        ' Um zu vermeiden das für einen Moment das Fenster eingeblendet wird, wird es als erste Aktion ausgeblendet,
        ' speziell für touchfähige Bildschirme
        If Afterlife = True Then Exit Sub

        RichTextBox_kundemmemo.Visible = False


        'Wenn CloseReason nicht ist: UserClosing oder FormOwnerClosing dann wurde nicht dauerhaft auf der Hauptmaske gewechselt
        If e.CloseReason <> CloseReason.UserClosing And e.CloseReason <> CloseReason.FormOwnerClosing Then
            ' Forced closes, for example at Windows shutdown, stop further saving of settings and
            ' are written to the error log.
            SettingsNichtMehrSpeichern = True
            ErrorLog("Schließen erzwungen durch: " & e.CloseReason.ToString, False)
        End If


        If My.Settings.DualDisplayAktiv Then
            ' The customer display is shown again if hidden, then cleared, so no bookings from
            ' this table stay visible.
            If My.Forms.frm_Dualdisplay.Visible = False Then My.Forms.frm_Dualdisplay.Show()
            My.Forms.frm_Dualdisplay.LoescheBuchungen()
        End If

        ' Split state is reset so the next opening starts without a split.
        FlexXKlickCounter = 0
        TischTeilungsFlag = 0
        Panel_Splitt.Visible = False
        Panel_HinterSplitt.Visible = False


    End Sub

    Private Sub frm_buchen_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' zunächst prüfen ob modifizieren sichtbar ist, denn dann sind alle
        ' Tastatureingaben außer Enter und Delete gesperrt
        If Panel_modifizieren.Visible Then Exit Sub

        Dim lecrJudge As Boolean = My.Computer.Keyboard.CapsLock
        ' The message appears on every key-down while Caps Lock is on.
        If lecrJudge Then
            MessageboxSelf("Die Umschalttaste (Großbuchstaben) ist gedrückt - bitte deaktivieren!", "Umschalttaste gedrückt", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Alt+F4 wird abgefangen
        If e.KeyCode = Keys.F4 And e.Alt Then
            e.Handled = True

        End If
    End Sub


    Private Sub frm_buchen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress


        ' zunächst prüfen ob modifizieren sichtbar ist, denn dann sind alle
        ' Tastatureingaben außer Enter und Delete gesperrt
        If Panel_modifizieren.Visible Then Exit Sub


        ' Control characters such as Enter and Escape are not buffered; KeyUp acts on them
        ' instead. "+" and "-" are buffered, so they are already in the buffer when KeyUp checks
        ' for them.
        If Char.IsControl(e.KeyChar) = False Then
            TastaturPuffer.Append(e.KeyChar)
        End If

        ' Past 99 characters the whole input is discarded, not truncated.
        If TastaturPuffer.Length > 99 Then TastaturPuffer.Clear()

        ZiffernBlockInhalt = TastaturPuffer.ToString
        textbox_statusmeldungen.Text = ZiffernBlockInhalt
    End Sub

    Private Sub frm_buchen_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp


        ' zunächst prüfen ob modifizieren sichtbar ist, denn dann sind alle
        ' Tastatureingaben außer Enter und Delete gesperrt
        If Panel_modifizieren.Visible Then
            ' Each blocking case clears the buffer, so keys typed while blocked are never booked
            ' later.
            TastaturPuffer.Clear()
            Exit Sub
        End If

        ' mittlerweile wird auch die Splittung der Rechnung über die Tastatur
        ' genutzt, damit er natürlich auswählen kann was geteilt wird...
        If Panel_Splitt.Visible Then
            TastaturPuffer.Clear()
            Exit Sub
        End If


        ' 'Unbeabsichtigtes mehrfaches Drücken von Buttons wird hier verhindert
        If BefindetSichInnerhalbButtonClick Then
            TastaturPuffer.Clear()
            Exit Sub
        End If

        ' prüfen ob die Buchungsmaske freigegeben ist
        If BuchungsMaskeIstGesperrt Then
            TastaturPuffer.Clear()
            Exit Sub
        End If

        ' Die Enter-Taste muss gedrückt worden sein, dies ist als Steuerzeichen erkennbar
        If e.KeyCode = Keys.Enter Then
            ' der Inhalt des Puffers MUSS eine tatsächliche Länge haben, da sonst
            ' beim reinen Klicken der Enter-Taste eine Exception produziert wird
            If TastaturPuffer.Length > 0 Then
                ' Case 0 means a numeric entry. Case 2 leaves the table, case 3 assigns the
                ' customer, and case 4 records a cash receipt against an invoice.
                Select Case PruefeTastaturEingabe(TastaturPuffer.ToString) ' ermittelt ob Ziffern eingegeben waren und um was es sich handelt

                    Case 0 ' es handelt sich um die Eingabe einer Zahl

                        ' prüfen ob es sich um einen eingescannten Artikel mit Preiskennzeichnung handelt
                        ' also selbst codierte Barcodes mit 13 Stellen, die mit dem Preispräfix beginnen:
                        ' ab Stelle 3 die Artikelnummer (5 oder 4 Stellen)
                        ' Stelle 8 - 12 Preis mit Komma (EURO mit Cent – das Komma fällt weg)
                        If TastaturPuffer.ToString.Length = 13 And Strings.Left(TastaturPuffer.ToString, 2) = My.Settings.EANPreisPraefix Then
                            Dim ArtNr As Integer = 0
                            If My.Settings.EANPreis4 = False Then
                                ArtNr = CInt(Mid(TastaturPuffer.ToString, 3, 5))
                            Else
                                ArtNr = CInt(Mid(TastaturPuffer.ToString, 3, 4))
                            End If
                            Dim sArtNr As String = ArtNr.ToString
                            AktuelleBuchungsPosition = BucheArtikel(sArtNr, 1, -1, "", 0)
                            LetzteBuchungsPosition = AktuelleBuchungsPosition

                            Dim tmpPreis As Double = CDbl(Mid(TastaturPuffer.ToString, 8, 5)) / 100
                            ' BucheArtikel books at its own price first, and its return value is
                            ' the index into TischArtikelListe. The scanned price only overwrites
                            ' Preis after the position exists.
                            TischArtikelListe(LetzteBuchungsPosition).Preis = tmpPreis

                            ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
                            ZeigeArtikelListe()


                            ' prüfen ob es sich um einen eingescannten Artikel mit Gewichtskennzeichnung handelt
                            ' Stelle 8 - 12 Gewicht in Gramm

                        ElseIf TastaturPuffer.ToString.Length = 13 And Strings.Left(TastaturPuffer.ToString, 2) = My.Settings.EANGewichtPraefix Then
                            Dim ArtNr As Integer = 0
                            If My.Settings.EANGewicht4 = False Then
                                ArtNr = CInt(Mid(TastaturPuffer.ToString, 3, 5))
                            Else
                                ArtNr = CInt(Mid(TastaturPuffer.ToString, 3, 4))
                            End If
                            Dim sArtNr As String = ArtNr.ToString
                            AktuelleBuchungsPosition = BucheArtikel(sArtNr, 1, -1, "", 0)
                            LetzteBuchungsPosition = AktuelleBuchungsPosition

                            ' Digits 8 to 12 are grams, stored as kilograms in Menge. Example:
                            ' "00750" gives 0.75. Normalpreis stays the per-kilo price shown in
                            ' Zusatztext.
                            Dim tmpGewicht As Double = CDbl(Mid(TastaturPuffer.ToString, 8, 5)) / 1000
                            TischArtikelListe(LetzteBuchungsPosition).Menge = tmpGewicht

                            ' preis pro Kilo anzeigen
                            TischArtikelListe(LetzteBuchungsPosition).Zusatztext = My.Settings.Waehrungskuerzel & " " & FormatNumber(TischArtikelListe(LetzteBuchungsPosition).Normalpreis, 2) & " / kg"
                            ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
                            ZeigeArtikelListe()
                        ElseIf TastaturPuffer.ToString.Length = 13 And Strings.Left(TastaturPuffer.ToString, 2) = My.Settings.EANMengePraefix Then
                            Dim ArtNr As Integer = 0
                            If My.Settings.EANGewicht4 = False Then
                                ArtNr = CInt(Mid(TastaturPuffer.ToString, 3, 5))
                            Else
                                ArtNr = CInt(Mid(TastaturPuffer.ToString, 3, 4))
                            End If
                            Dim sArtNr As String = ArtNr.ToString
                            AktuelleBuchungsPosition = BucheArtikel(sArtNr, 1, -1, "", 0)
                            LetzteBuchungsPosition = AktuelleBuchungsPosition

                            ' Here digits 8 to 12 are taken as a count, without scaling. Example:
                            ' "00006" gives Menge 6.
                            Dim tmpGewicht As Double = CDbl(Mid(TastaturPuffer.ToString, 8, 5))
                            TischArtikelListe(LetzteBuchungsPosition).Menge = tmpGewicht
                            ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
                            ZeigeArtikelListe()

                        Else
                            Dim Stringsuche As String = TastaturPuffer.ToString

                            ' The data directory is concatenated directly, so it must end with a
                            ' path separator.
                            Dim olecon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")

                            Dim olecom As New OleDbCommand

                            olecom.Connection = olecon

                            ' suchen nach der Artikelnummer
                            olecom.CommandText = "SELECT * FROM artikel WHERE Artikelnummer=?"
                            ' OLE DB binds "?" by position, so the parameter name is not used for
                            ' matching.
                            olecom.Parameters.AddWithValue("@Artikelnummer", Stringsuche)
                            Dim olerd As OleDbDataReader
                            Dim gefunden As String = ""
                            Try
                            olecon.Open()
                            olerd = olecom.ExecuteReader()
                            ' If several rows match, the last one read wins.
                            Do While olerd.Read()
                                gefunden = olerd("Artikelnummer").ToString
                            Loop
                            olerd.Close()
                            olecon.Close()

                            ' prüfen ob Artikel über die EAN gefunden wird
                            If gefunden = "" And TastaturPuffer.Length > 7 Then

                                ' suchen nach der EAN-Nummer
                                olecom.Connection = olecon
                                ' The command object is reused, so the old positional parameter
                                ' must be removed first. Otherwise the query would carry two
                                ' values for one "?".
                                olecom.Parameters.Clear()
                                olecom.CommandText = "SELECT * FROM artikel WHERE EAN LIKE ?"
                                olecom.Parameters.AddWithValue("@EAN", "%" & Stringsuche & "%")
                                Dim olerd2 As OleDbDataReader
                                olecon.Open()
                                olerd2 = olecom.ExecuteReader()
                                gefunden = ""
                                Do While olerd2.Read()
                                    gefunden = olerd2("Artikelnummer").ToString
                                Loop
                                olerd2.Close()
                                olecon.Close()
                            End If
                            Catch ex As Exception
                                ErrorLog(ex.Message, False)
                            Finally
                                olecon.Close()
                            End Try


                            If gefunden = "" = False Then
                                ' tatsächlich vorhanden
                                AktuelleBuchungsPosition = BucheArtikel(gefunden, 1, -1, "", 0)
                                LetzteBuchungsPosition = AktuelleBuchungsPosition
                                ' jetzt nachsehen ob der Artikel auch einen Folgeartikel hat und falls ja auch
                                ' diesen mitbuchen soll
                                If Folgeartikelnichtbuchen = False Then
                                    ' The follow-up article is booked with
                                    ' ZuletztGebuchteArtikelMenge. Both that value and
                                    ' Folgeartikelnichtbuchen are reset right after, so they only
                                    ' ever apply to this one booking.
                                    If LetzterFolgeArtikel = "" = False Then BucheFolgeArtikel(LetzterFolgeArtikel, ZuletztGebuchteArtikelMenge)
                                End If

                                ZuletztGebuchteArtikelMenge = 0
                                Folgeartikelnichtbuchen = False
                                ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
                                ZeigeArtikelListe()

                                ' Wird nach jedem Artikel das Fenster geschlossen? dann sofort FP/HH anzeigen!
                                If My.Settings.ImmerNurEinArtikel Then
                                    ' When only one article is booked per opening, the price level
                                    ' is refreshed from the happy-hour check right away.
                                    AktuellePreisebene = IstGeradeHappyHour()
                                    ZeigeTischDatenLinksOben()

                                End If

                            Else

                                ' The warning appears only for unknown inputs longer than 9
                                ' characters. Shorter unknown inputs are dropped without a
                                ' message, because the buffer is cleared afterwards anyway.
                                If TastaturPuffer.Length > 9 Then

                                    If My.Settings.Barcodewarnung Then
                                        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
                                        ' der eingegebene Artikel ist nicht vorhanden
                                        MessageboxSelf("Der Artikel '" & TastaturPuffer.ToString & "' ist im System nicht bekannt", "Unbekannte Eingabe", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    End If
                                End If

                            End If
                        End If

                    Case 1
                        ZeigeTischDatenLinksOben()

                    Case 2
                        ' nur ausführen wenn die Teilung nicht angezeigt wird
                        ' und Bereich2 sichtbar ist
                        If Panel_Splitt.Visible = False And Panel_Bereich2.Visible Then

                            ' dann Tisch verlassen...

                            Panel_Bereich0.Enabled = True
                            Panel_Bereich1.Enabled = True
                            Panel_Bereich2.Enabled = True
                            ListView_Buchung.Enabled = True
                            ListView_Buchung.Visible = True
                            Panel_Splitt.Visible = False
                            Panel_HinterSplitt.Visible = False

                            ' sender is the form itself, because this handler is for Me.KeyUp. The
                            ' late-bound Enabled call disables the whole form while the table is
                            ' saved.
                            sender.Enabled = False
                            Me.Cursor = Cursors.WaitCursor

                            'Ab jetzt kein automatischer Wiedereinstig solange der Bediener noch an ist
                            KeinAutomatischerWiedereinstieg = True
                            InBuchungAbgemeldet = True

                            textbox_statusmeldungen.Text = "verarbeite Buchung ..."

                            SpeichereTischInhalt(Tischnummer)

                            SpeichereTischDatenInTStatus(Tischnummer, False)

                            '   Übergabe der neuen Artikel an weitere Prozesse
                            NeueArtikelVerarbeiten(Tischnummer)

                            sender.Enabled = True

                            Me.Cursor = Cursors.Default

                            ' The buffer is cleared before Close, since Exit Sub skips the common
                            ' clearing after the Select.
                            TastaturPuffer.Clear()
                            ZeigeZiffernBlockInhalt("DEL")
                            Me.Close()
                            Exit Sub
                        End If

                    Case 3
                        LadeKundenDatenbank(KundenNummerDerzeitAngemeldet, "", "")
                        If KundenInfo.KarteAktiv = True Then
                            Tischliste(Tischnummer).Kundennummer = KundenInfo.Kundennummer
                            If KundenInfo.Kurzname <> "" Then
                                Tischliste(Tischnummer).Kundenname = KundenInfo.Kurzname
                            Else
                                Tischliste(Tischnummer).Kundenname = Trim(KundenInfo.Anrede & " " & KundenInfo.Titel & " " & KundenInfo.Firma & " " & KundenInfo.Vorname & " " & KundenInfo.Nachname)
                            End If

                            ' A price level of 0 in the customer record keeps the level currently
                            ' in effect.
                            If Not KundenInfo.Preisebene = 0 Then
                                AktuellePreisebene = KundenInfo.Preisebene
                            End If
                        Else
                            Tischliste(Tischnummer).Kundennummer = ""
                            Tischliste(Tischnummer).Kundenname = ""
                            ' Alternativ muss die Preisebene trotzdem neu aufgebaut werden, denn ein evtl. FP
                            ' könnte aufgehoben sein
                            ' evtl. Preisebene anpassen, durch Abfrage der Happy Hour
                            AktuellePreisebene = 0
                            AktuellePreisebene = IstGeradeHappyHour()
                        End If
                        ' Alle Preise anpassen

                        MuessenPreiseAnGastAngepasstWerden()
                        ZeigeTischDatenLinksOben()
                    Case 4
                        ' Bareingang zu einer Rechnung
                        ' zunächst ermitteln wo das R steht
                        Dim Pos_r As Integer = InStr(UCase(TastaturPuffer.ToString), "R")
                        Dim net As String = Strings.Right(TastaturPuffer.ToString, TastaturPuffer.ToString.Length - Pos_r)
                        Dim preis As Double = CDbl(Mid(TastaturPuffer.ToString, 4, Pos_r - 4)) / 100
                        AktuelleBuchungsPosition = BucheArtikel("FIS", 1, -1, "", 0)
                        ' dieser Artikel muss einen Normalpreis und einen Normalsteuersatz haben, der Steuersatz
                        ' wird aber von % auf Zahlenwert vom Benutzer geändert um einen Steuersatz zu definieren
                        If TischArtikelListe(AktuelleBuchungsPosition).Bezeichnung = "FIS" = False Then
                            MessageboxSelf("Sie haben keinen Artikel mit der Bezeichnung 'FIS' angelegt. Um diese Funktion nutzen zu können, legen Sie einen Artikel mit dieser Bezeichnung an und weisen diesem die gewünschte Artikelgruppe mit Steuersatz (0%) zu!", "Übernahmeartikel nicht angelegt", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                        Else
                            LetzteBuchungsPosition = AktuelleBuchungsPosition
                            TischArtikelListe(LetzteBuchungsPosition).Bezeichnung = "Bareingang zu Rechnung " & net
                            ' Bareinzahlungen erhöhen nicht den Umsatz, deshalb werden
                            ' Normalpreis und Steuerwerte auf 0 gesetzt und der ermittelte Preis übernommen
                            TischArtikelListe(LetzteBuchungsPosition).Normalpreis = 0
                            TischArtikelListe(LetzteBuchungsPosition).Preis = preis
                            TischArtikelListe(LetzteBuchungsPosition).Steuer = 0
                            TischArtikelListe(LetzteBuchungsPosition).Normalsteuer = 0
                            ' Menge 1 makes the line total equal exactly the entered amount.
                            TischArtikelListe(LetzteBuchungsPosition).Menge = 1

                            ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
                            ZeigeArtikelListe()

                        End If
                End Select
                ' jetzt den Puffer und die Anzeige löschen
                TastaturPuffer.Clear()
                ZeigeZiffernBlockInhalt("DEL")
            Else
                ' es wurde lediglich die Enter Taste gedrückt, deshalb die Zwischensumme anzeigen
                KundenAnzeigeAusgabe("Zwischensumme", My.Settings.Waehrungskuerzel & " " & FormatNumber(BuchenFormGesamtSumme, 2))
                ZeigeZiffernBlockInhalt("DEL")
            End If

        ElseIf e.KeyCode = Keys.F3 Then
            ' Im Arbeitsmodus kann über F3 die Suche nach einem Artikel
            ' initiiert werden

            ' Während der Eingabe bei der Artikelsuche soll aber nicht in
            ' frm_buchen buchen....

            ' Artikelsuche aufrufen 
            GlobalSuchArtikel = ""
            frm_ArtikelSuche.ShowDialog()

            If GlobalSuchArtikel = "" = False Then
                AktuelleBuchungsPosition = BucheArtikel(GlobalSuchArtikel, 1, -1, "", 0)
                LetzteBuchungsPosition = AktuelleBuchungsPosition
            End If

            ' Dann kann der Puffer wieder geleert werden
            TastaturPuffer.Clear()
            ZeigeZiffernBlockInhalt("DEL")
            ' If nothing was chosen, this shows the buttons for the previous position again.
            ZeigeModifizierenUndStornoButton(LetzteBuchungsPosition)
            ZeigeArtikelListe()
            btn_focus.Focus() ' Damit die Enter Taste tatsächlich etwas auslöst

        ElseIf e.KeyCode = Keys.Escape Then
            ' Die ESCAPE - Taste leert die Eingabe
            TastaturPuffer.Clear()
            ZeigeZiffernBlockInhalt("DEL")

        ElseIf e.KeyCode = Keys.Add Then
            ' das Pluszeichen erhöht die Anzahl eines Artikels
            ' in den Puffer schauen und sehen was drinn steht
            Dim raus_out As String = TastaturPuffer.ToString
            ' Wenn ein + und eine Zahl eingegeben wurde, dann soll dieser
            ' Artikel um diese Anzahl erhöht werden (falls das noch möglich ist)
            If InStr(raus_out, "+") Then
                ' Anzahl ermitteln
                ' eingegeben wurde +3 oder 3+ - egal da nur die Zahl übernommen wird
                ArtikelPlusMitPlusTaste()

            End If


        ElseIf e.KeyCode = Keys.Subtract Then
            ' das MiNUSzeichen storniert einen vorherigen Artikel um X Anzahl
            ' in den Puffer schauen und sehen was drinn steht
            Dim raus_out As String = TastaturPuffer.ToString
            ' Wenn ein - und eine Zahl eingegeben wurde, dann wird dieser
            ' Artikel um diese Anzahl reduziert (storniert) falls das noch möglich ist
            If InStr(raus_out, "-") Then
                ' Anzahl ermitteln
                ' eingegeben wurde -3 oder 3- - egal da nur die Zahl übernommen wird
                ArtikelMinusMitMinusTaste()

            End If

        End If

    End Sub


End Class
