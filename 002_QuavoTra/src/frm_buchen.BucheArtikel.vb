' Books one article onto the current table's order list. It finds the slot after the last occupied
' entry of TischArtikelListe and looks the article up in Artikelliste by number. It then copies
' the article's data into that slot, picks price and tax from the active price level, optionally
' asks for a variable price through frm_Preiseingabe, sets the quantity and refreshes the customer
' display. Vorwahlmenge is shared form state: the method reads it and then resets it to 0. The
' VariablerPreis fields carry values to and from the price dialog. Because of Option Compare Text,
' the article number match ignores case.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Management
Imports Bytescout.BarCode
Imports Bytescout.BarCode.SupportClasses


Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the slot index written to, or the computed free slot if no article matched, in which
    ''' case nothing is written. Menge is used only when Vorwahlmenge is 0. A nonzero BuchPreis
    ''' overrides every other price. Prefix goes in front of the shown description but not in front
    ''' of NormalBezeichnung.
    ''' </summary>
    Public Function BucheArtikel(ByVal Artikelnummer As String, ByVal Menge As Double, ByVal GehoertZu As Integer, Optional ByVal Prefix As String = "", Optional BuchPreis As Double = 0) As Integer


        Dim Abbruch As Boolean = False

        'Suche nach freiem Artikel-Feld.. dazu vom Feldende starten
        'Erste Schleife: Letzten Werte-Platz finden und auf Anfangsposition + 1 stellen.

        AktuelleBuchungsPosition = 1

        ' Scans backwards, so gaps are not reused. With slots 1 to 4 and 6 filled and slot 5
        ' empty, the position becomes 7. With an empty list it stays 1.
        For b As Integer = 999 To 1 Step -1

            If TischArtikelListe(b).Artikelnummer <> "" Then

                AktuelleBuchungsPosition = b + 1

                Exit For

            End If

        Next

        'Setze den Index Pointer auf 0 zurück
        VariablerPreisArtikelIndex = 0

        ' Only the first matching article is booked, because of the Exit For at the end of the
        ' branch.
        For i As Integer = 1 To MaxArtikelAnzahlLoaded

            If Artikelliste(i).Artikelnummer = Artikelnummer Then

                'Gesamtpreiscehck
                Dim GesamtPreis As Double = Artikelliste(i).Preis1 * If(Vorwahlmenge <> 0, Vorwahlmenge, If(Menge <> 0, Menge, 1))

                ' Uses the quantity that will be booked: Vorwahlmenge, else Menge, else 1.
                If GesamtPreis < -100000 Or GesamtPreis > 100000 Then

                    ' Example: Preis1 60000 with Vorwahlmenge 2 gives 120000, which is above
                    ' 100000, so the booking is aborted.
                    MessageboxSelf("Die gebuchte Summe befindet sich außerhalb des erlaubten Rahmens von -100.000 bis +100.000 und wird daher nicht gebucht!", "Summe zu hoch", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Abbruch = True

                End If

                LetzterFolgeArtikel = Artikelliste(i).Folgeartikel

                ' Stays 0 when no article matches, because it was reset before the search.
                VariablerPreisArtikelIndex = i

                'Nun aus der Artikelliste die Eigenschaften in die Tischliste an der ersten Leerstelle übertragen
                TischArtikelListe(AktuelleBuchungsPosition).Artikelnummer = Artikelnummer

                TischArtikelListe(AktuelleBuchungsPosition).Bezeichnung = Prefix & Artikelliste(i).Artikelbezeichnung

                'Bezeichnung sichern, falls sich zwischendurch noch was an der Groß/Klein schreibung ändern soll
                TischArtikelListe(AktuelleBuchungsPosition).NormalBezeichnung = Artikelliste(i).Artikelbezeichnung
                ' The scale's extra text comes first, separated from the article's own extra text
                ' by a line break.
                If WaagenZusatztext <> "" Then
                    TischArtikelListe(AktuelleBuchungsPosition).Zusatztext = Trim(WaagenZusatztext & Chr(13) & Chr(10) & Artikelliste(i).Zusatztext)
                Else
                    TischArtikelListe(AktuelleBuchungsPosition).Zusatztext = Artikelliste(i).Zusatztext
                End If


                'Sicherheitsabfrage: ist überhaupt eine Artikelgruppe zugewiesen worden? Falls nicht -> FEHLER!
                If Artikelliste(i).Artikelgruppe = "" And TischArtikelListe(AktuelleBuchungsPosition).Artikelnummer <> "" Then

                    ' After the warning the group is set to "1" in the loaded Artikelliste entry
                    ' itself, so later bookings of this article in the session no longer warn.
                    MessageboxSelf("Bei diesem Artikel ist keine Artikelgruppe hinterlegt!" & Chr(13) & Chr(10) &
                                   "Das Buchen dieses Artikels würde unvorhersehbare Buchungsfehler verursachen. Wählen Sie 'abbrechen', ändern Sie die Artikelmerkmale und buchen den Artikel danach erneut!", "Keine Artikelgruppe",
                                   MessageBoxButtons.OK, MessageBoxIcon.Error)

                    'hier anlegen: Artikel ist trotzdem buchbar, wird jedoch erst mal in Warengruppe 1 gebucht
                    Artikelliste(i).Artikelgruppe = "1"

                End If

                TischArtikelListe(AktuelleBuchungsPosition).Artikelgruppe = Artikelliste(i).Artikelgruppe
                TischArtikelListe(AktuelleBuchungsPosition).Einkaufspreis = Artikelliste(i).EK
                TischArtikelListe(AktuelleBuchungsPosition).Normalpreis = Artikelliste(i).Preis1

                TischArtikelListe(AktuelleBuchungsPosition).Drucker1 = Artikelliste(i).Bondrucker1
                TischArtikelListe(AktuelleBuchungsPosition).Drucker2 = Artikelliste(i).Bondrucker2

                TischArtikelListe(AktuelleBuchungsPosition).Gutschein = Artikelliste(i).Gutschein

                If Artikelliste(i).Gutschein = True Then
                    TischArtikelListe(AktuelleBuchungsPosition).Zusatztext = Trim(TischArtikelListe(AktuelleBuchungsPosition).Zusatztext & " #GUTSCHEIN#")
                End If

                ' Links this row to the position it belongs to, given by GehoertZu.
                TischArtikelListe(AktuelleBuchungsPosition).InterneSubID = GehoertZu

                'Bei Import: Habe in der TischArtikelListe bereits eine vergebene ID-Nummer
                If TischArtikelListe(AktuelleBuchungsPosition).InterneID < 1 Then TischArtikelListe(AktuelleBuchungsPosition).InterneID = AktuelleBuchungsPosition

                TischArtikelListe(AktuelleBuchungsPosition).Modifyer = Artikelliste(i).Modifikator


                TischArtikelListe(AktuelleBuchungsPosition).IstNormalInfoartikel = Artikelliste(i).Modifikator


                ' Level 0 and voucher articles always get the base price and tax, whatever price
                ' level is active.
                If AktuellePreisebene = 0 Or TischArtikelListe(AktuelleBuchungsPosition).Gutschein = True Then


                    TischArtikelListe(AktuelleBuchungsPosition).Preis = Artikelliste(i).Preis1
                    TischArtikelListe(AktuelleBuchungsPosition).Steuer = Artikelliste(i).Steuer1


                Else

                    'Preisebene ungleich 1 ->
                    'Prüfen ob Warengruppe auch in Preisebene gültige Gruppen zugewiesen sind
                    If ArtikelImGueltigkeitsBereichvonPreisebene(Artikelliste(i).Artikelgruppe, AktuellePreisebene) = True Then

                        'OK
                        'Ebene 1 immer erst mal reinnehmen
                        TischArtikelListe(AktuelleBuchungsPosition).Preis = Artikelliste(i).Preis1
                        ' Level 1 values are the fallback. A price level column holding 0 leaves
                        ' Preis1 and Steuer1 in place.
                        TischArtikelListe(AktuelleBuchungsPosition).Steuer = Artikelliste(i).Steuer1

                        'Daten aus gewünschter Zeile holen
                        Select Case Preisebenen(AktuellePreisebene).Berechnung

                            ' Berechnung values 0 to 4 select the columns Preis2 to Preis6
                            ' together with their matching tax.
                            Case 0

                                If Artikelliste(i).Preis2 <> 0 Then

                                    TischArtikelListe(AktuelleBuchungsPosition).Preis = Artikelliste(i).Preis2
                                    TischArtikelListe(AktuelleBuchungsPosition).Steuer = Artikelliste(i).Steuer2

                                End If


                            Case 1

                                If Artikelliste(i).Preis3 <> 0 Then

                                    TischArtikelListe(AktuelleBuchungsPosition).Preis = Artikelliste(i).Preis3
                                    TischArtikelListe(AktuelleBuchungsPosition).Steuer = Artikelliste(i).Steuer3

                                End If


                            Case 2

                                If Artikelliste(i).Preis4 <> 0 Then

                                    TischArtikelListe(AktuelleBuchungsPosition).Preis = Artikelliste(i).Preis4
                                    TischArtikelListe(AktuelleBuchungsPosition).Steuer = Artikelliste(i).Steuer4

                                End If


                            Case 3

                                If Artikelliste(i).Preis5 <> 0 Then

                                    TischArtikelListe(AktuelleBuchungsPosition).Preis = Artikelliste(i).Preis5
                                    TischArtikelListe(AktuelleBuchungsPosition).Steuer = Artikelliste(i).Steuer5

                                End If


                            Case 4

                                If Artikelliste(i).Preis6 <> 0 Then

                                    TischArtikelListe(AktuelleBuchungsPosition).Preis = Artikelliste(i).Preis6
                                    TischArtikelListe(AktuelleBuchungsPosition).Steuer = Artikelliste(i).Steuer6

                                End If

                            ' Percentage discount on Preis1 with unchanged tax. Preis1 10 with
                            ' Prozentabzug 20 gives 10 / 100 * 80 = 8. At 100 the price is set to
                            ' 0 directly.
                            Case 5

                                If Preisebenen(AktuellePreisebene).Prozentabzug = 100 Then
                                    TischArtikelListe(AktuelleBuchungsPosition).Preis = 0
                                Else
                                    TischArtikelListe(AktuelleBuchungsPosition).Preis = Artikelliste(i).Preis1 / 100 * (100 - Preisebenen(AktuellePreisebene).Prozentabzug)
                                End If
                                TischArtikelListe(AktuelleBuchungsPosition).Steuer = Artikelliste(i).Steuer1

                        End Select


                        ' The level's prefix and suffix wrap the description only when the level
                        ' applies to the article's group.
                        TischArtikelListe(AktuelleBuchungsPosition).Bezeichnung = Preisebenen(AktuellePreisebene).Prefix & TischArtikelListe(AktuelleBuchungsPosition).Bezeichnung & Preisebenen(AktuellePreisebene).Suffix

                    Else
                        'Dann gilt die erste Ebene
                        TischArtikelListe(AktuelleBuchungsPosition).Preis = Artikelliste(i).Preis1
                        TischArtikelListe(AktuelleBuchungsPosition).Steuer = Artikelliste(i).Steuer1
                    End If


                End If

                ' Articles marked KeinRabatt fall back to the base price even after a price level
                ' has set a different one.
                If Artikelliste(i).KeinRabatt = True Then

                    TischArtikelListe(AktuelleBuchungsPosition).Preis = Artikelliste(i).Preis1
                    TischArtikelListe(AktuelleBuchungsPosition).Steuer = Artikelliste(i).Steuer1

                End If

                ' Normalpreis and Normalsteuer always hold level 1 values, so later code can
                ' compare them with the charged price.
                TischArtikelListe(AktuelleBuchungsPosition).Normalpreis = Artikelliste(i).Preis1
                TischArtikelListe(AktuelleBuchungsPosition).Normalsteuer = Artikelliste(i).Steuer1


                ' Skipped while the split panel is visible. The VariablerPreis fields pass the
                ' row's values into the modal dialog, and their values are read back once it
                ' closes.
                If Artikelliste(i).VariablerVerkaufspreis = True And Panel_Splitt.Visible = False Then

                    VariablerPreisPreis = 0

                    VariablerPreisNormalPreis = TischArtikelListe(AktuelleBuchungsPosition).Normalpreis


                    VariablerPreisBezeichnung = TischArtikelListe(AktuelleBuchungsPosition).Bezeichnung

                    variablerPreisZusatztext = TischArtikelListe(AktuelleBuchungsPosition).Zusatztext

                    frm_Preiseingabe.ShowDialog()


                    'Preisset auslesen
                    If VariablerPreisPreis = -33333 Then
                        VariablerPreisPreis = 0
                        VariablerPreisBezeichnung = ""
                        variablerPreisZusatztext = ""
                        TischArtikelListe(AktuelleBuchungsPosition).Menge = 0
                        TischArtikelListe(AktuelleBuchungsPosition).Artikelnummer = ""
                        Abbruch = True
                    End If

                    TischArtikelListe(AktuelleBuchungsPosition).Preis = VariablerPreisPreis
                    TischArtikelListe(AktuelleBuchungsPosition).Normalpreis = VariablerPreisNormalPreis
                    TischArtikelListe(AktuelleBuchungsPosition).Steuer = VariablerPreisSteuer

                    ' A prefix from the dialog goes in front of the returned description,
                    ' separated by a space.
                    If VariablerPreisPrefix <> "" Then
                        TischArtikelListe(AktuelleBuchungsPosition).Bezeichnung = VariablerPreisPrefix & " " & VariablerPreisBezeichnung
                    Else
                        TischArtikelListe(AktuelleBuchungsPosition).Bezeichnung = VariablerPreisBezeichnung
                    End If


                    TischArtikelListe(AktuelleBuchungsPosition).Zusatztext = variablerPreisZusatztext
                    ZeigeArtikelListe()

                End If

                ' 0 means no forced price was passed. Any other value replaces the price,
                ' including one typed into the price dialog.
                If BuchPreis <> 0 Then

                    TischArtikelListe(AktuelleBuchungsPosition).Preis = BuchPreis
                End If

                TischArtikelListe(AktuelleBuchungsPosition).Speisenfolge = Artikelliste(i).Speisenfolge

                ' Overwritten with the slot index no matter what value the condition above kept.
                TischArtikelListe(AktuelleBuchungsPosition).InterneID = AktuelleBuchungsPosition

                TischArtikelListe(AktuelleBuchungsPosition).Untertisch = TischTeilungsFlag

                'Jetzt setzen wir die Menge, dazu zunächst die Standard-Vorwahlmenge aus der Liste holen, wenn nicht vorher gesetzt
                If Vorwahlmenge = 0 Then Vorwahlmenge = Menge

                'Den Artikel zur Artikelliste hinzufügen

                If Vorwahlmenge = 0 Then Vorwahlmenge = 1

                ' Quantity order: Vorwahlmenge, then Menge, then 1. Vorwahlmenge 0 with Menge 3
                ' gives 3, and both 0 gives 1. An abort makes it 0. This is the same order the
                ' total price check used.
                If Abbruch = True Then Vorwahlmenge = 0

                TischArtikelListe(AktuelleBuchungsPosition).Menge = Vorwahlmenge

                'Virtuellen Kundendisplay anzeigen
                textbox_statusmeldungen.Text = Vorwahlmenge.ToString & "x " & Artikelnummer & " " & Artikelliste(i).Artikelbezeichnung

                'Zuletzt gebuchte Artikelmenge
                ZuletztGebuchteArtikelMenge = Vorwahlmenge

                'Checken, ob ein Folgeartikel mit in die Liste eingefügt werden muss.

                If Artikelliste(i).FolgeartikelOpt <> "" And Artikelliste(i).NurFolgeArtikel = False Then


                    ' The position is stored so the modifier panel knows which row its optional
                    ' follow-up articles belong to.
                    LetzteBuchungsPosition = AktuelleBuchungsPosition
                    ZeigeModifizierenPanel()
                    btn_focus.Focus()


                End If

                'Auf Wunsch: Anzeige des Restlagerstandes
                If Artikelliste(i).LagerstandAufTaste = True And Panel_Splitt.Visible = False Then

                    ' A threshold of 0 warns on every booking. Otherwise it warns when stock is at
                    ' or below the threshold. With threshold 5 and stock 3 the message says 3 are
                    ' left, and with stock 0 or less it says the article is out of stock.
                    If My.Settings.Lagerstandswarnung = 0 Or My.Settings.Lagerstandswarnung >= Artikelliste(i).Lager1 Then

                        If Artikelliste(i).Lager1 <= 0 Then

                            MessageboxSelf("Artikel " & Artikelliste(i).Artikelbezeichnung & " nicht mehr vorrätig!", "Lagerstandshinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Else
                            MessageboxSelf("Es sind nur noch " & Artikelliste(i).Lager1.ToString & " Stück von " & Artikelliste(i).Artikelbezeichnung & " vorhanden!", "Lagerstandshinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        End If

                    End If
                End If


                KundenanzeigeZeile1 = TischArtikelListe(AktuelleBuchungsPosition).Bezeichnung

                If My.Settings.ZeigeGesamtPreis = True Then

                    ' The quantity is padded to 9 characters and the currency with the amount is
                    ' right-aligned in 11, filling a 20-character line. This line shows the total,
                    ' quantity times price; the other branch shows the unit price.
                    KundenanzeigeZeile2 = Strings.Left(Vorwahlmenge.ToString & "x        ", 9) & Strings.Right("        " & My.Settings.Waehrungskuerzel & " " & FormatNumber(TischArtikelListe(AktuelleBuchungsPosition).Preis * TischArtikelListe(AktuelleBuchungsPosition).Menge, 2), 11)

                Else
                    KundenanzeigeZeile2 = Strings.Left(Vorwahlmenge.ToString & "x        ", 9) & Strings.Right("        " & My.Settings.Waehrungskuerzel & " " & FormatNumber(TischArtikelListe(AktuelleBuchungsPosition).Preis, 2), 11)
                End If

                KundenAnzeigeAusgabe(KundenanzeigeZeile1, KundenanzeigeZeile2)

                If My.Settings.Gutscheininfo = True And TischArtikelListe(AktuelleBuchungsPosition).Gutschein = True Then

                    'On Screen Tastatur anzeigen
                    ZeigeOnScreenTastatur()

                    ' The entered voucher details are stripped of special characters and appended
                    ' to the extra text, after the #GUTSCHEIN# marker added earlier.
                    Dim GutscheinInfo As String = InputboxSelf("Bitte geben Sie Informationen zum Gutschein an (Seriennummer, Ablaufdatum etc..):", "Gutschein Zusatzinformation", "", False)

                    GutscheinInfo = EntferneSonderzeichen(GutscheinInfo)

                    VerbergeOnScreenTastatur()

                    If GutscheinInfo <> "" Then

                        TischArtikelListe(AktuelleBuchungsPosition).Zusatztext = Trim(TischArtikelListe(AktuelleBuchungsPosition).Zusatztext & " " & GutscheinInfo)

                    End If
                End If

                ' Clears the keypad input and the preset quantity, so the next booking starts from
                ' Menge or 1 again.
                ZiffernBlockInhalt = ""

                Vorwahlmenge = 0

                Exit For

            End If

        Next

        ' When no article matched, this is the free slot from the first loop and the list is
        ' unchanged.
        Return AktuelleBuchungsPosition

    End Function

End Class
