' Settles a table's open order, or one seat of it, for a mobile device. It loads the table into
' the shared TischArtikelListe array, checks the customer card, and changes the rows in place with
' discount, take-away prices and info-item merges. It then books the result: it draws a receipt
' number, can append lines to a hotel sync file, updates customer points and balance, reports the
' receipt through the EFSTA_ settings, and writes item rows to Umsaetze and one row to Rechnungen.
' Settled rows are then copied into DruckDaten for printing or blanked, and the table is deleted
' or saved with what remains. Every early return calls SperreTischNummer with False. KundenInfo is
' changed during the run and written back, with rollback to the values captured before booking on
' the terminal and fiscal error paths. Option Compare Text makes the string comparisons here
' ignore case, such as article numbers and terminal names.
Option Compare Text

Imports System.IO
Imports System.Net.Http
Imports System.Drawing.Printing
Imports DPUruNet
Imports DPUruNet.EventHandlerStatus

Partial Public Class frm_buchen
  Inherits Form

  ''' <summary>
  ''' Returns an empty string when the booking finished and otherwise a message text for the caller.
  ''' Database failures after the retry are thrown instead. Platz = -1 settles every row of table
  ''' TN, and any other value settles only rows whose Untertisch equals it. Prozente is used only
  ''' when the payment type has VariableProzente. OverrideBedienerNummer 0 keeps the table's own
  ''' operator.
  ''' </summary>
  Function AbrechnungPDA(ZA As Integer, TN As Integer, Optional Platz As Integer = -1, Optional Prozente As Double = 0, Optional ZimmerBuchungsnummer As String = "", Optional KundenKartenNummer As String = "", Optional OverrideBedienerNummer As Integer = 0) As String
    Dim RechnungZahlart As String
    Dim gesamt As Double
    Dim SummeSitzplatz As Double

    Dim Kundenaufladung As Double
    Dim Kundenpunkte As Double
    Dim Kundenstempel As Double

    Dim BuchungsString As String
    Dim Bonnummer As Long

    Dim PunkteSumme As Double

    Dim RabattText As String

    ' The optional check runs before any table or customer data is touched, so a refusal there
    ' leaves nothing half booked.
    If My.Settings.Systemzeitpruefung = True Then PruefeSystemzeitUndDatenbank()

    '#### BEGINN DER KARTENZAHLUNG ###
    RabattText = ""
    ' A payment type whose Formular is set to this selection text is replaced by the payment type
    ' at index 3 for the rest of the booking.
    If Zahlungsarten(ZA).Formular = "Formular- und Druckerauswahl zeigen" Then ZA = 3

    ' A number passed by the caller may be either the customer number or the card number of an
    ' active card. The first hit found by the filter is then reloaded by its customer number.
    ' Without a passed number, the customer already linked to the table is loaded.
    If KundenKartenNummer <> "" Then
      ' Single quotes are doubled so that a card number containing one stays inside the SQL string
      ' literal.
      Dim KundenFilter As String = "WHERE Kundennummer = '" & Replace(KundenKartenNummer, "'", "''") & "' or (Kartennummer = '" & Replace(KundenKartenNummer, "'", "''") & "' and KarteAktiv=true)"
      LadeKundenDatenbank("", KundenFilter, "")
      If KundenListe(1).Kundennummer <> "" Then
        Tischliste(TN).Kundennummer = KundenListe(1).Kundennummer
        LadeKundenDatenbank(Tischliste(TN).Kundennummer, "", "")
      Else
        ' This runs before the table is locked further down, so it only releases any lock the
        ' table may already hold.
        SperreTischNummer(TN, False, "")
        Return "Kundenkartendaten nicht korrekt oder existieren nicht!"
      End If
    Else
      If Tischliste(TN).Kundennummer <> "" Then LadeKundenDatenbank(Tischliste(TN).Kundennummer, "", "")
    End If

    ' Card payment needs a customer. The check runs after the lookup above, so a card number that
    ' resolved has already filled Tischliste(TN).Kundennummer.
    If Zahlungsarten(ZA).Unbar = True And Zahlungsarten(ZA).Zahlungsterminal = "Kundenkarte" And Tischliste(TN).Kundennummer = "" Then
      SperreTischNummer(TN, False, "")
      Return "Kundenkartendaten fehlen!"
    End If

    ' These shared fields may still hold values from a previous settlement. They are reset before
    ' the table is locked and loaded.
    Kartendaten = ""
    BarTeilbetrag = 0
    Trinkgeld = 0
    Gegeben = 0
    Rueckgeld = 0
    ' The table is locked before its contents are loaded, and every return below unlocks it again.
    SperreTischNummer(TN, True, "")
    LadeTischInhalt(TN, Tischliste(TN).belegt)
    ' The override changes both index and name on the table record, so the receipt, the database
    ' rows and the hotel export all carry the overriding operator.
    If OverrideBedienerNummer <> 0 Then
      Tischliste(TN).BedienerIndex = OverrideBedienerNummer
      Tischliste(TN).BedienerName = Bediener(OverrideBedienerNummer).Name
    End If

    Dim SummeKundenKartenBetragFrei As Double
    Dim SummeMitGutschein As Double

    ' SUmmen im Array berechnen ...
    gesamt = 0
    SummeMitGutschein = 0
    Dim LetzterIndex As Integer = 0
    ' Scans all 1000 slots once. gesamt covers every filled row of the table, and LetzterIndex
    ' ends at the highest filled slot, so every later loop stops there. SummeMitGutschein counts
    ' only rows of the chosen seat, or all rows when Platz is -1.
    For im = 1 To 1000
      If TischArtikelListe(im).Menge <> 0 And TischArtikelListe(im).Artikelnummer <> "" Then
        gesamt += TischArtikelListe(im).Menge * TischArtikelListe(im).Preis
        LetzterIndex = im
      End If
      If Platz = -1 Or TischArtikelListe(im).Untertisch = Platz Then SummeMitGutschein += TischArtikelListe(im).Menge * TischArtikelListe(im).Preis
    Next

    'Den Zahlbetrag abzugleich der Kartendeckung prüfen.
    'Wenn nicht genügend vorhanden ist, dann Abbruch

    If Zahlungsarten(ZA).Zahlungsterminal = "Kundenkarte" And (KundenInfo.KarteAktiv = False Or (KundenInfo.Kredit = False And KundenInfo.Debit = False)) Then
      SperreTischNummer(TN, False, "")
      Close()
      Return "Dieser Kunde ist nicht für die Bezahlung mit Kundenkarte berechtigt!"
    End If

    If Zahlungsarten(ZA).Zahlungsterminal = "Kundenkarte" And KundenInfo.KarteAktiv = True Then
      If KundenInfo.Debit = True Then
        ' Debit needs a balance that covers the table total. For example, a balance of 20.00
        ' against a table sum of 25.00 gives -5.00 and is refused.
        If KundenInfo.Kontostand - Tischliste(TN).Summe < 0 Then
          SperreTischNummer(TN, False, "")
          Close()
          Return "Kundenkontostand von " & FormatNumber(KundenInfo.Kontostand, 2) & " reicht nicht aus um die Konsumation zu bezahlen! Bitte an der Kasse aufladen!"
        End If
      End If
      If KundenInfo.Kredit = True Then
        ' Credit allows the balance to fall to minus the credit line. With a balance of 20.00, a
        ' credit line of 50.00 and a sum of 80.00, the result is -60.00, which is below -50.00, so
        ' the booking is refused and 70.00 is reported as the remaining credit.
        If KundenInfo.Kontostand - Tischliste(TN).Summe < (KundenInfo.Kredithoehe * -1) Then
          SperreTischNummer(TN, False, "")
          Close()
          Return "Restkredit von " & FormatNumber(KundenInfo.Kontostand + KundenInfo.Kredithoehe, 2) & " reicht nicht aus um die Konsumation zu bezahlen! Bitte an der Kasse aufladen!"
        End If
      End If
    End If
    Kundenaufladung = 0
    Kundenpunkte = 0
    Kundenstempel = 0
    ' These values are captured before any top-up or points change, so the terminal path and the
    ' fiscal error path can restore the customer record.
    Dim KontostandVorher = KundenInfo.Kontostand
    Dim PunktestandVorher = KundenInfo.Punktestand

    ' Card top-up rows (KKSUM) raise the balance right away by quantity times price. Points rows
    ' (KKPUNKT) add their value to Kundenpunkte and their quantity to Kundenstempel, and both
    ' figures are used in the points calculation after the receipt number.
    If KundenInfo.Kundennummer <> "" And KundenInfo.KarteAktiv = True Then
      'Kundenkarten Punkteabzug ermitteln, damit im Bon der Punkteabzug her geht (lokal gesehen)
      For im = 1 To LetzterIndex
        If TischArtikelListe(im).Menge <> 0 And TischArtikelListe(im).Artikelnummer = "KKSUM" Then
          Kundenaufladung += TischArtikelListe(im).Menge * TischArtikelListe(im).Preis
        ElseIf TischArtikelListe(im).Menge <> 0 And TischArtikelListe(im).Artikelnummer = "KKPUNKT" Then
          Kundenpunkte += TischArtikelListe(im).Menge * TischArtikelListe(im).Preis
          Kundenstempel += TischArtikelListe(im).Menge
        End If
      Next

      'Kunde in der Datenbank aktualisieren
      KundenInfo.Kontostand += Kundenaufladung

      AktualisiereKundeInDatenbank(KundenInfo.Kundennummer)
    Else
      'DAs Feature der Kundenaufladung darf nur bei aktiver Kundenkarte eingesetzt werden
      Dim Aufladung As Boolean
      Aufladung = False
      ' Without an active card, a table holding any top-up or points row with non-zero quantity is
      ' refused, so card credit can't be sold to nobody.
      For im = 1 To LetzterIndex
        If TischArtikelListe(im).Menge <> 0 And TischArtikelListe(im).Artikelnummer = "KKSUM" Then
          Aufladung = True
        End If
        If TischArtikelListe(im).Menge <> 0 And TischArtikelListe(im).Artikelnummer = "KKPUNKT" Then
          Aufladung = True
        End If
      Next
      If Aufladung = True Then
        SperreTischNummer(TN, False, "")
        Close()
        Return "Keine Kundenkarte angegeben!"
      End If
    End If

    ' The payment type's fixed percentage applies unless the type allows a variable one. In that
    ' case the caller's Prozente replaces it, including a value of 0.
    Prozentabzug = Zahlungsarten(ZA).Prozentabzug
    If Zahlungsarten(ZA).VariableProzente = True Then
      Prozentabzug = Prozente
    End If

    SummeKundenKartenBetragFrei = 0
    Dim TestModus As Boolean = False
    RabattText = ""
    ' Each row of the settled seat gets its price reduced in place, so every later step, including
    ' the database rows and the print data, sees the reduced price. For example, 4.00 at 10
    ' percent becomes 4.00 / 100 * 90 = 3.60. Vouchers and articles flagged KeinRabatt keep their
    ' price but still count in the new total.
    If Prozentabzug <> 0 Then
      'Wenn Rabatt aktiv ist, wird der Einzelrabatt gerechnet !!!!
      RabattText = " (" & Prozentabzug.ToString & "%)"
      For im = 1 To LetzterIndex
        If Platz = -1 Or TischArtikelListe(im).Untertisch = Platz Then
          If TischArtikelListe(im).Menge <> 0 Then
            TestModus = False
            ' Finds the article's KeinRabatt flag by a linear search of the loaded catalogue. A
            ' row whose article isn't found is treated as discountable.
            For zz = 1 To MaxArtikelAnzahlLoaded
              If Artikelliste(zz).Artikelnummer = TischArtikelListe(im).Artikelnummer Then
                TestModus = Artikelliste(zz).KeinRabatt
                Exit For
              End If
            Next
            If TischArtikelListe(im).Gutschein = False And TestModus = False Then TischArtikelListe(im).Preis = TischArtikelListe(im).Preis / 100 * (100 - Prozentabzug)
            SummeKundenKartenBetragFrei += (TischArtikelListe(im).Preis * TischArtikelListe(im).Menge)
          End If
        End If
      Next
      'Prozente wurden aktiviert, daher zieht man den Prozentabschlag ab
      gesamt = SummeKundenKartenBetragFrei
      SummeMitGutschein = SummeKundenKartenBetragFrei
    End If

    ' This runs after the discount. An article with a Preis6 replaces the already discounted price
    ' with Preis6. With KeinAHPreis only the tax changes. With Preis6 = 0, price and tax stay as
    ' they are. Rows whose article is not in Artikelliste keep price and tax and still count.
    If Zahlungsarten(ZA).AusserHaus = True Then
      'Wenn die Zahlungsart -außer Haus- aktiv ist, wird der Preis 6 (Ausser Haus) gerechnet !!!!
      Dim SummeAHBetragFrei As Double
      SummeAHBetragFrei = 0
      For im = 1 To LetzterIndex
        If Platz = -1 Or TischArtikelListe(im).Untertisch = Platz Then
          If TischArtikelListe(im).Menge <> 0 Then
            For zz = 1 To MaxArtikelAnzahlLoaded
              If Artikelliste(zz).Artikelnummer = TischArtikelListe(im).Artikelnummer Then
                If Artikelliste(zz).Preis6 <> 0 Then
                  If Artikelliste(zz).KeinAHPreis = True Then
                    TischArtikelListe(im).Steuer = Artikelliste(zz).Steuer6
                  Else
                    TischArtikelListe(im).Preis = Artikelliste(zz).Preis6
                    TischArtikelListe(im).Steuer = Artikelliste(zz).Steuer6
                  End If
                End If
              End If
            Next
            ' Each settled row counts once, whether or not its article was found or changed, so
            ' the new totals cover the whole seat.
            SummeAHBetragFrei += (TischArtikelListe(im).Preis * TischArtikelListe(im).Menge)
          End If
        End If
      Next
      gesamt = SummeAHBetragFrei
      SummeMitGutschein = SummeAHBetragFrei
    End If

    ' WENN UNBAR
    If Zahlungsarten(ZA).Unbar = True And Zahlungsarten(ZA).AufZimmer = False Then
      'Ab hier ist die Summe gefunden. Jetzt Zahlartenabhängige Dinge bearbeiten.
      BarTeilbetrag = 0
      ' SummeTransfer takes the seat total after discount and take-away pricing.
      SummeTransfer = SummeMitGutschein

      If Zahlungsarten(ZA).Zahlungsterminal = "Kundenkarte" Then
        'Logik Guthabenaufbuchung: Kundenkarte (altes Konto) - Summe = neues Konto
        'Logik Kreditabzug: Kundenkarte (altes Konto) - Summe = neues Konto
        If (KundenInfo.Debit = True And SummeMitGutschein > KundenInfo.Kontostand) Or (KundenInfo.Kredit = True And SummeMitGutschein > (KundenInfo.Kontostand + KundenInfo.Kredithoehe)) Then
          Dim ErlaubtesMaxLimit As Double
          ErlaubtesMaxLimit = KundenInfo.Kontostand
          If KundenInfo.Kredit = True Then ErlaubtesMaxLimit = KundenInfo.Kontostand + KundenInfo.Kredithoehe

          If KundenInfo.Debit = True Then GlobalSummeKundenkarte = KundenInfo.Kontostand
          If KundenInfo.Kredit = True Then GlobalSummeKundenkarte = KundenInfo.Kontostand + KundenInfo.Kredithoehe
        End If
      End If

      ' An empty terminal name counts like "keine Anbindung". Any terminal name not listed here
      ' falls through without a card deduction.
      Select Case Zahlungsarten(ZA).Zahlungsterminal
        Case "keine Anbindung", ""
          Kartendaten = ""
        Case "ZVT-Protokoll", "CCV", "HOBEX"
          ' External terminals are refused on this path. A top-up already written to the customer
          ' record is undone first, so the card balance does not grow without payment.
          If Kundenaufladung <> 0 Then
            KundenInfo.Kontostand = KontostandVorher
            AktualisiereKundeInDatenbank(KundenInfo.Kundennummer)
          End If
          SperreTischNummer(TN, False, "")
          Return "Terminal-Zahlungen nur an der Kasse möglich"
        Case "Kundenkarte"
          ' The card is charged the seat total minus any cash part. A top-up row is part of that
          ' total, so its amount is added above and then charged here.
          KundenInfo.Kontostand = KundenInfo.Kontostand - (SummeMitGutschein - BarTeilbetrag)
          AktualisiereKundeInDatenbank(KundenInfo.Kundennummer)
          Kartendaten = ""
      End Select
    End If

    'Wenn ModulInfoArtikelAddieren aktiv ist, dann könnnen weitere Guthabenartikel zu Info-Artikeln hinzugerechnet werden. Der Rest des Guthabens kann für einen anderen Info-Artikel berücksichtigt werden.
    '    Nur wenn die mengen übereinstimmen, können die Artikel miteinander verglichen werden!
    If My.Settings.InfoArtikelAddieren = True Then
      'Alle weiteren Artikel durchsuchen auf die selbe ID. In dem Fall wird der Preis vom 2. Artikel auf den 1. Artikel aufaddiert
      For im = 1 To LetzterIndex
        For im2 = 1 To LetzterIndex
          ' Merges an info item into its main item: a row im takes the price of any row im2 whose
          ' InterneSubID equals im's InterneID with the same tax and seat, and the seat must equal
          ' Platz unless Platz is -1. The line total is kept. Same quantity: main 2 x 5.00 plus sub 2 x 1.50 becomes
          ' 2 x 6.50 and 0. Opposite quantity: 2 x 5.00 plus -2 x 1.50 becomes 2 x 3.50. The sums
          ' above are already taken, so they do not change.
          If TischArtikelListe(im).InterneID = TischArtikelListe(im2).InterneSubID And TischArtikelListe(im).Steuer = TischArtikelListe(im2).Steuer And TischArtikelListe(im).Untertisch = TischArtikelListe(im2).Untertisch And (Platz = -1 Or TischArtikelListe(im).Untertisch = Platz) Then
            If TischArtikelListe(im).Menge = TischArtikelListe(im2).Menge Then
              TischArtikelListe(im).Preis += TischArtikelListe(im2).Preis
              TischArtikelListe(im2).Preis = 0
            ElseIf TischArtikelListe(im).Menge = (TischArtikelListe(im2).Menge * -1) Then
              TischArtikelListe(im).Preis += (TischArtikelListe(im2).Preis * -1)
              TischArtikelListe(im2).Preis = 0
            End If
          End If
        Next
      Next
    End If

    ' ### Bonnummer anlegen und hochzählen
    ' ### Bon in die Datenbank speichern
    Bonnummer = 0


    ' The room fields are cleared first, so print data from an earlier booking can't carry a room
    ' onto this receipt.
    DruckDaten.Zimmernummer = ""
    DruckDaten.ZimmerGast = ""
    DruckDaten.ZimmerBuchungsNummer = ""


    If Zahlungsarten(ZA).AufZimmer = True Then
      DruckDaten.ZimmerBuchungsNummer = ZimmerBuchungsnummer
      ' Looks up the room by booking number among the first 1000 entries, and the first match
      ' wins. With no match, the room number stays empty and no room text is added to the payment
      ' note later.
      For hh = 1 To 1000
        If Zimmer(hh).Buchungsnummer = ZimmerBuchungsnummer Then
          DruckDaten.Zimmernummer = Zimmer(hh).Zimmernummer
          DruckDaten.ZimmerGast = Zimmer(hh).Gastname
          Exit For
        End If
      Next
    End If


    ' Falls AufZimmer aktiv ist, werden die Positionen an die Hotelsoftware übergeben
    If Zahlungsarten(ZA).AufZimmer = True And My.Settings.Hotelsoftwareanbindung = True Then
      ' On the hotel path the receipt number is drawn before the export, because every exported
      ' line carries it. The check after this block then skips drawing a second number.
      Bonnummer = GetNextRechNr()
      DruckDaten.Rechnungsnummer = Bonnummer
      Dim FilePath As String = IO.Path.Combine(My.Settings.HotelsoftwareSyncPfad, "HS3CASH.IN")
      ' The file is opened in append mode, so lines from earlier bookings stay until the hotel
      ' side takes them. Each settled row becomes one line of quoted, semicolon-separated fields:
      ' booking number, receipt number, date, time, quantity, article number, name, tax, unit
      ' price, line total, currency, operator index and operator name.
      Using outputFile As New StreamWriter(FilePath, True)
        For zz = 1 To LetzterIndex
          If TischArtikelListe(zz).Menge <> 0 And (Platz = -1 Or TischArtikelListe(zz).Untertisch = Platz) Then
            outputFile.WriteLine("""" & DruckDaten.ZimmerBuchungsNummer & """;""" & DruckDaten.Rechnungsnummer & """;""" & Now.ToString("dd.MM.yyyy") & """;""" & Now.ToString("HH:mm") & """;""" & TischArtikelListe(zz).Menge.ToString & """;""" & TischArtikelListe(zz).Artikelnummer & """;""" & TischArtikelListe(zz).Bezeichnung & """;""" & TischArtikelListe(zz).Steuer.ToString & """;""" & TischArtikelListe(zz).Preis.ToString("#0.00") & """;""" & (TischArtikelListe(zz).Menge * TischArtikelListe(zz).Preis).ToString("#0.00") & """;""" & My.Settings.Waehrungskuerzel & """;""" & Tischliste(TN).BedienerIndex.ToString & """;""" & Tischliste(TN).BedienerName & """")
          End If
        Next
      End Using
    End If
    If Bonnummer = 0 Then
      Bonnummer = GetNextRechNr()
      DruckDaten.Rechnungsnummer = Bonnummer
    End If

    'Punkteabzug verrechnen
    PunkteSumme = 0
    ' Points are earned on the amount paid without top-ups and without the value of points rows,
    ' plus one stamp per points-row unit. For example, a total of 30.00 with a 10.00 top-up, no
    ' points rows and one point per 5.00 gives (30 - 10 - 0) / 5 = 4 points.
    If KundenInfo.Kundennummer <> "" Then
      If KundenInfo.PunkteSystemAktiv = True And KundenInfo.EinPunktProXEuro <> 0 Then
        PunkteSumme = ((SummeMitGutschein - Kundenaufladung) - Kundenpunkte) / KundenInfo.EinPunktProXEuro + Kundenstempel
        ' CInt rounds half to even, so 4.5 points becomes 4 and 5.5 becomes 6.
        If My.Settings.GanzZahligePunkte = True Then PunkteSumme = CInt(PunkteSumme)
        KundenInfo.Punktestand += PunkteSumme
      End If

      ' The customer is written back even when the points system is off, which also saves the card
      ' deduction made above.
      AktualisiereKundeInDatenbank(Tischliste(TN).Kundennummer)
    End If

    ' #### Rechnungseintrag in die Datenbank vornehmen



    ' ##### EFSTA
    Dim EFSTA_esrMesgErr As String
    EFSTA_esrMesgErr = ""

    Dim EFSTA_BruttoA As Double
    Dim EFSTA_BruttoB As Double
    Dim EFSTA_BruttoC As Double
    Dim EFSTA_BruttoD As Double
    Dim EFSTA_SteuerA As Double
    Dim EFSTA_SteuerB As Double
    Dim EFSTA_SteuerC As Double
    Dim EFSTA_SteuerD As Double
    Dim EFSTA_NettoA As Double
    Dim EFSTA_NettoB As Double
    Dim EFSTA_NettoC As Double
    Dim EFSTA_NettoD As Double
    EFSTA_BruttoA = 0
    EFSTA_BruttoB = 0
    EFSTA_BruttoC = 0
    EFSTA_BruttoD = 0

    'Bruttosummen pro Steuergruppe
    For im = 1 To LetzterIndex
      If TischArtikelListe(im).Menge <> 0 Then
        If Platz = -1 Or TischArtikelListe(im).Untertisch = Platz Then    ' Alle Artikel pro Platz addieren, oder alle Artikel
          If TischArtikelListe(im).Steuer = Steuersatz(1) Then
            EFSTA_BruttoB += (TischArtikelListe(im).Menge * TischArtikelListe(im).Preis)
          ElseIf TischArtikelListe(im).Steuer = Steuersatz(2) Then
            EFSTA_BruttoA += (TischArtikelListe(im).Menge * TischArtikelListe(im).Preis)
          ElseIf TischArtikelListe(im).Steuer = Steuersatz(3) Then
            EFSTA_BruttoD += (TischArtikelListe(im).Menge * TischArtikelListe(im).Preis)
          ElseIf TischArtikelListe(im).Steuer = Steuersatz(4) Then
            EFSTA_BruttoC += (TischArtikelListe(im).Menge * TischArtikelListe(im).Preis)
          End If
        End If
      End If
    Next

    'berechnen der Steuerbeträge
    EFSTA_SteuerA = EFSTA_BruttoA / (100 + Steuersatz(2)) * Steuersatz(2)
    EFSTA_SteuerB = EFSTA_BruttoB / (100 + Steuersatz(1)) * Steuersatz(1)
    EFSTA_SteuerC = EFSTA_BruttoC / (100 + Steuersatz(4)) * Steuersatz(4)
    EFSTA_SteuerD = EFSTA_BruttoD / (100 + Steuersatz(3)) * Steuersatz(3)

    'ab hier netto Umrechnung
    EFSTA_NettoA = EFSTA_BruttoA - EFSTA_SteuerA
    EFSTA_NettoB = EFSTA_BruttoB - EFSTA_SteuerB
    EFSTA_NettoC = EFSTA_BruttoC - EFSTA_SteuerC
    EFSTA_NettoD = EFSTA_BruttoD - EFSTA_SteuerD

    ' This path builds the receipt as one markup string. Amounts are formatted with "f" to two
    ' decimals, and a decimal comma is swapped for a dot. Groups with a zero gross amount are left
    ' out.
    If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 0 Then
      Dim EFSTA_esrString As String = ""
      Dim EFSTA_transaktionsbeginn As String = "'" & Format(Now, "yyyy-MM-ddTHH:mm:ss") & "'"
      EFSTA_esrString = "<Tra><ESR D=" & EFSTA_transaktionsbeginn & " TT='" & My.Settings.EFSTA_Kassennummer & "' TN='" & Bonnummer.ToString & "' T='" & Replace(Format(SummeMitGutschein, "f"), ",", ".") & "'><TaxA>"

      If EFSTA_BruttoA <> 0 Then EFSTA_esrString &= "<Tax TaxG='A' Prc='" & Steuersatz(2).ToString & "' Net='" & Replace(Format(EFSTA_NettoA, "f"), ",", ".") & "' TAmt='" & Replace(Format(EFSTA_SteuerA, "f"), ",", ".") & "' Amt='" & Replace(Format(EFSTA_BruttoA, "f"), ",", ".") & "'/>"
      If EFSTA_BruttoB <> 0 Then EFSTA_esrString &= "<Tax TaxG='B' Prc='" & Steuersatz(1).ToString & "' Net='" & Replace(Format(EFSTA_NettoB, "f"), ",", ".") & "' TAmt='" & Replace(Format(EFSTA_SteuerB, "f"), ",", ".") & "' Amt='" & Replace(Format(EFSTA_BruttoB, "f"), ",", ".") & "'/>"
      If EFSTA_BruttoC <> 0 Then EFSTA_esrString &= "<Tax TaxG='C' Prc='" & Steuersatz(4).ToString & "' Net='" & Replace(Format(EFSTA_NettoC, "f"), ",", ".") & "' TAmt='" & Replace(Format(EFSTA_SteuerC, "f"), ",", ".") & "' Amt='" & Replace(Format(EFSTA_BruttoC, "f"), ",", ".") & "'/>"
      ' Group D is also written when the receipt total is zero, so a zero receipt still carries
      ' one tax entry.
      If EFSTA_BruttoD <> 0 Or SummeMitGutschein = 0 Then EFSTA_esrString &= "<Tax TaxG='D' Prc='" & Steuersatz(3).ToString & "' Net='" & Replace(Format(EFSTA_NettoD, "f"), ",", ".") & "' TAmt='" & Replace(Format(EFSTA_SteuerD, "f"), ",", ".") & "' Amt='" & Replace(Format(EFSTA_BruttoD, "f"), ",", ".") & "'/>"

      'Abschluss ESR
      EFSTA_esrString &= "</TaxA></ESR></Tra>"

      ' The receipt number is stored in the shared field before sending, so the send routine can
      ' attach it to the transaction.
      EFSTA_Rechnungsnummer = Bonnummer.ToString
      'Starte die Transaktion für die Ust. ESR/BON/RECHNUNG
      EFSTA_esrMesgErr = SendEFSTA_V2(EFSTA_esrString)
    ElseIf My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then
      'Überprüfung, ob der Tag mehr als 2 Jahre zurück liegt - dann nicht mehr verwenden.
      If Tischliste(TN).Erstellungsdatum < Now.AddYears(-2) Then Tischliste(TN).Erstellungsdatum = Nothing

      'EFSTA DEUTSCHLAND
      '########## EFSTA DE V2 ######################
      ReDim MDL_EFSTADE.EFSTA_D_ESR(1)
      ' The transaction total is the sum of the four group gross amounts, so rows with a tax rate
      ' outside the four groups are not included.
      MDL_EFSTADE.EFSTA_D_ESR(1).T = EFSTA_BruttoA + EFSTA_BruttoB + EFSTA_BruttoC + EFSTA_BruttoD
      MDL_EFSTADE.EFSTA_D_ESR(1).DT = ""
      MDL_EFSTADE.EFSTA_D_ESR(1).DN = "" ' GlobalMobileID wird in Rechnungen unter Kassenstation abgehandelt
      MDL_EFSTADE.EFSTA_D_ESR(1).Opr = Tischliste(TN).BedienerIndex
      MDL_EFSTADE.EFSTA_D_ESR(1).OprN = Tischliste(TN).BedienerName
      MDL_EFSTADE.EFSTA_D_ESR(1).TP = TN.ToString
      MDL_EFSTADE.EFSTA_D_ESR(1).NFS = "" ' Nur bei Nullsumme nötig! Sofern es doch noch verwendet wird immer noch als Pflichtfeld --> ""
      MDL_EFSTADE.EFSTA_D_ESR(1).D = Tischliste(TN).Erstellungsdatum
      MDL_EFSTADE.EFSTA_D_ESR(1).D0 = Tischliste(TN).Erstellungsdatum
      MDL_EFSTADE.EFSTA_D_ESR(1).TID = ""
      ' Positions are indexed by the table row number, so the array can have gaps for rows from
      ' other seats. PN repeats that row number. This loop runs to MaxArtikelAufTischEver instead
      ' of LetzterIndex and selects rows by a non-empty name.
      ReDim MDL_EFSTADE.EFSTA_D_PosA(MaxArtikelAufTischEver)
      For im = 1 To MaxArtikelAufTischEver
        If TischArtikelListe(im).Bezeichnung <> "" And (Platz = -1 Or TischArtikelListe(im).Untertisch = Platz) Then
          If TischArtikelListe(im).Gutschein = True Then
            MDL_EFSTADE.EFSTA_D_PosA(im).PTY = "Vou"
            MDL_EFSTADE.EFSTA_D_PosA(im).VouID = "siehe DSC"
          Else
            MDL_EFSTADE.EFSTA_D_PosA(im).PTY = ""
            MDL_EFSTADE.EFSTA_D_PosA(im).VouID = ""
          End If
          MDL_EFSTADE.EFSTA_D_PosA(im).PN = im
          MDL_EFSTADE.EFSTA_D_PosA(im).Dsc = EntferneSonderzeichen(TischArtikelListe(im).Bezeichnung)
          ' The first matching Case wins. Both Steuersatz(3) and Steuersatz(4) map to group "E",
          ' and any other rate maps to "G".
          Select Case TischArtikelListe(im).Steuer
            Case Steuersatz(2)
              MDL_EFSTADE.EFSTA_D_PosA(im).TaxG = "A"
            Case Steuersatz(1)
              MDL_EFSTADE.EFSTA_D_PosA(im).TaxG = "B"
            Case Steuersatz(3)
              MDL_EFSTADE.EFSTA_D_PosA(im).TaxG = "E"
            Case Steuersatz(4)
              MDL_EFSTADE.EFSTA_D_PosA(im).TaxG = "E"
            Case Else
              MDL_EFSTADE.EFSTA_D_PosA(im).TaxG = "G"
          End Select
          MDL_EFSTADE.EFSTA_D_PosA(im).Amt = (TischArtikelListe(im).Preis * TischArtikelListe(im).Menge)
          MDL_EFSTADE.EFSTA_D_PosA(im).Qty = TischArtikelListe(im).Menge
          MDL_EFSTADE.EFSTA_D_PosA(im).QtyU = ""
          MDL_EFSTADE.EFSTA_D_PosA(im).Pri = TischArtikelListe(im).Preis
          MDL_EFSTADE.EFSTA_D_PosA(im).INU = ""
          MDL_EFSTADE.EFSTA_D_PosA(im).ID = ""
          MDL_EFSTADE.EFSTA_D_PosA(im).Cat = TischArtikelListe(im).Artikelgruppe
          MDL_EFSTADE.EFSTA_D_PosA(im).CatN = ""
          ' Take-away payment types mark each position as not in-house with "0".
          If Zahlungsarten(ZA).AusserHaus = True Then
            MDL_EFSTADE.EFSTA_D_PosA(im).Inhouse = "0"
          Else
            MDL_EFSTADE.EFSTA_D_PosA(im).Inhouse = "1"
          End If
        End If
      Next


      'Customer Infos
      ReDim MDL_EFSTADE.EFSTA_D_Ctm(1)
      ' A customer entry is filled when the table has a name or a number. Otherwise every field is
      ' set to an empty string, so the record is still complete.
      If Tischliste(TN).Kundenname <> "" Or Tischliste(TN).Kundennummer <> "" Then
        MDL_EFSTADE.EFSTA_D_Ctm(1).CN = Tischliste(TN).Kundennummer
        MDL_EFSTADE.EFSTA_D_Ctm(1).Cat = "Kunde"
        MDL_EFSTADE.EFSTA_D_Ctm(1).Nam = Tischliste(TN).Kundenname
        MDL_EFSTADE.EFSTA_D_Ctm(1).Nam2 = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).Adr = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).Adr2 = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).Zip = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).City = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).Ctry = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).TaxId = ""
      Else
        MDL_EFSTADE.EFSTA_D_Ctm(1).CN = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).Cat = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).Nam = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).Nam2 = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).Adr = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).Adr2 = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).Zip = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).City = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).Ctry = ""
        MDL_EFSTADE.EFSTA_D_Ctm(1).TaxId = ""
      End If


      'Payment Infos
      ReDim MDL_EFSTADE.EFSTA_D_PayA(2)
      ' The main payment covers the total minus any cash part. A second payment entry is filled
      ' only when there is a cash part.
      MDL_EFSTADE.EFSTA_D_PayA(1).Dsc = Zahlungsarten(ZA).Bezeichnung
      MDL_EFSTADE.EFSTA_D_PayA(1).Amt = EFSTA_BruttoA + EFSTA_BruttoB + EFSTA_BruttoC + EFSTA_BruttoD - BarTeilbetrag
      MDL_EFSTADE.EFSTA_D_PayA(1).UID = ""
      Select Case Zahlungsarten(ZA).Unbar
        Case False
          MDL_EFSTADE.EFSTA_D_PayA(1).PayG = "0"
        Case True
          MDL_EFSTADE.EFSTA_D_PayA(1).PayG = "1"
      End Select
      MDL_EFSTADE.EFSTA_D_PayA(1).CC = "" ' nur bei VISA und AMEX
      MDL_EFSTADE.EFSTA_D_PayA(1).FAmt = 0

      If BarTeilbetrag <> 0 Then
        MDL_EFSTADE.EFSTA_D_PayA(2).Dsc = "Teilzahlung Bar"
        MDL_EFSTADE.EFSTA_D_PayA(2).Amt = BarTeilbetrag
        MDL_EFSTADE.EFSTA_D_PayA(2).UID = ""
        MDL_EFSTADE.EFSTA_D_PayA(2).PayG = "0"
        MDL_EFSTADE.EFSTA_D_PayA(2).CC = ""
        MDL_EFSTADE.EFSTA_D_PayA(2).FAmt = 0
      End If

      SendeRechnung_EFSTAD()
      ' A non-empty user message after sending is written to the error log with warning, message
      ' and error code. The booking continues on this path.
      If EFSTA_D_TRA(1).UserMessage <> "" Then
        Dim EFSTA_Error_Info As String = ""
        If EFSTA_D_TRA(1).Warning.Contains("#TSE_NF") = True Or EFSTA_D_TRA(1).Warning.Contains("UNLOADED") = True Then EFSTA_Error_Info = "Vermutlicher Fehler: USB TSE ist nicht angesteckt oder wird nicht erkannt. 1. Lösung: USB TSE anstecken und Software nach 1 Minute neu starten. 2. Lösung: Computer neu starten."
        If EFSTA_D_TRA(1).Warning.Contains("OPENING") = True Or EFSTA_D_TRA(1).Warning.Contains("OFFLINE") = True Or EFSTA_D_TRA(1).Warning.Contains("CONNREFUSED") = True Or EFSTA_D_TRA(1).Warning.Contains("#TSE_DN_11") = True Then EFSTA_Error_Info = "Vermutlicher Fehler: USB TSE wird gerade initialisiert (nach dem neu Anstecken) oder der PC wurde erst kürzlich hochgefahren. Lösung: Warten Sie 30 Sekunden und starten danach die Software neu."
        ErrorLog("TSE ausgefallen (PDA): " & EFSTA_D_TRA(1).Warning & " | " & EFSTA_D_TRA(1).UserMessage & " | " & EFSTA_D_TRA(1).ErrorCode, False)
      End If

      ' Slot 10 of the returned transaction tags receives the table's first-order time, which may
      ' have been cleared above when it was more than two years old.
      EFSTA_D_TRA(1).Tag_Label(10) = "Erstbestellung:"
      EFSTA_D_TRA(1).Tag_Value(10) = Tischliste(TN).Erstellungsdatum.ToString
    End If



    ' Only the Land 0 path sets this value. On "Error" the customer record is restored, the table
    ' is unlocked and an error text is returned, with nothing booked.
    If EFSTA_esrMesgErr = "Error" Then
      MessageboxSelf("Ein Problem bei der Verbindung zum EFSTA Fiskaldienst ist aufgetreten. Bitte starten Sie TorleVia FlexX erneut!", "EFSTA-Zugriffsproblem", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      If KundenInfo.Kundennummer <> "" Then
        KundenInfo.Kontostand = KontostandVorher
        KundenInfo.Punktestand = PunktestandVorher
        AktualisiereKundeInDatenbank(KundenInfo.Kundennummer)
      End If
      ' The lock is released before returning, so the table can be settled again once the fiscal
      ' service is reachable.
      SperreTischNummer(TN, False, "")
      ErrorLog("EFSTA Verbindung unterbrochen - PDA Sync", False)
      Return "EFSTA Verbindung unterbrochen"
    End If


    ' One timestamp is shared by every Umsaetze row, the Rechnungen row and the print data, so all
    ' records of this receipt match.
    Dim TempZeit As Date
    TempZeit = Now

    ' Den Bon in die Datenbank speichern
    Dim Datenbankspeicher As OleDb.OleDbConnection
    ' The Jet database file Umsaetze.bfp in the data directory is opened with the stored password,
    ' and one connection serves all inserts below.
    Datenbankspeicher = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Umsaetze.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
    Dim Speichercommand As New OleDb.OleDbCommand

    ' A failed open shows a busy message, waits, and tries once more. A second failure is not
    ' caught here and ends the booking with an exception.
    Try
      Datenbankspeicher.Open()
    Catch
      MsgBox("11 - Datenbank beschäftigt. Bitte klicken Sie auf 'OK' um fortzufahren!", MsgBoxStyle.Information, "Datenbank beschäftigt")
      Warte(2)
      Datenbankspeicher.Open()
    End Try

    Dim z As Integer
    z = 3  'Nach der Ausgabe-Nummer und der Tischnummer kommen die Bon-Nummer und der Zahltyp
    RechnungZahlart = ""
    'Spaltenrechnung
    Dim SummeA, SummeB, SummeC, SummeD As Double
    SummeA = 0
    SummeB = 0
    SummeC = 0
    SummeD = 0
    Dim SummeEinkaufspreis As Double
    Dim SummeNormalpreis As Double
    Dim NormalpreisNetto As Double
    SummeEinkaufspreis = 0
    SummeNormalpreis = 0
    NormalpreisNetto = 0

    For im = 1 To LetzterIndex
      If TischArtikelListe(im).Menge <> 0 Then
        ' Nothing values are replaced before the SQL string is built. Artikelgruppe.ToString would
        ' fail on Nothing, and the empty-string default keeps the name concatenation well formed.
        If TischArtikelListe(im).Zusatztext Is Nothing Then TischArtikelListe(im).Zusatztext = ""
        If TischArtikelListe(im).Artikelgruppe Is Nothing Then TischArtikelListe(im).Artikelgruppe = "unbekannt"
        If Platz = -1 Or TischArtikelListe(im).Untertisch = Platz Then
          SummeEinkaufspreis += (TischArtikelListe(im).Einkaufspreis * TischArtikelListe(im).Menge)
          SummeNormalpreis += (TischArtikelListe(im).Normalpreis * TischArtikelListe(im).Menge)
          ' Net normal price per row. For example, a normal price of 11.90 at a rate of 19 with
          ' quantity 2 gives 11.90 / 119 * 100 * 2 = 20.00.
          NormalpreisNetto += (TischArtikelListe(im).Normalpreis / (100 + TischArtikelListe(im).Steuer) * 100 * TischArtikelListe(im).Menge)
          Select Case TischArtikelListe(im).Steuer
            Case Steuersatz(1) : SummeA += (TischArtikelListe(im).Menge * TischArtikelListe(im).Preis)
            Case Steuersatz(2) : SummeB += (TischArtikelListe(im).Menge * TischArtikelListe(im).Preis)
            Case Steuersatz(3) : SummeC += (TischArtikelListe(im).Menge * TischArtikelListe(im).Preis)
            Case Steuersatz(4) : SummeD += (TischArtikelListe(im).Menge * TischArtikelListe(im).Preis)
          End Select

          ' One sales row per settled item. Name and extra text are joined, trimmed and cut to 255
          ' characters, and single quotes in text fields are doubled.
          BuchungsString = "INSERT INTO Umsaetze (Datum, Rechnungsnummer, Buchungsnummer, Tisch, BedienerNummer, PLU, Menge, Bezeichnung, Einkaufspreis, Normalpreis, Verkaufspreis, Steuer, Artikelgruppe) " &
                           "values ('" & TempZeit.ToString & "','" & DruckDaten.Rechnungsnummer.ToString & "','" & Tischliste(TN).Buchungs_ID & "','" & TN.ToString & "','" & Tischliste(TN).BedienerIndex.ToString & "','" &
                           Replace(TischArtikelListe(im).Artikelnummer, "'", "''") & "','" & TischArtikelListe(im).Menge.ToString & "','" & Replace(Strings.Left(Trim(TischArtikelListe(im).Bezeichnung & " " & TischArtikelListe(im).Zusatztext), 255), "'", "''") & "','" & TischArtikelListe(im).Einkaufspreis.ToString & "','" & TischArtikelListe(im).Normalpreis.ToString & "','" & TischArtikelListe(im).Preis.ToString & "','" & TischArtikelListe(im).Steuer.ToString & "','" & Replace(TischArtikelListe(im).Artikelgruppe.ToString, "'", "''") & "');"
          Speichercommand = New OleDb.OleDbCommand(BuchungsString, Datenbankspeicher)
          ' A failed insert is retried once after a busy message and a wait. On the second failure
          ' the connection is closed and the exception is passed on, so the rows already written
          ' stay in the table.
          Try
            Speichercommand.ExecuteNonQuery()
          Catch
            MsgBox("136 - Datenbank beschäftigt. Bitte klicken Sie auf 'OK' um fortzufahren!", MsgBoxStyle.Information, "Datenbank beschäftigt")
            Warte(2)
            Try
              Speichercommand.ExecuteNonQuery()
            Catch
              Datenbankspeicher.Close()
              Throw
            End Try
          End Try
        End If
      End If
    Next

    Dim ZahlartUnbarSumme As Double
    Dim ZahlartBarSumme As Double

    ZahlartUnbarSumme = 0
    ZahlartBarSumme = 0

    ' The whole seat total counts as cashless or cash according to the payment type.
    If Zahlungsarten(ZA).Unbar = True Then
      ZahlartUnbarSumme = SummeMitGutschein
    Else
      ZahlartBarSumme = SummeMitGutschein
    End If


    ' A cash part moves from the cashless sum to the cash sum. For example, 50.00 cashless with
    ' 20.00 cash becomes 20.00 cash and 30.00 cashless, and the note starts with "bar: " and the
    ' formatted cash amount.
    If BarTeilbetrag <> 0 Then
      ZahlartBarSumme = BarTeilbetrag
      ZahlartUnbarSumme -= BarTeilbetrag

      RechnungZahlart &= "bar" & ": " & FormatNumber(ZahlartBarSumme, 2)
    End If

    Dim TmpString As String

    TmpString = ""
    ' A seat number above zero is tagged as " (#n)". Settling a multi-table as a whole is tagged "
    ' (#All)".
    If Platz > 0 Then
      TmpString = " (#" & Platz.ToString & ")"
    Else
      If Tischliste(TN).MultiTisch = True Then TmpString = " (#All)"
    End If


    ' The new points and balance are added to the payment note. They already include this
    ' booking's points and card deduction.
    If KundenInfo.Kundennummer <> "" And KundenInfo.KarteAktiv = True Then
      If KundenInfo.PunkteSystemAktiv = True Then RechnungZahlart &= " P:" & KundenInfo.Punktestand.ToString
      If KundenInfo.Kredit = True Or KundenInfo.Debit = True Then
        RechnungZahlart &= " K:" & KundenInfo.Kontostand.ToString
      End If
    End If

    RechnungZahlart = RechnungZahlart & " " & TmpString

    Select Case DruckDaten.Zimmernummer
      Case ""
      Case Else
        RechnungZahlart &= " Zimmer: " & DruckDaten.ZimmerBuchungsNummer & " " & DruckDaten.Zimmernummer
    End Select

    ' The pieces are joined with leading spaces, so the note is trimmed to drop them when parts
    ' are missing.
    RechnungZahlart = RechnungZahlart.Trim


    ' The stored fiscal reference prefers the transaction ID, then the label, then the link, and
    ' is cut to 50 characters for the Pruefsumme column.
    Dim EFSTA_laufendeNummer As String = EFSTA_TRAC_Link
    If EFSTA_TRAC_Label <> "" Then EFSTA_laufendeNummer = EFSTA_TRAC_Label
    If EFSTA_D_TRA(1).TID <> "" Then EFSTA_laufendeNummer = EFSTA_D_TRA(1).TID

    ' One receipt row with bar and cashless sums, cost and normal price totals, tax column sums,
    ' the station ID, the customer number in Gast and the payment note in Info_memo.
    BuchungsString = "INSERT INTO Rechnungen (Datum, Rechnungsnummer, Buchungsnummer, Tisch, BedienerNummer, BedienerName, Zahlart, SummeBar, SummeUnbar, Einkaufspreis, Normalpreis, NormalpreisNetto, Gegeben, Rueckgeld, SummeA, SummeB, SummeC, SummeD, Pruefsumme, Kassenstation, Gast, Info_memo) " &
                     "values ('" & TempZeit.ToString & "','" & DruckDaten.Rechnungsnummer.ToString & "','" & Tischliste(TN).Buchungs_ID & "','" & TN.ToString & "','" & Tischliste(TN).BedienerIndex.ToString & "','" & Replace(Tischliste(TN).BedienerName, "'", "''") & "','" &
                     Replace(Zahlungsarten(ZA).Bezeichnung, "'", "''") & "','" & ZahlartBarSumme.ToString & "','" & ZahlartUnbarSumme.ToString & "','" & SummeEinkaufspreis.ToString & "','" & SummeNormalpreis.ToString & "','" & NormalpreisNetto.ToString & "','" & Gegeben.ToString & "','" & Rueckgeld.ToString & "','" & SummeA.ToString & "','" & SummeB.ToString & "','" & SummeC.ToString & "','" & SummeD.ToString & "','" & Replace(Strings.Left(EFSTA_laufendeNummer, 50), "'", "''") & "','" & Replace(GlobalMobileID, "'", "''") & "','" & Replace(Tischliste(TN).Kundennummer, "'", "''") & "','" & Replace(Trim(RechnungZahlart), "'", "''") & "');"
    Speichercommand = New OleDb.OleDbCommand(BuchungsString, Datenbankspeicher)
    Try
      Speichercommand.ExecuteNonQuery()
    Catch
      MsgBox("149 - Datenbank beschäftigt. Bitte klicken Sie auf 'OK' um fortzufahren!", MsgBoxStyle.Information, "Datenbank beschäftigt")
      Warte(2)
      Try
        Speichercommand.ExecuteNonQuery()
      Catch
        Datenbankspeicher.Close()
        Throw
      End Try
    End Try

    Datenbankspeicher.Close()
    Datenbankspeicher.Dispose()

    ' Kassenbucheintrag anlegen, wenn ModulKassenbuch aktiv ist
    If My.Settings.KassenbuchInternVerbunden = True And ZahlartBarSumme <> 0 Then
      If ZahlartBarSumme > 0 Then
        SchreibeKassenbuchEintrag(ZahlartBarSumme, 0, "K:" & DruckDaten.Rechnungsnummer.ToString, "", Tischliste(TN).BedienerName)
      Else
        SchreibeKassenbuchEintrag(0, ZahlartBarSumme * -1, "K:" & DruckDaten.Rechnungsnummer.ToString, "", Tischliste(TN).BedienerName)
      End If
    End If

    ' The change log gets the seat total and the payment text, linked to the booking ID and
    ' receipt number.
    SchreibeAenderungsProtokollEintrag(3, SummeMitGutschein, BedienerIndex, TN, Trim(Zahlungsarten(ZA).Bezeichnung & " " & RechnungZahlart), Tischliste(TN).Buchungs_ID, Bonnummer)

    SummeSitzplatz = 0

    ' Printing happens when the payment type names a form or a printer. Either way, the settled
    ' rows are blanked, so only rows of other seats stay on the table.
    If Zahlungsarten(ZA).Formular <> "" Or Zahlungsarten(ZA).Drucker <> "" Then
      DruckDaten.Bedienername = Tischliste(TN).BedienerName
      DruckDaten.Bedienernummer = Tischliste(TN).BedienerIndex
      DruckDaten.Bonnummer = Tischliste(TN).Buchungs_ID
      DruckDaten.Datum = TempZeit
      DruckDaten.Kundennummer = Tischliste(TN).Kundennummer
      DruckDaten.PunkteNeu = KundenInfo.Punktestand
      ' The old points value is worked back from the new balance minus the points earned by this
      ' booking.
      DruckDaten.PunkteAlt = KundenInfo.Punktestand - PunkteSumme
      DruckDaten.KundenKartenAufladungVorwahl = Kundenaufladung
      DruckDaten.RechnungsPrefix = Zahlungsarten(ZA).Prefix & RabattText
      DruckDaten.Tischnummer = TN
      DruckDaten.Zahlart = ""
      DruckDaten.Zusatztextunten = Zahlungsarten(ZA).BeschriftungAmBon
      DruckDaten.BarTeilbetrag = BarTeilbetrag
      DruckDaten.Trinkgeld = Trinkgeld
      DruckDaten.Gegeben = Gegeben
      DruckDaten.Rueckgeld = Rueckgeld
      DruckDaten.KartenDatenBankomatKredit = Kartendaten
      DruckDaten.Ausgabenummer = Tischliste(TN).Ausgabenummer
      DruckDaten.Sitzplatz = Platz
      ' The print array is rebuilt for each receipt and filled from index 1 without gaps, while c
      ' counts the copied rows.
      ReDim DruckDaten.DruckArtikel(1000)

      Dim c As Integer
      c = 1
      For a = 1 To LetzterIndex
        If TischArtikelListe(a).Menge <> 0 Then   'Nur Artikel anzeigen, deren Stückzahl nicht 0 ist
          If Platz = -1 Or TischArtikelListe(a).Untertisch = Platz Then
            ' SummeSitzplatz sums the prices after discount, take-away pricing and info merges.
            SummeSitzplatz += (TischArtikelListe(a).Menge * TischArtikelListe(a).Preis)
            DruckDaten.DruckArtikel(c).Artikelbezeichnung = TischArtikelListe(a).Bezeichnung
            DruckDaten.DruckArtikel(c).Artikelnummer = TischArtikelListe(a).Artikelnummer
            DruckDaten.DruckArtikel(c).Menge = TischArtikelListe(a).Menge
            DruckDaten.DruckArtikel(c).Preis = TischArtikelListe(a).Preis
            DruckDaten.DruckArtikel(c).Normalpreis = TischArtikelListe(a).Normalpreis
            DruckDaten.DruckArtikel(c).Steuer = TischArtikelListe(a).Steuer
            DruckDaten.DruckArtikel(c).Zusatztext = TischArtikelListe(a).Zusatztext
            DruckDaten.DruckArtikel(c).InterneSubID = TischArtikelListe(a).InterneSubID
            DruckDaten.DruckArtikel(c).InterneID = TischArtikelListe(a).InterneID
            DruckDaten.DruckArtikel(c).Untertisch = TischArtikelListe(a).Untertisch
            c += 1

            TischArtikelListe(a).Bezeichnung = ""
            TischArtikelListe(a).Artikelnummer = ""
            TischArtikelListe(a).Menge = 0
            TischArtikelListe(a).Preis = 0
            TischArtikelListe(a).Normalpreis = 0
            TischArtikelListe(a).Steuer = 0
            TischArtikelListe(a).Zusatztext = ""
            TischArtikelListe(a).InterneSubID = 0
            TischArtikelListe(a).InterneID = 0
            TischArtikelListe(a).Untertisch = 0
          End If
        End If
      Next

      'ZahlFormular aufrufen. Kommt einmal zum einsatz!!!

      GlobalerZahlungsartIndex = ZA   'Für das EX-Zahlformular, wenn Ausgabedrucker auch drucken darf
      ErstelleRechnung(Report, TempPanel, Zahlungsarten(ZA).Formular, False, Zahlungsarten(ZA).Drucker, DruckDaten)

      ' Copies are set only above one, so any other value leaves the report's setting unchanged.
      If Zahlungsarten(ZA).Exemplare > 1 Then
        Report.DevCopies = Zahlungsarten(ZA).Exemplare
      End If

      'Print a document
      If Zahlungsarten(ZA).Drucker = "FlexX PDF Ansicht" Then
        ' The PDF viewer choice writes the document to a station-prefixed file in the PDF folder
        ' and shows it. Any other printer name prints directly.
        Report.WriteDoc(Path.Combine(FlexX_Datenverzeichnis, "PDF", My.Settings.Stationskennung & "temp.pdf"))
        ZeigePDF(Path.Combine(FlexX_Datenverzeichnis, "PDF", My.Settings.Stationskennung & "temp.pdf"), Report)
      Else
        Report.PrintDoc(False)
      End If

    Else
      ' Without printing, the settled rows are blanked in the same way, so the table cleanup below
      ' treats both paths alike.
      For a = 1 To LetzterIndex
        If TischArtikelListe(a).Menge <> 0 Then   'Nur Artikel berücksichtigen, deren Stückzahl nicht 0 ist
          If Platz = -1 Or TischArtikelListe(a).Untertisch = Platz Then
            TischArtikelListe(a).Bezeichnung = ""
            TischArtikelListe(a).Artikelnummer = ""
            TischArtikelListe(a).Menge = 0
            TischArtikelListe(a).Preis = 0
            TischArtikelListe(a).Normalpreis = 0
            TischArtikelListe(a).Steuer = 0
            TischArtikelListe(a).Zusatztext = ""
            TischArtikelListe(a).InterneSubID = 0
            TischArtikelListe(a).InterneID = 0
            TischArtikelListe(a).Untertisch = 0
          End If
        End If
      Next
    End If

    'Tisch löschen, falls er leer ist
    Dim TischMaxAnzeige As Integer
    ' The recount covers only slots up to the old last index, because nothing above it was filled.
    TischMaxAnzeige = LetzterIndex
    LetzterIndex = 0


    gesamt = 0
    For im = 1 To TischMaxAnzeige
      ' A row counts as remaining when it has a quantity or a price, and gesamt becomes the new
      ' open sum of the table.
      If TischArtikelListe(im).Menge <> 0 Or TischArtikelListe(im).Preis <> 0 Then
        gesamt += TischArtikelListe(im).Menge * TischArtikelListe(im).Preis
        LetzterIndex = im
      End If
    Next
    ' When nothing remains, the table file is deleted and the table record is reset to free and
    ' unlocked before it is written.
    If LetzterIndex = 0 Then
      'Tisch löschen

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
      'Tisch speichern
      SpeichereTischInhalt(TN)
      ' Otherwise the remaining rows are saved, the open sum is updated and the lock is released.
      ' The table number is remembered for automatic re-entry.
      Tischliste(TN).Summe = gesamt
      Tischliste(TN).Gesperrt = False
      Tischliste(TN).GesperrtDurch = ""
      SchreibeTischDatenbank(TN)
      AutomatischerWiedereinstiegTischnummer = TN
    End If
    Dim Wertebox As Object = 0
    Dim Titel As Object = ""
    Return ""
    'Ende der Abrechnungen *************************


  End Function


End Class
