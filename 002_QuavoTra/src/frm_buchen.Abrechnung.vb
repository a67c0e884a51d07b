' Settles a table's bill, or one seat's share of it, with a chosen payment method. It loads the
' table's lines and checks the customer-card rules, then applies the percentage discount and
' takeaway prices. Payment is taken through an amount dialog, a ZVT terminal or the customer card,
' and the result is numbered, fiscally signed, stored and printed. Nearly all data moves through
' shared globals such as TischArtikelListe, Tischliste, KundenInfo, DruckDaten and the EFSTA
' structures; the dialogs fill them and later steps read them. Dialogs report a cancel as -3333 in
' the global they fill, and each cancel unlocks the table, sets
' AutomatischerWiedereinstiegTischnummer and leaves. Option Compare Text makes the string
' comparisons with =, <> and string Select Case here case-insensitive, including the checks for
' the article numbers KKSUM and KKPUNKT.
Option Compare Text

Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Text
Imports DPUruNet
Imports System.Printing
Imports System.Management
Imports Newtonsoft.Json

Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ZA indexes Zahlungsarten and TN indexes Tischliste. Platz selects the Untertisch whose lines
    ''' are billed, and the default -1 bills every line of the table. Lines of other seats stay on
    ''' the table after the booking, and the table is saved with them.
    ''' </summary>
    Public Sub Abrechnung(ZA As Integer, TN As Integer, Optional Platz As Integer = -1)

        Dim ohne_rechnungsdruck As Boolean = False

        ' Runs the clock and database check before any table is locked, and only when the setting
        ' Systemzeitpruefung is on.
        If My.Settings.Systemzeitpruefung = True Then PruefeSystemzeitUndDatenbank()

        Dim AnzahlDrucke, rechnungsnummer

        ' Remembers that the sentinel form value was replaced for this run, so the end of the
        ' booking and the Finally block can write it back.
        Dim ZahlartengleichmitFormularauswahl As Boolean = False
        ' This sentinel value makes the method ask for form and printer. The choice overwrites the
        ' payment method's settings for this run, and the sentinel is restored when the method
        ' ends.
        If Zahlungsarten(ZA).Formular = "Formular- und Druckerauswahl zeigen" Then
            ZahlartengleichmitFormularauswahl = True
            ' Druckervorwahlstring is seeded with the method's printer before the dialog, and
            ' FormularString is cleared. Both globals are read back afterwards. If both come back
            ' empty, the print block further down is skipped and the billed lines are only
            ' cleared.
            Druckervorwahlstring = Zahlungsarten(ZA).Drucker
            FormularString = ""
            frm_Formularauswahl.ShowDialog()
            Zahlungsarten(ZA).Drucker = Druckervorwahlstring
            Zahlungsarten(ZA).Formular = FormularString
        End If
        ' Everything after this point sits inside Try. Each Exit Sub and any exception therefore
        ' passes through Finally, which restores the sentinel form value.
        Try


        Dim zahlungszusatztext As String = ""

        ' A card payment needs the customer number on the table before the payment method is
        ' chosen. This rejection shows a notice on the customer display and a message, unlocks the
        ' table and records TN for re-entry. Unlike the later rejections it does not call Close.
        If Zahlungsarten(ZA).Unbar And Zahlungsarten(ZA).Zahlungsterminal = "Kundenkarte" And Tischliste(TN).Kundennummer = "" Then

            KundenAnzeigeAusgabe("Kundenkarte", "notwendig")

            MessageboxSelf("Bitte zuerst die Kundenkarte einlesen und dann die Zahlungsart wählen!", "Kundenkarte vorher einlesen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            SperreTischNummer(TN, False, "")
            AutomatischerWiedereinstiegTischnummer = TN

            Exit Sub
        End If

        ' For non-cash methods the customer display names the method before any amount is known.
        If Zahlungsarten(ZA).Unbar Then
            KundenAnzeigeAusgabe("Bezahlung per", Zahlungsarten(ZA).Bezeichnung)
        End If


        ' These globals are shared with the payment dialogs and the print step. Resetting them
        ' keeps a previous bill's card text, cash part, tip, given amount or change out of this
        ' one.
        Kartendaten = ""
        BarTeilbetrag = 0
        Trinkgeld = 0
        Gegeben = 0
        Rueckgeld = 0


        ' The table is locked before its lines are loaded. Every cancel and rejection below
        ' unlocks it again, and the booking unlocks it when it saves or frees the table.
        SperreTischNummer(TN, True, "")

        ' LadeTischInhalt fills TischArtikelListe, the per-slot array that all later steps read
        ' and change in place.
        LadeTischInhalt(TN, Tischliste(TN).belegt)


        ' summe adds Menge times Preis of slots with a quantity and an article number. summe2 adds
        ' every slot of Platz, or every slot when Platz is -1, without the article-number test.
        ' maxarray ends as the highest such slot, and later loops stop there. Example: slot 2 with
        ' 2 x 3.50 and slot 5 with 1 x 4.00 give summe 11.00 and maxarray 5.
        Dim summe As Double = 0
        Dim summe2 As Double = 0
        Dim maxarray As Integer = 0


        Dim i As Integer

        ' The scan covers a fixed 1000 slots, so TischArtikelListe must hold index 1000.
        For i = 1 To 1000

            If TischArtikelListe(i).Menge <> 0 And TischArtikelListe(i).Artikelnummer <> "" Then
                summe += TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
                maxarray = i
            End If

            If Platz = -1 Or TischArtikelListe(i).Untertisch = Platz Then
                summe2 += TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
            End If

        Next

        ' With no slot holding a quantity and an article number, the table record is reset to free
        ' and unlocked and written back. The empty table then does not stay occupied, and nothing
        ' is numbered or booked.
        If maxarray = 0 Then

            Tischliste(TN).BedienerIndex = 0
            Tischliste(TN).BedienerName = ""
            Tischliste(TN).Erstellungsdatum = Nothing
            Tischliste(TN).LetzteAenderung = Now
            Tischliste(TN).Summe = 0
            Tischliste(TN).belegt = False
            Tischliste(TN).Gesperrt = False
            Tischliste(TN).Ausgabenummer = 0
            Tischliste(TN).Buchungs_ID = ""
            Tischliste(TN).GesperrtDurch = ""
            Tischliste(TN).Kundennummer = ""
            Tischliste(TN).Kundenname = ""
            Tischliste(TN).MultiTisch = False

            SchreibeTischDatenbank(TN)

            MessageboxSelf("Es sind keine Artikel zur Abrechnung vorhanden. Rechnungsabschluss daher nicht möglich!", "Keine Artikel vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Information)


        Else

            ' The card checks and the top-up and point steps below read KundenInfo. The customer
            ' record is loaded here only when the table carries a customer number.
            If Tischliste(TN).Kundennummer <> "" Then LadeKundenDatenbank(Tischliste(TN).Kundennummer, "", "")


            ' KeineUnbarEinblendung skips this eligibility check entirely. Otherwise a card
            ' payment is refused when the card is inactive, or when credit is not allowed and
            ' Debit is not set.
            If KeineUnbarEinblendung = False Then
                If Zahlungsarten(ZA).Zahlungsterminal = "Kundenkarte" And (KundenInfo.KarteAktiv = False Or (KundenInfo.Kredit = False And KundenInfo.Debit = 0)) Then

                    KundenAnzeigeAusgabe("Kundenkartenzahlung", "nicht berechtigt")

                    MessageboxSelf("Dieser Kunde ist nicht für die Bezahlung mit Kundenkarte berechtigt!", "nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    SperreTischNummer(Tischnummer, False, "")
                    AutomatischerWiedereinstiegTischnummer = TN

                    Close()

                    Exit Sub
                End If
            End If


            ' These sums come from the special lines. KKSUM lines carry the card top-up or payout
            ' amount, and KKPUNKT lines the value and quantity of redeemed points. They stay 0
            ' without an active card. The point formula below subtracts the top-up and the
            ' redeemed value from summe2.
            Dim KundenKartenAufladungVorwahl As Double = 0

            Dim KundenKartenPunkteeinlösungVorwahl As Double = 0

            Dim KundenKartenPunkteeinlösungVorwahlmenge As Double = 0

            If KundenInfo.Kundennummer <> "" And KundenInfo.KarteAktiv = True Then

                ' This scan covers all seats up to maxarray, not only Platz.
                For i = 1 To maxarray
                    If TischArtikelListe(i).Menge <> 0 And TischArtikelListe(i).Artikelnummer = "KKSUM" Then
                        KundenKartenAufladungVorwahl += TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
                    ElseIf TischArtikelListe(i).Menge <> 0 And TischArtikelListe(i).Artikelnummer = "KKPUNKT" Then

                        KundenKartenPunkteeinlösungVorwahl += TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
                        KundenKartenPunkteeinlösungVorwahlmenge += TischArtikelListe(i).Menge

                    End If
                Next

                ' maxarray above 1 means a slot after the first is in use. A top-up therefore
                ' passes only as the single line in slot 1, and a top-up in slot 2 with slot 1
                ' empty is refused as well.
                If maxarray > 1 And KundenKartenAufladungVorwahl <> 0 Then

                    MessageboxSelf("Kundenkarten aufladen oder auszahlen funktioniert nicht gemeinsam mit anderen Artikeln! Es darf nur eine Position mit Aufladung vorhanden sein.", "nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    SperreTischNummer(Tischnummer, False, "")
                    AutomatischerWiedereinstiegTischnummer = TN

                    Close()
                    Exit Sub
                End If

                ' Paying a top-up or payout with the same card is refused, so the method must be
                ' cash or another non-cash type.
                If KundenKartenAufladungVorwahl <> 0 And Zahlungsarten(ZA).Zahlungsterminal = "Kundenkarte" Then

                    MessageboxSelf("Wählen Sie eine bare oder unbare Zahlungsart um die Karte aufzuladen und eine bare Zahlungsart um auszuzahlen.", "Karte mit Karte aufladen oder auszahlen nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    SperreTischNummer(Tischnummer, False, "")
                    AutomatischerWiedereinstiegTischnummer = TN

                    Close()

                    Exit Sub
                End If

                ' The top-up is credited and saved further down, once the payment is settled.
            Else

                ' Without a loaded, active card, any KKSUM or KKPUNKT line with a quantity blocks
                ' the bill, since there is no balance or point account to change.
                Dim devtemp As Boolean = False
                For i = 1 To maxarray
                    If TischArtikelListe(i).Menge <> 0 And TischArtikelListe(i).Artikelnummer = "KKSUM" Then devtemp = True
                    If TischArtikelListe(i).Menge <> 0 And TischArtikelListe(i).Artikelnummer = "KKPUNKT" Then devtemp = True
                Next

                If devtemp = True Then

                    KundenAnzeigeAusgabe("Kundenkarte", "notwendig")

                    MessageboxSelf("Zum Kundenkarten aufladen oder auszahlen und zum Punkteeinlösen muss eine Kundenkarte eingelesen werden", "nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    SperreTischNummer(Tischnummer, False, "")
                    AutomatischerWiedereinstiegTischnummer = TN

                    Close()
                    Exit Sub
                End If

            End If

            ' Prozentabzug starts from the method's setting. frm_prozentegeben can overwrite it
            ' when the method allows variable percentages, and a result of -3333 means cancel.
            Prozentabzug = Zahlungsarten(ZA).Prozentabzug

            If Zahlungsarten(ZA).VariableProzente = True Then
                frm_prozentegeben.ShowDialog()

                If Prozentabzug = -3333 Then
                    SperreTischNummer(Tischnummer, False, "")
                    AutomatischerWiedereinstiegTischnummer = TN
                    Close()
                    Exit Sub
                End If


            End If

            Dim summeabzug As Double = 0

            Dim PreisBehalten As Boolean = False
            Dim PreisBehaltenIndex As Integer

            ' The discount rewrites Preis of each Platz line in TischArtikelListe, so receipts,
            ' database rows and fiscal data all see the reduced price. Gutschein lines and
            ' articles marked KeinRabatt in Artikelliste keep their price, while an article
            ' missing from Artikelliste is discounted. Example: 8.00 at 12.5 becomes 8.00 / 100 *
            ' 87.5 = 7.00, and the receipt prefix gets " (12.5%)".
            If Prozentabzug <> 0 Then
                zahlungszusatztext = " (" & Prozentabzug.ToString & "%)"
                For i = 1 To maxarray

                    ' Untertisch beachten

                    If Platz = -1 Or TischArtikelListe(i).Untertisch = Platz Then

                        If TischArtikelListe(i).Menge <> 0 Then

                            PreisBehalten = False
                            ' This is a linear search, and the first Artikelliste entry with the
                            ' same article number decides.
                            For PreisBehaltenIndex = 1 To MaxArtikelAnzahlLoaded
                                If Artikelliste(PreisBehaltenIndex).Artikelnummer = TischArtikelListe(i).Artikelnummer Then
                                    PreisBehalten = Artikelliste(PreisBehaltenIndex).KeinRabatt
                                    Exit For
                                End If
                            Next

                            If TischArtikelListe(i).Gutschein = False And PreisBehalten = False Then
                                TischArtikelListe(i).Preis = TischArtikelListe(i).Preis / 100 * (100 - Prozentabzug)
                            End If

                            summeabzug += TischArtikelListe(i).Preis * TischArtikelListe(i).Menge


                        End If
                    End If


                Next
                ' Both totals become the discounted Platz total, so from here summe no longer
                ' includes the lines of other seats.
                summe = summeabzug
                summe2 = summeabzug
            End If

            ' Takeaway pricing runs after the discount. A non-zero Preis6 replaces the possibly
            ' discounted price together with the tax rate. With KeinAHPreis only the tax rate
            ' switches to Steuer6 and the price stays. Items not found in Artikelliste keep their
            ' price and still count toward the new total.
            If Zahlungsarten(ZA).AusserHaus Then

                Dim summeaußerHaus As Double = 0

                For i = 1 To maxarray

                    If Platz = -1 Or TischArtikelListe(i).Untertisch = Platz Then

                        If TischArtikelListe(i).Menge <> 0 Then
                            ' Exit For stops at the first Artikelliste entry with a matching
                            ' number, whether or not it has a Preis6.
                            For n = 1 To MaxArtikelAnzahlLoaded

                                If Artikelliste(n).Artikelnummer = TischArtikelListe(i).Artikelnummer Then

                                    If Artikelliste(n).Preis6 <> 0 Then
                                        If Artikelliste(n).KeinAHPreis = True Then
                                            TischArtikelListe(i).Steuer = Artikelliste(n).Steuer6
                                        Else
                                            TischArtikelListe(i).Preis = Artikelliste(n).Preis6
                                            TischArtikelListe(i).Steuer = Artikelliste(n).Steuer6
                                        End If
                                    End If

                                    Exit For
                                End If
                            Next
                            summeaußerHaus += TischArtikelListe(i).Preis * TischArtikelListe(i).Menge
                        End If

                    End If

                Next
                ' As after the discount, both totals now cover only Platz lines, at takeaway
                ' prices.
                summe = summeaußerHaus
                summe2 = summeaußerHaus
            End If

' A failed ZVT payment jumps back here. The cash part is then asked again and the terminal
' retried, while the discount and takeaway steps above are not repeated.
ZahlungBarstart:

            ' This branch is taken by non-cash methods that do not charge a hotel room.
            ' SummeTransfer is preset to summe2 and BarTeilbetrag to 0. The amount dialog may
            ' change both, and -3333 in SummeTransfer means cancel.
            If Zahlungsarten(ZA).Unbar = True And Zahlungsarten(ZA).AufZimmer = False Then

                BarTeilbetrag = 0
                SummeTransfer = summe2

                If Zahlungsarten(ZA).Zahlungsterminal = "Kundenkarte" Then

                    ' The card cannot cover the bill when a debit balance, or a credit card's
                    ' balance plus limit, is below summe2. fälligerbarbetrag is then the part the
                    ' card can pay, and the rest must come as cash. Example: summe2 30.00 and a
                    ' debit balance of 18.00 give fälligerbarbetrag 18.00, so BarTeilbetrag must
                    ' be 12.00. When the card does cover the bill, no dialog is shown and
                    ' BarTeilbetrag stays 0.
                    If (KundenInfo.Debit = True And summe2 > KundenInfo.Kontostand) Or (KundenInfo.Kredit = True And summe2 > KundenInfo.Kontostand + KundenInfo.Kredithoehe) Then

                        Dim fälligerbarbetrag As Double = KundenInfo.Kontostand
                        If KundenInfo.Kredit = True Then fälligerbarbetrag = KundenInfo.Kontostand + KundenInfo.Kredithoehe


AuswahlBetragerneut:

                        ' GlobalSummeKundenkarte is set to the card's available amount before the
                        ' dialog is shown.
                        If KundenInfo.Debit = True Then GlobalSummeKundenkarte = KundenInfo.Kontostand
                        If KundenInfo.Kredit = True Then GlobalSummeKundenkarte = KundenInfo.Kontostand + KundenInfo.Kredithoehe

                        frm_Zahlungsterminal.lbl_Titel.Text = Zahlungsarten(ZA).Bezeichnung & " / Barbetrag vorwählen:"
                        frm_Zahlungsterminal.lbl_temp.Text = Zahlungsarten(ZA).Bezeichnung
                        frm_Zahlungsterminal.TextBox_teilbetrag.Text = ""

                        ' With KeineUnbarEinblendung the dialog is skipped, so SummeTransfer stays
                        ' at summe2 and BarTeilbetrag is the part the card cannot cover.
                        If KeineUnbarEinblendung = False Then
                            frm_Zahlungsterminal.ShowDialog()
                        Else
                            BarTeilbetrag = summe2 - fälligerbarbetrag
                        End If

                        NichtAbbrechbar = True

                        If SummeTransfer = -3333 Then
                            SperreTischNummer(Tischnummer, False, "")
                            AutomatischerWiedereinstiegTischnummer = TN

                            Close()

                            Exit Sub
                        End If

                        ' The card part plus the cash part must equal summe2 to the cent.
                        ' Otherwise the warning repeats and the dialog is shown again, with no
                        ' retry limit. Both sides are rounded to 2 decimals so floating-point
                        ' noise cannot fail an exact match.
                        If Math.Round(fälligerbarbetrag + BarTeilbetrag, 2) <> Math.Round(summe2, 2) Then
                            MessageboxSelf("Der eingegebene Barbetrag reicht nicht aus oder ist zu hoch!", "Barbetrag nicht ausreichend", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            GoTo AuswahlBetragerneut
                        End If

                    End If
                Else

' Non-card terminals get the amount dialog unless KeineUnbarEinblendung is set. In that case
' SummeTransfer keeps summe2 and BarTeilbetrag stays 0.
AuswahlBetragerneut2:
                    frm_Zahlungsterminal.lbl_Titel.Text = Zahlungsarten(ZA).Bezeichnung & " / Barbetrag vorwählen"
                    frm_Zahlungsterminal.lbl_temp.Text = Zahlungsarten(ZA).Bezeichnung
                    frm_Zahlungsterminal.TextBox_teilbetrag.Text = ""

                    If KeineUnbarEinblendung = False Then
                        frm_Zahlungsterminal.ShowDialog()
                    Else
                    End If

                    ' Cancelling is refused while a top-up is on the bill. The dialog is simply
                    ' shown again.
                    If SummeTransfer = -3333 And KundenKartenAufladungVorwahl <> 0 Then
                        MessageboxSelf("Abbruch der Zahlung bei Kundenkartenaufladung nicht erlaubt!" & vbNewLine & vbNewLine & "Lösung: Rechnung abschließen und Zahlung nachträglich stornieren.", "Abbrechen nicht möglich!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        SummeTransfer = summe2
                        GoTo AuswahlBetragerneut2
                    End If

                    If SummeTransfer = -3333 Then
                        SperreTischNummer(Tischnummer, False, "")
                        AutomatischerWiedereinstiegTischnummer = TN

                        Close()
                        Exit Sub
                    End If

                End If

                ' The case is chosen by the method's Zahlungsterminal text. A text matching none
                ' of these cases takes no payment, and Kartendaten stays empty from the reset
                ' above.
                Select Case Zahlungsarten(ZA).Zahlungsterminal

                    Case "keine Anbindung", ""

                        Kartendaten = ""

                    Case "ZVT-Protokoll"

                        Me.Cursor = Cursors.WaitCursor

                        ' Only the non-cash part, summe2 minus BarTeilbetrag, is charged, and the
                        ' outcome is read from ZVTKonfigDaten(1). Example: 45.00 with a 5.00 cash
                        ' part charges 40.00.
                        frm_ZVT.ZVT_Zahlung_Durchfuehren(summe2 - BarTeilbetrag, False, 0, 1)

                        ' A non-zero Ergebnis marks a failed or cancelled payment. It is logged
                        ' and shown, and the flow restarts at ZahlungBarstart.
                        If ZVTKonfigDaten(1).Ergebnis <> 0 Then
                            ErrorLog("ZVT: " & ZVTKonfigDaten(1).ErgebnisText, False)
                            MessageboxSelf("Zahlung fehlgeschlagen oder abgebrochen:" & vbNewLine & ZVTKonfigDaten(1).ErgebnisText, "Zahlung abgebrochen", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            GoTo ZahlungBarStart
                        End If

                        ' With Kassedruck = 1, the terminal's slip text reaches the receipt
                        ' through Kartendaten.
                        If ZVTKonfigDaten(1).Kassedruck = 1 Then Kartendaten = ZVTKonfigDaten(1).Drucktext

                        Me.Enabled = True
                        Me.Cursor = Cursors.Default

                    Case "Kundenkarte"

                        ' The card is debited by its part and saved at once. Example: summe2 30.00
                        ' with BarTeilbetrag 12.00 lowers the balance by 18.00. A credit card's
                        ' balance may fall below zero, down to minus Kredithoehe, as checked
                        ' above.
                        KundenInfo.Kontostand = KundenInfo.Kontostand - (summe2 - BarTeilbetrag)

                        AktualisiereKundeInDatenbank(KundenInfo.Kundennummer)

                        Kartendaten = ""


                End Select

            End If

            ' The given/change dialog runs for cash methods on the whole summe2. For non-cash
            ' methods it runs only when there is a cash part, and then on that part. GegebenVon
            ' passes the amount due, and -3333 in Gegeben means cancel.
            If Zahlungsarten(ZA).GegebenRueckgeld = True And (Zahlungsarten(ZA).Unbar = False Or BarTeilbetrag <> 0) Then

                If Zahlungsarten(ZA).Unbar = True And BarTeilbetrag <> 0 Then

                    GegebenVon = BarTeilbetrag
                    frm_GegebenRueckgeld.ShowDialog()

                    If Gegeben = -3333 Then
                        SperreTischNummer(Tischnummer, False, "")
                        AutomatischerWiedereinstiegTischnummer = TN

                        Close()
                        Exit Sub
                    End If
                Else
                    GegebenVon = summe2
                    frm_GegebenRueckgeld.ShowDialog()

                    If Gegeben = -3333 Then
                        SperreTischNummer(Tischnummer, False, "")
                        AutomatischerWiedereinstiegTischnummer = TN

                        Close()
                        Exit Sub
                    End If
                End If

            End If

            'gleiche Artikel zusammenfügen.. Preise aufaddieren, quasi.. hier für diesen Tisch !


            If My.Settings.InfoArtikelAddieren = True Then

                ' Merges each sub-line into its parent line: a row j whose InterneSubID equals row
                ' i's InterneID, with the same tax rate and the same Untertisch, and that
                ' Untertisch equals Platz. With Platz = -1 lines of every Untertisch merge.
                ' Example: parent quantity 2 at 5.00 and sub-line quantity 2 at 1.00
                ' give a parent at 6.00 and a sub-line at 0.00. With opposite quantities the
                ' sub-line price is subtracted instead. The sub-line keeps its quantity, so it is
                ' still written to Umsaetze, at price 0.
                For i = 1 To maxarray

                    Dim junc As Integer

                    For junc = 1 To maxarray

                        If TischArtikelListe(i).InterneID = TischArtikelListe(junc).InterneSubID And TischArtikelListe(i).Steuer = TischArtikelListe(junc).Steuer And TischArtikelListe(i).Untertisch = TischArtikelListe(junc).Untertisch And (Platz = -1 Or TischArtikelListe(i).Untertisch = Platz) Then

                            ' Equal quantities add the sub-line price, and opposite quantities
                            ' subtract it. Any other mismatch in quantity leaves both lines as
                            ' they are.
                            If TischArtikelListe(i).Menge = TischArtikelListe(junc).Menge Then

                                TischArtikelListe(i).Preis += TischArtikelListe(junc).Preis
                                TischArtikelListe(junc).Preis = 0

                            ElseIf TischArtikelListe(i).Menge = (TischArtikelListe(junc).Menge * -1) Then

                                TischArtikelListe(i).Preis += TischArtikelListe(junc).Preis * -1
                                TischArtikelListe(junc).Preis = 0

                            End If

                        End If

                    Next


                Next

            End If

            ' 0 marks that no invoice number has been drawn yet. The room path may draw one first,
            ' and the general draw below runs only while the value is still 0, so a bill takes one
            ' number.
            Dim rechnungsnummertemp As Long = 0

            ' The room fields are cleared so a previous bill's room data is not printed or written
            ' to the memo of this one.
            DruckDaten.Zimmernummer = ""
            DruckDaten.ZimmerBuchungsNummer = ""
            DruckDaten.ZimmerGast = ""

            ' A room charge goes through the hotel link only when the setting
            ' Hotelsoftwareanbindung is on. frm_AufZimmer fills the room fields of DruckDaten and
            ' returns "-1" as the booking number on cancel.
            If Zahlungsarten(ZA).AufZimmer = True And My.Settings.Hotelsoftwareanbindung = True Then

                frm_AufZimmer.ShowDialog()

                If DruckDaten.ZimmerBuchungsNummer = "-1" Then

                    SperreTischNummer(Tischnummer, False, "")
                    AutomatischerWiedereinstiegTischnummer = TN

                    Close()
                    Exit Sub

                End If


                ' The number is drawn before the file is written because each line of the file
                ' carries it. A result of 0 counts as failure: the table is unlocked, the re-entry
                ' number is set to 0 and the form closes.
                rechnungsnummertemp = GetNextRechNr()

                If rechnungsnummertemp = 0 Then
                    SperreTischNummer(Tischnummer, False, "")
                    AutomatischerWiedereinstiegTischnummer = 0
                    Close()
                    Exit Sub

                End If

                DruckDaten.Rechnungsnummer = rechnungsnummertemp

                ' Appends one quoted, semicolon-separated line per used slot of the chosen Platz,
                ' in the system default encoding.
                Dim filename As String = IO.Path.Combine(My.Settings.HotelsoftwareSyncPfad, "HS3CASH.IN")
                'File in Line schreiben

                Using sw As New IO.StreamWriter(filename, True, System.Text.Encoding.Default)

                    Dim i2 As Integer
                    For i2 = 1 To maxarray
                        If TischArtikelListe(i2).Menge <> 0 And (Platz = -1 Or TischArtikelListe(i2).Untertisch = Platz) Then
                            ' The fields are, in order: booking number, invoice number, date,
                            ' time, quantity, article number, description, tax rate, unit price,
                            ' line total, currency code, operator index and operator name. The
                            ' numbers use the current culture's format, so the decimal separator
                            ' follows the Windows settings.
                            sw.WriteLine("""" & DruckDaten.ZimmerBuchungsNummer & """;""" & DruckDaten.Rechnungsnummer & """;""" & Now.ToString("dd.MM.yyyy") & """;""" & Now.ToString("HH:mm") & """;""" & TischArtikelListe(i2).Menge.ToString() & """;""" & TischArtikelListe(i2).Artikelnummer & """;""" & TischArtikelListe(i2).Bezeichnung & """;""" & TischArtikelListe(i2).Steuer.ToString() & """;""" & TischArtikelListe(i2).Preis.ToString("#0.00") & """;""" & (TischArtikelListe(i2).Menge * TischArtikelListe(i2).Preis).ToString("#0.00") & """;""" & My.Settings.Waehrungskuerzel & """;""" & BedienerIndex.ToString() & """;""" & Bediener(BedienerIndex).Name & """")
                        End If
                    Next
                End Using
            End If

            ' Unless the room path already drew a number, the number is drawn here. This happens
            ' after the payment is taken and before anything is booked, with the same failure
            ' handling as above.
            If rechnungsnummertemp = 0 Then

                rechnungsnummertemp = GetNextRechNr()

                If rechnungsnummertemp = 0 Then

                    SperreTischNummer(Tischnummer, False, "")

                    AutomatischerWiedereinstiegTischnummer = 0

                    Close()

                    Exit Sub

                End If

                DruckDaten.Rechnungsnummer = rechnungsnummertemp

            End If

            ' The top-up is credited and saved once the payment is settled.
            If KundenKartenAufladungVorwahl <> 0 Then
                ' This runs only after the invoice number was drawn, so a failed draw leaves the
                ' top-up uncredited. A negative KKSUM sum lowers the balance instead.
                KundenInfo.Kontostand += KundenKartenAufladungVorwahl
                AktualisiereKundeInDatenbank(KundenInfo.Kundennummer)
            End If

            If My.Settings.NachPersonenanzahlFragen = True Then
                ' VariablerPreisPreis is preset to -6666 before frm_Preiseingabe asks for the
                ' guest count. A result of -33333 or 0 sets nothing.
                VariablerPreisPreis = -6666
                frm_Preiseingabe.ShowDialog()
                If VariablerPreisPreis <> -33333 And VariablerPreisPreis <> 0 Then
                    SetPersonenanzahl(CLng(VariablerPreisPreis), False)
                End If
            End If


            If Zahlungsarten(ZA).Kassenlade = True Then
                ' And binds tighter than Or, so the drawer opens for cash methods and for non-cash
                ' methods with a cash part. Example: a card payment with BarTeilbetrag 0 keeps the
                ' drawer shut.
                If Zahlungsarten(ZA).Unbar = True And BarTeilbetrag <> 0 Or Zahlungsarten(ZA).Unbar = False Then

                    OeffneKassenlade()

                End If
            End If


            Dim kundenpunkte As Double = 0
            If KundenInfo.Kundennummer <> "" Then
                If KundenInfo.PunkteSystemAktiv = True Then
                    If KundenInfo.EinPunktProXEuro <> 0 Then

                        ' Points are the amount spent minus the top-up and the redeemed value,
                        ' divided by EinPunktProXEuro, plus the quantity of the KKPUNKT lines.
                        ' Example: summe2 23.00, no top-up, a redeemed value of 3.00 with quantity
                        ' 6, and one point per 2 give (23 - 0 - 3) / 2 = 10, plus 6, so 16 points.
                        kundenpunkte = summe2 - KundenKartenAufladungVorwahl - KundenKartenPunkteeinlösungVorwahl
                        kundenpunkte = kundenpunkte / KundenInfo.EinPunktProXEuro
                        kundenpunkte += KundenKartenPunkteeinlösungVorwahlmenge



                        ' CInt rounds to the nearest integer and sends halves to the even one, so
                        ' 10.5 gives 10 and 11.5 gives 12.
                        If My.Settings.GanzZahligePunkte = True Then kundenpunkte = CInt(kundenpunkte)

                        KundenInfo.Punktestand += kundenpunkte

                    End If
                End If

                ' The customer is written back whenever a customer number is loaded, even when the
                ' points system is off.
                AktualisiereKundeInDatenbank(Tischliste(Tischnummer).Kundennummer)

            End If

            ' These are gross totals per tax rate over the Platz lines, and they feed the fiscal
            ' data. Steuersatz(2) fills A, Steuersatz(1) fills B, Steuersatz(4) fills C and
            ' Steuersatz(3) fills D. A line whose rate matches none of the four lands in no
            ' bucket. If two rates are equal, the first matching Case takes the line.
            Dim temp_inhalt, temp_steuerA, temp_steuerB, temp_steuerC, temp_steuerD As Double
            Dim temp_prozent As Double

            temp_inhalt = 0
            temp_steuerA = 0
            temp_steuerB = 0
            temp_steuerC = 0
            temp_steuerD = 0


            Dim pp As Integer
            For pp = 1 To maxarray

                If TischArtikelListe(pp).Menge <> 0 Then
                    If Platz = -1 Or TischArtikelListe(pp).Untertisch = Platz Then

                        Select Case TischArtikelListe(pp).Steuer

                            Case Steuersatz(1)
                                temp_steuerB += TischArtikelListe(pp).Menge * TischArtikelListe(pp).Preis

                            Case Steuersatz(2)
                                temp_steuerA += TischArtikelListe(pp).Menge * TischArtikelListe(pp).Preis

                            Case Steuersatz(3)
                                temp_steuerD += TischArtikelListe(pp).Menge * TischArtikelListe(pp).Preis

                            Case Steuersatz(4)
                                temp_steuerC += TischArtikelListe(pp).Menge * TischArtikelListe(pp).Preis

                        End Select

                    End If
                End If

            Next


            Dim temp_prozentA, temp_prozentB, temp_prozentC, temp_prozentD As Double

            ' Tax is extracted from the gross amount as gross / (100 + rate) * rate, and net is
            ' gross minus that tax. Example: 11.90 at 19 gives 1.90 tax and 10.00 net.
            temp_prozent = temp_steuerA / (100 + Steuersatz(2)) * Steuersatz(2)
            temp_prozentB = temp_steuerB / (100 + Steuersatz(1)) * Steuersatz(1)
            temp_prozentC = temp_steuerC / (100 + Steuersatz(4)) * Steuersatz(4)
            temp_prozentD = temp_steuerD / (100 + Steuersatz(3)) * Steuersatz(3)

            Dim temp_steuerANetto, temp_steuerBNetto, temp_steuerCNetto, temp_steuerDNetto As Double
            temp_steuerANetto = temp_steuerA - temp_prozent
            temp_steuerBNetto = temp_steuerB - temp_prozentB
            temp_steuerCNetto = temp_steuerC - temp_prozentC
            temp_steuerDNetto = temp_steuerD - temp_prozentD

            Dim EFSTA_Ausgabetext As String = ""

            ' With EFSTA_Land 0 the bill is sent as an ESR record in an XML string. Amounts use
            ' the "f" format, two decimals without group separators, and commas become dots, so
            ' 1234.5 in a German culture is written as 1234.50.
            If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 0 Then

                Dim EFSTA_esr As String = ""
                Dim startdat As String

                startdat = "'" & Format(Now, "yyyy-MM-ddTHH:mm:ss") & "'"

                EFSTA_esr = "<Tra><ESR D=" & startdat & " TT='" & My.Settings.EFSTA_Kassennummer & "' TN='" & rechnungsnummertemp.ToString & "' T='" & Replace(Format(summe2, "f"), ",", ".") & "'><TaxA>"

                If temp_steuerA <> 0 Then _
                    EFSTA_esr &= "<Tax TaxG='A' Prc='" & Steuersatz(2).ToString & "' Net='" & Replace(Format(temp_steuerANetto, "f"), ",", ".") & "' TAmt='" & Replace(Format(temp_prozent, "f"), ",", ".") & "' Amt='" & Replace(Format(temp_steuerA, "f"), ",", ".") & "'/>"

                If temp_steuerB <> 0 Then _
                    EFSTA_esr &= "<Tax TaxG='B' Prc='" & Steuersatz(1).ToString & "' Net='" & Replace(Format(temp_steuerBNetto, "f"), ",", ".") & "' TAmt='" & Replace(Format(temp_prozentB, "f"), ",", ".") & "' Amt='" & Replace(Format(temp_steuerB, "f"), ",", ".") & "'/>"

                If temp_steuerC <> 0 Then _
                    EFSTA_esr &= "<Tax TaxG='C' Prc='" & Steuersatz(4).ToString & "' Net='" & Replace(Format(temp_steuerCNetto, "f"), ",", ".") & "' TAmt='" & Replace(Format(temp_prozentC, "f"), ",", ".") & "' Amt='" & Replace(Format(temp_steuerC, "f"), ",", ".") & "'/>"

                ' Group D is also written when summe2 is 0, so a zero bill still carries one tax
                ' entry.
                If temp_steuerD <> 0 Or summe2 = 0 Then _
                    EFSTA_esr &= "<Tax TaxG='D' Prc='" & Steuersatz(3).ToString & "' Net='" & Replace(Format(temp_steuerDNetto, "f"), ",", ".") & "' TAmt='" & Replace(Format(temp_prozentD, "f"), ",", ".") & "' Amt='" & Replace(Format(temp_steuerD, "f"), ",", ".") & "'/>"

                EFSTA_esr &= "</TaxA></ESR></Tra>"

                EFSTA_Rechnungsnummer = rechnungsnummertemp.ToString

                ' EFSTA_Rechnungsnummer is set before the send. The reply is kept so the "Error"
                ' test after this block can read it.
                EFSTA_Ausgabetext = SendEFSTA_V2(EFSTA_esr)

            ElseIf My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then

                ' With EFSTA_Land 2 the EFSTA_D structures are filled and sent through
                ' SendeRechnung_EFSTAD. The panel is shown, and DoEvents lets it paint before the
                ' call.
                Panel_TSESignierung.Visible = True
                Application.DoEvents()

                ' A creation date more than two years back is replaced by the default Date value
                ' before it goes into D and D0.
                If Tischliste(Tischnummer).Erstellungsdatum < Now.AddYears(-2) Then

                    Tischliste(Tischnummer).Erstellungsdatum = Nothing

                End If


                ' The arrays get upper bound 1, or 2 for PayA, and are filled from index 1, so
                ' index 0 stays unused. T is the sum of the four tax buckets, so lines with an
                ' unmatched rate are not in it.
                EFSTA_D_ESR = New EFSTA_D_ESR_Structure(1) {}
                EFSTA_D_ESR(1).T = temp_steuerA + temp_steuerB + temp_steuerC + temp_steuerD
                EFSTA_D_ESR(1).DT = ""
                EFSTA_D_ESR(1).DN = ""
                EFSTA_D_ESR(1).Opr = BedienerIndex
                EFSTA_D_ESR(1).OprN = Bediener(BedienerIndex).Name
                EFSTA_D_ESR(1).TP = Tischnummer.ToString
                EFSTA_D_ESR(1).NFS = ""
                EFSTA_D_ESR(1).D = Tischliste(Tischnummer).Erstellungsdatum
                EFSTA_D_ESR(1).D0 = Tischliste(Tischnummer).Erstellungsdatum
                EFSTA_D_ESR(1).TID = ""

                ' Positions scan every slot up to MaxArtikelAufTischEver rather than maxarray.
                ' Lines are picked by a non-empty description within Platz, not by quantity. PN
                ' keeps the slot number, so the numbering can have gaps.
                EFSTA_D_PosA = New EFSTA_D_PosA_Structure(MaxArtikelAufTischEver) {}
                For i = 1 To MaxArtikelAufTischEver

                    If TischArtikelListe(i).Bezeichnung <> "" And (Platz = -1 Or TischArtikelListe(i).Untertisch = Platz) Then

                        If TischArtikelListe(i).Gutschein = True Then
                            EFSTA_D_PosA(i).PTY = "Vou"
                            EFSTA_D_PosA(i).VouID = "siehe DSC"
                        Else
                            EFSTA_D_PosA(i).PTY = ""
                            EFSTA_D_PosA(i).VouID = ""
                        End If

                        EFSTA_D_PosA(i).PN = i
                        EFSTA_D_PosA(i).Dsc = EntferneSonderzeichen(TischArtikelListe(i).Bezeichnung)

                        ' Steuersatz(3) and Steuersatz(4) both map to group E, and any other rate
                        ' maps to G.
                        Select Case TischArtikelListe(i).Steuer
                            Case Steuersatz(2)
                                EFSTA_D_PosA(i).TaxG = "A"
                            Case Steuersatz(1)
                                EFSTA_D_PosA(i).TaxG = "B"
                            Case Steuersatz(3)
                                EFSTA_D_PosA(i).TaxG = "E"
                            Case Steuersatz(4)
                                EFSTA_D_PosA(i).TaxG = "E"
                            Case Else
                                EFSTA_D_PosA(i).TaxG = "G"
                        End Select

                        EFSTA_D_PosA(i).Amt = TischArtikelListe(i).Preis * TischArtikelListe(i).Menge
                        EFSTA_D_PosA(i).Qty = TischArtikelListe(i).Menge
                        EFSTA_D_PosA(i).QtyU = ""
                        EFSTA_D_PosA(i).Pri = TischArtikelListe(i).Preis
                        EFSTA_D_PosA(i).INU = ""
                        EFSTA_D_PosA(i).ID = ""
                        EFSTA_D_PosA(i).Cat = TischArtikelListe(i).Artikelgruppe
                        EFSTA_D_PosA(i).CatN = ""
                        ' Inhouse is "0" for takeaway methods and "1" otherwise.
                        If Zahlungsarten(ZA).AusserHaus = True Then EFSTA_D_PosA(i).Inhouse = "0" Else EFSTA_D_PosA(i).Inhouse = "1"

                    End If

                Next

                EFSTA_D_Ctm = New EFSTA_D_Ctm_Structure(1) {}

                ' The customer block is filled when the table has a customer name or number.
                ' Otherwise every field is blank.
                If Tischliste(Tischnummer).Kundenname <> "" Or Tischliste(Tischnummer).Kundennummer <> "" Then
                    EFSTA_D_Ctm(1).CN = Tischliste(Tischnummer).Kundennummer
                    EFSTA_D_Ctm(1).Cat = "Kunde"
                    EFSTA_D_Ctm(1).Nam = Tischliste(Tischnummer).Kundenname
                    EFSTA_D_Ctm(1).Nam2 = ""
                    EFSTA_D_Ctm(1).Adr = ""
                    EFSTA_D_Ctm(1).Adr2 = ""
                    EFSTA_D_Ctm(1).Zip = ""
                    EFSTA_D_Ctm(1).City = ""
                    EFSTA_D_Ctm(1).Ctry = ""
                    EFSTA_D_Ctm(1).TaxId = ""
                Else
                    EFSTA_D_Ctm(1).CN = ""
                    EFSTA_D_Ctm(1).Cat = ""
                    EFSTA_D_Ctm(1).Nam = ""
                    EFSTA_D_Ctm(1).Nam2 = ""
                    EFSTA_D_Ctm(1).Adr = ""
                    EFSTA_D_Ctm(1).Adr2 = ""
                    EFSTA_D_Ctm(1).Zip = ""
                    EFSTA_D_Ctm(1).City = ""
                    EFSTA_D_Ctm(1).Ctry = ""
                    EFSTA_D_Ctm(1).TaxId = ""
                End If

                EFSTA_D_PayA = New EFSTA_D_PayA_Structure(2) {}
                EFSTA_D_PayA(1).Dsc = Zahlungsarten(ZA).Bezeichnung
                ' The first payment entry is the bucket total minus the cash part, with PayG "1"
                ' for non-cash and "0" for cash. A cash part adds a second entry. Example: 30.00
                ' by card with 10.00 cash gives 20.00 with PayG "1" and 10.00 with PayG "0".
                EFSTA_D_PayA(1).Amt = temp_steuerA + temp_steuerB + temp_steuerC + temp_steuerD - BarTeilbetrag
                EFSTA_D_PayA(1).UID = ""

                If Zahlungsarten(ZA).Unbar = False Then EFSTA_D_PayA(1).PayG = "0"
                If Zahlungsarten(ZA).Unbar = True Then EFSTA_D_PayA(1).PayG = "1"
                EFSTA_D_PayA(1).CC = ""
                EFSTA_D_PayA(1).FAmt = 0
                If BarTeilbetrag <> 0 Then
                    EFSTA_D_PayA(2).Dsc = "Teilzahlung Bar"
                    EFSTA_D_PayA(2).Amt = BarTeilbetrag
                    EFSTA_D_PayA(2).UID = ""
                    EFSTA_D_PayA(2).PayG = "0"
                    EFSTA_D_PayA(2).CC = ""
                    EFSTA_D_PayA(2).FAmt = 0
                End If

                SendeRechnung_EFSTAD()

                ' A user message shows the TSE warning unless Warning contains #DATE_NV. The hint
                ' is chosen by codes in Warning, and when both code sets match, the second hint
                ' replaces the first. The bill is booked either way.
                If EFSTA_D_TRA(1).UserMessage <> "" And Not EFSTA_D_TRA(1).Warning.Contains("#DATE_NV") Then

                    Dim extuserinfotext As String = ""

                    If EFSTA_D_TRA(1).Warning.Contains("#TSE_NF") Or EFSTA_D_TRA(1).Warning.Contains("UNLOADED") Then extuserinfotext = "Vermutlicher Fehler: USB TSE ist nicht angesteckt oder wird nicht erkannt. 1. Lösung: USB TSE anstecken und Software nach 1 Minute neu starten. 2. Lösung: Computer neu starten."

                    If EFSTA_D_TRA(1).Warning.Contains("OPENING") Or EFSTA_D_TRA(1).Warning.Contains("OFFLINE") Or EFSTA_D_TRA(1).Warning.Contains("CONNREFUSED") Or EFSTA_D_TRA(1).Warning.Contains("#TSE_DN_11") Then extuserinfotext = "Vermutlicher Fehler: USB TSE wird gerade initialisiert (nach dem neu Anstecken) oder der PC wurde erst kürzlich hochgefahren. Lösung: Warten Sie 30 Sekunden und starten danach die Software neu."

                    MessageboxSelf("Warning: " & EFSTA_D_TRA(1).Warning & vbNewLine & "UserMessage:" & EFSTA_D_TRA(1).UserMessage & vbNewLine & "ErrorCode: " & EFSTA_D_TRA(1).ErrorCode & vbNewLine & vbNewLine & extuserinfotext, "TSE-Fehler!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    ErrorLog("TSE ausgefallen: " & EFSTA_D_TRA(1).Warning & " | " & EFSTA_D_TRA(1).UserMessage & " | " & EFSTA_D_TRA(1).ErrorCode, False)

                End If


                ' Tag slot 10 of the reply takes the label and value of the table's first order
                ' date.
                EFSTA_D_TRA(1).Tag_Label(10) = "Erstbestellung:"
                EFSTA_D_TRA(1).Tag_Value(10) = Tischliste(Tischnummer).Erstellungsdatum.ToString

                Panel_TSESignierung.Visible = False
                Application.DoEvents()

            End If

            ' Only the EFSTA_Land 0 path sets "Error". The payment is already taken here, so, as
            ' on a TSE warning above, only a message and a log entry follow and the bill is still
            ' booked, with "Sicherheitseinrichtung ausgefallen" from SendEFSTA_V2 as check value.
            If EFSTA_Ausgabetext = "Error" Then
                MessageboxSelf("Ein Problem bei der Verbindung zum EFSTA Fiskaldienst ist aufgetreten. Bitte starten Sie TorleVia FlexX erneut!", "EFSTA-Zugriffsproblem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ErrorLog("EFSTA Verbindung unterbrochen - Kasse", False)
            End If

                ' The status text changes only while the form is visible, and DoEvents repaints it
                ' before the database work.
                If Me.Visible = True Then
                    textbox_statusmeldungen.Text = "Speichere Rechnungspositionen ..."
                    Application.DoEvents()
                End If

                ' One timestamp serves every row of this bill, so the Umsaetze and Rechnungen rows
                ' share the same Datum.
                Dim d As Date = Now

                Dim MyConnectionDatenbank As OleDbConnection
                Dim MyCommand As OleDbCommand
                Dim strSQL As String

                ' Umsaetze.bfp is opened through the Jet OLE DB provider. A failed open gets one
                ' retry after a message and a 2 second wait. A second failure throws out of the
                ' method, and only the Finally block still runs.
                MyConnectionDatenbank = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Umsaetze.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
                MyCommand = New OleDbCommand

                Try
                    MyConnectionDatenbank.Open()
                Catch
                    MsgBox("134 - Datenbank beschäftigt. Bitte klicken Sie auf 'OK' um fortzufahren!", MsgBoxStyle.Information, "Datenbank beschäftigt")
                    Warte(2)
                    MyConnectionDatenbank.Open()
                End Try


                Dim counter As Integer = 3

                ' These hold gross totals per tax rate: inhaltcash for Steuersatz(1), inhaltvisa
                ' for (2), inhaltmaster for (3) and inhaltamex for (4). They go to SummeA to
                ' SummeD of Rechnungen in that order.
                Dim inhaltcash, inhaltvisa, inhaltmaster, inhaltamex As Double

                Dim datenbankzvtprotokolltext As String = ""

                Dim einkaufssumme, normalpreissumme, normalpreissummenetto As Double
                einkaufssumme = 0
                normalpreissumme = 0
                normalpreissummenetto = 0

                inhaltcash = 0
                inhaltvisa = 0
                inhaltmaster = 0
                inhaltamex = 0

                For i = 1 To maxarray

                    ' Zero-quantity slots jump to the label at the loop end and are never written.
                    ' Sub-lines merged to price 0 still have a quantity and are written.
                    If TischArtikelListe(i).Menge = 0 Then GoTo ArtikelNochNichtdabei

                    ' Zusatztext and Artikelgruppe are defaulted before use, since
                    ' Artikelgruppe.ToString in the insert would fail on Nothing.
                    If TischArtikelListe(i).Zusatztext Is Nothing Then TischArtikelListe(i).Zusatztext = ""
                    If TischArtikelListe(i).Artikelgruppe Is Nothing Then TischArtikelListe(i).Artikelgruppe = "unbekannt"

                    If Platz = -1 Or TischArtikelListe(i).Untertisch = Platz Then

                        einkaufssumme += TischArtikelListe(i).Einkaufspreis * TischArtikelListe(i).Menge
                        normalpreissumme += TischArtikelListe(i).Normalpreis * TischArtikelListe(i).Menge

                        ' Net list price per unit is Normalpreis / (100 + Steuer) * 100. Example:
                        ' quantity 2 at 11.90 with 19 adds 20.00.
                        normalpreissummenetto += (TischArtikelListe(i).Normalpreis / (100 + TischArtikelListe(i).Steuer)) * 100 * TischArtikelListe(i).Menge

                        Select Case TischArtikelListe(i).Steuer
                            Case Steuersatz(1)
                                inhaltcash += TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
                            Case Steuersatz(2)
                                inhaltvisa += TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
                            Case Steuersatz(3)
                                inhaltmaster += TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
                            Case Steuersatz(4)
                                inhaltamex += TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
                        End Select


                        ' OLE DB binds the ? placeholders by position, so the parameter order must
                        ' match the column list and the @ names do not matter. Values are passed
                        ' as strings and converted by the database, so the Windows date and number
                        ' formats affect the insert.
                        strSQL = "INSERT INTO Umsaetze (Datum, Rechnungsnummer, Buchungsnummer, Tisch, BedienerNummer, PLU, Menge, Bezeichnung, Einkaufspreis, Normalpreis, Verkaufspreis, Steuer, Artikelgruppe) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?);"
                        MyCommand = New OleDbCommand(strSQL, MyConnectionDatenbank)
                        MyCommand.Parameters.AddWithValue("@Datum", d.ToString)
                        MyCommand.Parameters.AddWithValue("@Rechnungsnummer", DruckDaten.Rechnungsnummer.ToString)
                        MyCommand.Parameters.AddWithValue("@Buchungsnummer", CStr(Tischliste(TN).Buchungs_ID))
                        MyCommand.Parameters.AddWithValue("@Tisch", TN.ToString)
                        MyCommand.Parameters.AddWithValue("@BedienerNummer", Tischliste(TN).BedienerIndex.ToString)
                        MyCommand.Parameters.AddWithValue("@PLU", CStr(TischArtikelListe(i).Artikelnummer))
                        MyCommand.Parameters.AddWithValue("@Menge", TischArtikelListe(i).Menge.ToString)
                        ' Description and extra text are joined, trimmed and cut to 255
                        ' characters.
                        MyCommand.Parameters.AddWithValue("@Bezeichnung", Microsoft.VisualBasic.Left(Trim(TischArtikelListe(i).Bezeichnung & " " & TischArtikelListe(i).Zusatztext), 255))
                        MyCommand.Parameters.AddWithValue("@Einkaufspreis", TischArtikelListe(i).Einkaufspreis.ToString)
                        MyCommand.Parameters.AddWithValue("@Normalpreis", TischArtikelListe(i).Normalpreis.ToString)
                        MyCommand.Parameters.AddWithValue("@Verkaufspreis", TischArtikelListe(i).Preis.ToString)
                        MyCommand.Parameters.AddWithValue("@Steuer", TischArtikelListe(i).Steuer.ToString)
                        MyCommand.Parameters.AddWithValue("@Artikelgruppe", TischArtikelListe(i).Artikelgruppe.ToString)

                        Try
                            ' Retried once after a message and 2 seconds. A second failure closes
                            ' the connection and throws out of the method.
                            MyCommand.ExecuteNonQuery()
                        Catch
                            MsgBox("135 - Datenbank beschäftigt. Möglicherweise falsches Datums- oder Zahlenformat in Windows eingestellt. Bitte klicken Sie auf 'OK' um fortzufahren!", MsgBoxStyle.Information, "Datenbank beschäftigt")
                            Warte(2)
                            Try
                                MyCommand.ExecuteNonQuery()
                            Catch
                                MyConnectionDatenbank.Close()
                                Throw
                            End Try
                        End Try

                    End If

ArtikelNochNichtdabei:

                Next


                Dim EbankomatBetrag, ECashBetrag As Double

                EbankomatBetrag = 0
                ECashBetrag = 0

                ' SummeUnbar takes the whole total for non-cash methods, and SummeBar takes it for
                ' cash methods. A cash part then moves from non-cash to cash. Example: a card
                ' payment of 30.00 with 10.00 cash gives SummeBar 10.00 and SummeUnbar 20.00. The
                ' memo starts with "bar: " and that amount.
                If Zahlungsarten(ZA).Unbar = True Then EbankomatBetrag = summe2 Else ECashBetrag = summe2

                If BarTeilbetrag <> 0 Then
                    ECashBetrag = BarTeilbetrag
                    EbankomatBetrag -= BarTeilbetrag
                    datenbankzvtprotokolltext &= "bar: " & FormatNumber(ECashBetrag, 2)
                End If

                ' This is the seat suffix for the memo. Platz 3 gives " (#3)", a full bill of a
                ' multi-table gives " (#All)", and Platz 0 or -1 on a normal table gives nothing.
                Dim tischteiltext As String = ""
                If Platz > 0 Then
                    tischteiltext = " (#" & Platz.ToString & ")"
                Else
                    If Tischliste(Tischnummer).MultiTisch = True Then tischteiltext = " (#All)"
                End If

                ' With an active card loaded, the memo gets the new point balance and the card
                ' balance. A room adds its booking and room number. Example in a German culture:
                ' "bar: 10,00 P:120 K:35,5 (#3)".
                If KundenInfo.Kundennummer <> "" And KundenInfo.KarteAktiv = True Then
                    If KundenInfo.PunkteSystemAktiv = True Then datenbankzvtprotokolltext &= " P:" & KundenInfo.Punktestand.ToString


                    If KundenInfo.Kredit = True Or KundenInfo.Debit = True Then datenbankzvtprotokolltext &= " K:" & KundenInfo.Kontostand.ToString

                End If

                datenbankzvtprotokolltext &= " " & tischteiltext

                If DruckDaten.Zimmernummer <> "" Then

                    datenbankzvtprotokolltext &= " Zimmer: " & DruckDaten.ZimmerBuchungsNummer & " " & DruckDaten.Zimmernummer

                End If

                datenbankzvtprotokolltext = datenbankzvtprotokolltext.Trim

                ' The check value prefers the TSE transaction ID, then the EFSTA label, then the
                ' link. VB treats a Nothing string as equal to "", so an unset TID does not
                ' override. The value is stored cut to 50 characters.
                Dim EFSTA_Pruefsumme As String = EFSTA_TRAC_Link
                If EFSTA_TRAC_Label <> "" Then EFSTA_Pruefsumme = EFSTA_TRAC_Label
                If EFSTA_D_TRA(1).TID <> "" Then EFSTA_Pruefsumme = EFSTA_D_TRA(1).TID

                strSQL = "INSERT INTO Rechnungen (Datum, Rechnungsnummer, Buchungsnummer, Tisch, BedienerNummer, BedienerName, Zahlart, SummeBar, SummeUnbar, Einkaufspreis, Normalpreis, NormalpreisNetto, Gegeben, Rueckgeld, SummeA, SummeB, SummeC, SummeD, Pruefsumme, Kassenstation, Gast, Info_memo) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?);"
                MyCommand = New OleDbCommand(strSQL, MyConnectionDatenbank)
                MyCommand.Parameters.AddWithValue("@Datum", d.ToString)
                MyCommand.Parameters.AddWithValue("@Rechnungsnummer", DruckDaten.Rechnungsnummer.ToString)
                MyCommand.Parameters.AddWithValue("@Buchungsnummer", CStr(Tischliste(TN).Buchungs_ID))
                MyCommand.Parameters.AddWithValue("@Tisch", TN.ToString)
                MyCommand.Parameters.AddWithValue("@BedienerNummer", Tischliste(TN).BedienerIndex.ToString)
                MyCommand.Parameters.AddWithValue("@BedienerName", CStr(Tischliste(TN).BedienerName))
                MyCommand.Parameters.AddWithValue("@Zahlart", CStr(Zahlungsarten(ZA).Bezeichnung))
                MyCommand.Parameters.AddWithValue("@SummeBar", ECashBetrag.ToString)
                MyCommand.Parameters.AddWithValue("@SummeUnbar", EbankomatBetrag.ToString)
                MyCommand.Parameters.AddWithValue("@Einkaufspreis", einkaufssumme.ToString)
                MyCommand.Parameters.AddWithValue("@Normalpreis", normalpreissumme.ToString)
                MyCommand.Parameters.AddWithValue("@NormalpreisNetto", normalpreissummenetto.ToString)
                MyCommand.Parameters.AddWithValue("@Gegeben", Gegeben.ToString)
                MyCommand.Parameters.AddWithValue("@Rueckgeld", Rueckgeld.ToString)
                MyCommand.Parameters.AddWithValue("@SummeA", inhaltcash.ToString)
                MyCommand.Parameters.AddWithValue("@SummeB", inhaltvisa.ToString)
                MyCommand.Parameters.AddWithValue("@SummeC", inhaltmaster.ToString)
                MyCommand.Parameters.AddWithValue("@SummeD", inhaltamex.ToString)
                MyCommand.Parameters.AddWithValue("@Pruefsumme", Microsoft.VisualBasic.Left(EFSTA_Pruefsumme, 50))
                MyCommand.Parameters.AddWithValue("@Kassenstation", CStr(My.Settings.Stationskennung))
                MyCommand.Parameters.AddWithValue("@Gast", CStr(Tischliste(TN).Kundennummer))
                MyCommand.Parameters.AddWithValue("@Info_memo", Trim(datenbankzvtprotokolltext & " " & ZVTKonfigDaten(1).Ergebnislang))

                Try
                    MyCommand.ExecuteNonQuery()
                Catch
                    MsgBox("149 - Datenbank beschäftigt. Bitte klicken Sie auf 'OK' um fortzufahren!", MsgBoxStyle.Information, "Datenbank beschäftigt")
                    Warte(2)
                    Try
                        MyCommand.ExecuteNonQuery()
                    Catch
                        MyConnectionDatenbank.Close()
                        Throw
                    End Try
                End Try


                ' The connection is closed and disposed here on the normal path. The retry
                ' failures above close it before rethrowing.
                MyConnectionDatenbank.Close()
                MyConnectionDatenbank.Dispose()

                ' With the internal cash book linked, the cash part is entered under the reference
                ' "K:" plus the invoice number. Positive amounts go in the first amount argument,
                ' and negative ones in the second with the sign flipped. Example: -5.00 is entered
                ' as 0 and 5.00.
                If My.Settings.KassenbuchInternVerbunden = True Then
                    If ECashBetrag <> 0 Then
                        If ECashBetrag > 0 Then
                            SchreibeKassenbuchEintrag(ECashBetrag, 0, "K:" & DruckDaten.Rechnungsnummer.ToString, "", Tischliste(TN).BedienerName)
                        Else
                            SchreibeKassenbuchEintrag(0, ECashBetrag * -1, "K:" & DruckDaten.Rechnungsnummer.ToString, "", Tischliste(TN).BedienerName)
                        End If
                    End If

                End If

                ' These keep this bill's given and change amounts, or 0 when the method has no
                ' given/change dialog.
                If Zahlungsarten(ZA).GegebenRueckgeld = True Then
                    Zuletzt_Gegeben = Gegeben
                    Zuletzt_Rueckgeld = Rueckgeld
                Else
                    Zuletzt_Gegeben = 0
                    Zuletzt_Rueckgeld = 0
                End If

                'aber Eintrag Rechnungsnummer am Ende!!!
                SchreibeAenderungsProtokollEintrag(3, summe2, BedienerIndex, TN, Trim(Zahlungsarten(ZA).Bezeichnung & " " & datenbankzvtprotokolltext), Tischliste(TN).Buchungs_ID, rechnungsnummertemp)

                Dim summeneukunde As Double = 0
                ' A receipt is produced when the method names a form or a printer. Otherwise the
                ' billed lines are only cleared.
                If Zahlungsarten(ZA).Formular <> "" Or Zahlungsarten(ZA).Drucker <> "" Then

                    With DruckDaten
                        .Bedienername = Tischliste(TN).BedienerName
                        .Bedienernummer = Tischliste(TN).BedienerIndex
                        .Bonnummer = Tischliste(TN).Buchungs_ID
                        .Datum = d
                        .Kundennummer = Tischliste(TN).Kundennummer
                        .PunkteNeu = KundenInfo.Punktestand
                        ' PunkteAlt is derived back as the new point balance minus the points
                        ' earned above.
                        .PunkteAlt = KundenInfo.Punktestand - kundenpunkte
                        .KundenKartenAufladungVorwahl = KundenKartenAufladungVorwahl


                        ' The prefix carries the discount text, so a 10 percent method prints its
                        ' prefix followed by " (10%)".
                        .RechnungsPrefix = Zahlungsarten(ZA).Prefix & zahlungszusatztext
                        .Tischnummer = TN
                        .Zahlart = ""
                        .Zusatztextunten = Zahlungsarten(ZA).BeschriftungAmBon
                        .BarTeilbetrag = BarTeilbetrag
                        .Trinkgeld = Trinkgeld
                        .Gegeben = Gegeben
                        .Rueckgeld = Rueckgeld
                        .KartenDatenBankomatKredit = Kartendaten
                        .Ausgabenummer = Tischliste(TN).Ausgabenummer
                        .Sitzplatz = Platz
                        ' DruckArtikel is filled densely from index 1, while each billed slot in
                        ' TischArtikelListe is cleared at once. Lines of other seats stay for the
                        ' remainder computed below, and summeneukunde sums the printed lines for
                        ' the customer display.
                        .DruckArtikel = New DruckArtikelStructure(1000) {}
                        Dim DruckArtikelIndex As Integer = 1
                        For i = 1 To maxarray
                            If TischArtikelListe(i).Menge <> 0 Then
                                If Platz = -1 Or TischArtikelListe(i).Untertisch = Platz Then
                                    summeneukunde += TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
                                    .DruckArtikel(DruckArtikelIndex).Artikelbezeichnung = TischArtikelListe(i).Bezeichnung
                                    .DruckArtikel(DruckArtikelIndex).Artikelnummer = TischArtikelListe(i).Artikelnummer
                                    .DruckArtikel(DruckArtikelIndex).Menge = TischArtikelListe(i).Menge
                                    .DruckArtikel(DruckArtikelIndex).Preis = TischArtikelListe(i).Preis
                                    .DruckArtikel(DruckArtikelIndex).Normalpreis = TischArtikelListe(i).Normalpreis
                                    .DruckArtikel(DruckArtikelIndex).Steuer = TischArtikelListe(i).Steuer
                                    .DruckArtikel(DruckArtikelIndex).Zusatztext = TischArtikelListe(i).Zusatztext
                                    .DruckArtikel(DruckArtikelIndex).InterneSubID = TischArtikelListe(i).InterneSubID
                                    .DruckArtikel(DruckArtikelIndex).InterneID = TischArtikelListe(i).InterneID
                                    .DruckArtikel(DruckArtikelIndex).Untertisch = TischArtikelListe(i).Untertisch

                                    DruckArtikelIndex += 1

                                    TischArtikelListe(i).Bezeichnung = ""
                                    TischArtikelListe(i).Artikelnummer = ""
                                    TischArtikelListe(i).Menge = 0
                                    TischArtikelListe(i).Preis = 0
                                    TischArtikelListe(i).Normalpreis = 0
                                    TischArtikelListe(i).Steuer = 0
                                    TischArtikelListe(i).Zusatztext = ""
                                    TischArtikelListe(i).InterneSubID = 0
                                    TischArtikelListe(i).InterneID = 0
                                    TischArtikelListe(i).Untertisch = 0

                                End If

                            End If
                        Next

                        'Ausgabe Display oder LCD

                        If My.Settings.Handelskassenmodus = 3 Then
                            ' Handelskassenmodus 3 shows method and total, and other modes also
                            ' show the table number.
                            KundenAnzeigeAusgabe(Zahlungsarten(ZA).Bezeichnung, My.Settings.Waehrungskuerzel & " " & FormatNumber(summeneukunde, 2))
                        Else
                            KundenAnzeigeAusgabe(Zahlungsarten(ZA).Bezeichnung, "T " & TN.ToString & " / " & My.Settings.Waehrungskuerzel & " " & FormatNumber(summeneukunde, 2))
                        End If

                    End With

                    GlobalerZahlungsartIndex = ZA

                    If Me.Visible = True Then
                        textbox_statusmeldungen.Text = "Drucke Rechnung ..."
                        Application.DoEvents()
                    End If

                    ' ErstelleRechnung builds the receipt into Report, after
                    ' GlobalerZahlungsartIndex is set. When the terminal returned both slip texts,
                    ' the receipt is built again with Drucktext2 as the card data.
                    ErstelleRechnung(Report, TempPanel, Zahlungsarten(ZA).Formular, False, Zahlungsarten(ZA).Drucker, DruckDaten)

                    If ZVTKonfigDaten(1).Drucktext <> "" And ZVTKonfigDaten(1).Drucktext2 <> "" Then

                        DruckDaten.KartenDatenBankomatKredit = ZVTKonfigDaten(1).Drucktext2
                        GlobalerZahlungsartIndex = ZA
                        ErstelleRechnung(Report, TempPanel, Zahlungsarten(ZA).Formular, False, Zahlungsarten(ZA).Drucker, DruckDaten)
                    End If


                    ' Copies are set on Report only when the method asks for more than one.
                    If Zahlungsarten(ZA).Exemplare > 1 Then

                        Report.DevCopies = Zahlungsarten(ZA).Exemplare

                    End If

                    ' The printer name selects the output. The PDF view entry writes the station's
                    ' temp.pdf in the PDF folder of the data directory and shows it.
                    ' "Email-Versand" mails the receipt, and any other name prints it.
                    If Zahlungsarten(ZA).Drucker = "FlexX PDF Ansicht" Then

                        Report.WriteDoc(IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", My.Settings.Stationskennung & "temp.pdf"))

                        ZeigePDF(IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", My.Settings.Stationskennung & "temp.pdf"), Report)

                    ElseIf Zahlungsarten(ZA).Drucker = "Email-Versand" Then

                        ' Mailing needs EmailAktiv. The recipient starts as the customer's email
                        ' and can be edited in FRM_EmailNachrichtEingeben. Line breaks become <br>
                        ' in the message. A recipient without "@", or a send error, falls back to
                        ' the default printer.
                        If My.Settings.EmailAktiv = True Then
                            GlobalEmailEmpfaenger = KundenInfo.Email
                            GlobalEmailBetreff = "Ihre Rechnung " & DruckDaten.Rechnungsnummer.ToString & " vom " & Now.ToString
                            GlobalEmailNachricht = "Anbei Ihre Rechnung Nr. " & DruckDaten.Rechnungsnummer.ToString & vbNewLine & vbNewLine & RTFTexteFuerRechnungen(0) & vbNewLine & vbNewLine & RTFTexteFuerRechnungen(1)
                            FRM_EmailNachrichtEingeben.ShowDialog()
                            GlobalEmailNachricht = Replace(GlobalEmailNachricht, vbNewLine, "<br>")
                            GlobalEmailEmpfaenger = EntferneSonderzeichen(GlobalEmailEmpfaenger)

                            If GlobalEmailEmpfaenger <> "" And InStr(GlobalEmailEmpfaenger, "@") <> 0 Then

                                Dim EmailAdresseCC As String = ""
                                Dim EmailAdresseBCC As String = ""
                                If My.Settings.RechnungCC = True Then EmailAdresseCC = My.Settings.EmailCC
                                If My.Settings.RechnungBCC = True Then EmailAdresseBCC = My.Settings.EmailBCC


                                Emailversand(Report, GlobalEmailEmpfaenger, False, EmailAdresseCC, EmailAdresseBCC, GlobalEmailBetreff, GlobalEmailNachricht, "RechnungNr" & DruckDaten.Rechnungsnummer.ToString)

                                If EmailFehlermeldung <> "" Then
                                    MessageboxSelf(EmailFehlermeldung & vbNewLine & "Die Rechnung wird daher auf dem Standard-Drucker ausgegeben!", "Email-Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Report.PrintDoc(False)
                                End If
                            Else
                                MessageboxSelf("Sie haben keine Email-Adresse angegeben. Die Rechnung wird daher auf dem Standard-Drucker ausgegeben!", "Email-Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Report.PrintDoc(False)
                            End If

                        Else
                            MessageboxSelf("Der Email-Versand wurde noch nicht richtig konfiguriert. Die Rechnung wird daher auf dem Standard-Drucker ausgegeben!", "Email-Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Report.PrintDoc(False)
                        End If

                    Else

                        ' With KeinBelegUnter30 on, a total below 35 paid by a method whose name
                        ' contains "OHNE DRUCK", in any letter case, is not printed. The receipt
                        ' is still built.
                        If My.Settings.KeinBelegUnter30 = True And summeneukunde < 35 And Zahlungsarten(ZA).Bezeichnung.ToUpper.Contains("OHNE DRUCK") = True Then
                            ohne_rechnungsdruck = True
                        Else
                            Report.PrintDoc(False)
                        End If


                    End If

                Else
                    For i = 1 To maxarray
                        If TischArtikelListe(i).Menge <> 0 Then
                            If Platz = -1 Or TischArtikelListe(i).Untertisch = Platz Then
                                TischArtikelListe(i).Bezeichnung = ""
                                TischArtikelListe(i).Artikelnummer = ""
                                TischArtikelListe(i).Menge = 0
                                TischArtikelListe(i).Preis = 0
                                TischArtikelListe(i).Normalpreis = 0
                                TischArtikelListe(i).Steuer = 0
                                TischArtikelListe(i).Zusatztext = ""
                                TischArtikelListe(i).InterneSubID = 0
                                TischArtikelListe(i).InterneID = 0
                                TischArtikelListe(i).Untertisch = 0
                            End If


                        End If
                    Next
                End If


                ' With the billed lines cleared, the remainder is recomputed from slots with any
                ' quantity or price. summe becomes the open amount of the other seats.
                Dim zuvormaxarray As Integer = maxarray


                maxarray = 0
                summe = 0


                For i = 1 To zuvormaxarray
                    If TischArtikelListe(i).Menge <> 0 Or TischArtikelListe(i).Preis <> 0 Then
                        summe += TischArtikelListe(i).Menge * TischArtikelListe(i).Preis
                        maxarray = i
                    End If
                Next

                ' With nothing left, the table file is deleted and the record reset to free.
                ' Otherwise the remaining lines are saved and the table unlocked, and TN is
                ' recorded for re-entry so the next seat can be billed.
                If maxarray = 0 Then
                    LoescheTischFile(TN)

                    Tischliste(TN).BedienerIndex = 0
                    Tischliste(TN).BedienerName = ""
                    Tischliste(TN).Erstellungsdatum = Nothing
                    Tischliste(TN).LetzteAenderung = Now
                    Tischliste(TN).Summe = 0
                    Tischliste(TN).belegt = False
                    Tischliste(TN).Gesperrt = False
                    Tischliste(TN).Ausgabenummer = 0
                    Tischliste(TN).Buchungs_ID = ""
                    Tischliste(TN).GesperrtDurch = ""
                    Tischliste(TN).Kundennummer = ""
                    Tischliste(TN).Kundenname = ""
                    Tischliste(TN).MultiTisch = False

                    SchreibeTischDatenbank(TN)

                Else

                    SpeichereTischInhalt(TN)
                    Tischliste(TN).Summe = summe

                    Tischliste(TN).Gesperrt = False
                    Tischliste(TN).GesperrtDurch = ""

                    SchreibeTischDatenbank(TN)

                    AutomatischerWiedereinstiegTischnummer = TN

                End If

                AnzahlDrucke = 0
                rechnungsnummer = ""

                ' EFSTA_D_TRA is replaced so the next bill cannot take this bill's TID as its
                ' check value.
                EFSTA_D_TRA = New EFSTA_D_TRA_Structure(1) {}

                If ZahlartengleichmitFormularauswahl = True Then Zahlungsarten(ZA).Formular = "Formular- und Druckerauswahl zeigen"

        End If
        Finally
            ' This runs on every exit from the Try, including the early Exit Sub cases and
            ' exceptions, so the form and printer chosen in the dialog apply to this one bill.
            If ZahlartengleichmitFormularauswahl = True Then Zahlungsarten(ZA).Formular = "Formular- und Druckerauswahl zeigen"
        End Try

    End Sub

End Class
