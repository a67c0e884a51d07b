Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports QuavoTra

' Bezahlen und Rechnung: die Zahlarten über die Abrechnung der Buchungsmaske,
' Fiskalsignatur über den EFSTA-Dienst und das Kassenbuch.
Public Class KasseZahlungTests

    ''' <summary>
    ''' The project's shared default instances of its forms, so each test drives the same
    ''' frm_buchen, frm_kassenbuch and other form instances that the application's own code uses.
    ''' </summary>
    Private Shared ReadOnly Forms As QuavoTra.My.MyProject.MyForms = QuavoTra.My.MyProject.Forms

    ' Start hinter den Lizenzprüfungen; die Uhr der Dialoghilfe läuft (sie schließt unerwartete Meldungen).
    Private Shared Sub Bereit()
        ' Runs on every test. The static flag survives between tests, so the placeholder answer
        ' for "-" is registered only on the first call in the process; later calls only start the
        ' till.
        Kasse.Starte()
        Static uhr As Boolean
        If Not uhr Then Dialoge.Beantworte("-", Sub(f) Return)
        uhr = True
    End Sub

    ' Führt die Aktion mit den Zahlarten aus, nur für sie angepasst: ein Drucker statt "Standard" (das fragt nach
    ' dem ersten Drucker) und was anpassen einstellt; danach gelten wieder die alten Zahlarten.
    Private Shared Sub MitZahlart(aktion As Action, anpassen As Action(Of Integer), ParamArray za() As Integer)
        ' Saves the entries of the listed payment types before any change. The Finally block
        ' writes them back by position, so alt(i) always belongs to za(i).
        Dim alt = za.Select(Function(z) Zahlungsarten(z)).ToArray()
        Try
            For Each z In za
                ' The printer swap comes before anpassen, so a test that sets its own printer,
                ' such as "Email-Versand" for mail, overrides "Bondrucker".
                If Zahlungsarten(z).Drucker = "Standard" Then Zahlungsarten(z).Drucker = "Bondrucker"
                If anpassen IsNot Nothing Then anpassen(z)
            Next
            ' Runs while the adjusted entries are in place. The restore in Finally also runs if
            ' the action throws, so later tests see the original payment types again.
            aktion()
        Finally
            For i = 0 To za.Length - 1
                Zahlungsarten(za(i)) = alt(i)
            Next
        End Try
    End Sub

    ' Die Abrechnung, die die Zahlungstaste der Buchungsmaske aufruft (die Maske lädt beim Öffnen die ZVT-Daten neu).
    Private Shared Sub Bezahle(za As Integer, tn As Integer, Optional anpassen As Action(Of Integer) = Nothing)
        ' Reloads the terminal settings just as opening the mask does. Tests that change
        ' Zahlungsterminal therefore start from the stored settings.
        LadeZVTEinstellungen()
        ' Calls the mask's billing routine directly with the payment type and table number instead
        ' of clicking a key. The same payment type is the one MitZahlart adjusts and restores.
        MitZahlart(Sub() Forms.frm_buchen.Abrechnung(za, tn), anpassen, za)
    End Sub

    ' Legt Artikel der Demodaten (Indizes in Artikelliste, je Menge 1) auf den Tisch, wie die Buchungsmaske ihn speichert.
    Private Shared Sub TischBelegen(tn As Integer, ParamArray artikel() As Integer)
        ' ReDim empties the whole article list of the table. Slot 0 stays unused and the articles
        ' fill slots from 1. For example, TischBelegen(5, 1, 2) puts Artikelliste(1) into slot 1
        ' and Artikelliste(2) into slot 2. With no articles, as in TischBelegen(22), the table is
        ' saved empty but still marked as occupied.
        ReDim TischArtikelListe(MaxArtikelAufTischEver)
        For i = 0 To artikel.Length - 1
            Dim a = Artikelliste(artikel(i))
            With TischArtikelListe(i + 1)
                .Artikelnummer = a.Artikelnummer : .Bezeichnung = a.Artikelbezeichnung : .Artikelgruppe = a.Artikelgruppe
                ' Price and normal price both come from Preis1 and the tax from Steuer1. Tests
                ' that need parent/sub-article links or a different article number overwrite these
                ' fields afterwards and call SpeichereTischInhalt again.
                .Preis = a.Preis1 : .Normalpreis = a.Preis1 : .Steuer = a.Steuer1 : .Menge = 1 : .InterneSubID = -1
            End With
        Next
        ' The content is saved first, then the table row is marked occupied for operator 1 with
        ' booking ID "B" plus the number (for example "B5") and no customer. The globals
        ' BedienerIndex and Tischnummer are set last, so code that reads the current table and
        ' operator sees this table.
        SpeichereTischInhalt(tn)
        Tischliste(tn).belegt = True : Tischliste(tn).BedienerIndex = 1 : Tischliste(tn).BedienerName = Bediener(1).Name
        Tischliste(tn).Buchungs_ID = "B" & tn : Tischliste(tn).Kundennummer = ""
        SchreibeTischDatenbank(tn)
        BedienerIndex = 1 : Tischnummer = tn
    End Sub

    ' Die Buchungsmaske des Tisches öffnen (wie frm_hauptform) und eine Taste drücken; wartet, bis die Maske zu ist.
    Private Shared Function DrueckeTaste(beschriftung As String, Optional schliesst As Boolean = True) As frm_buchen
        ' Shows the default instance only if it is hidden, then waits with limit 20 until it is
        ' visible before searching its keys.
        Dim f = Forms.frm_buchen
        If Not f.Visible Then f.Show()
        Dialoge.WarteBis(Function() f.Visible, 20)
        ' Collects the buttons of the three key panels. Find(p, True)(0) throws if a panel is
        ' missing, and First throws if no control's text equals the label exactly.
        Dim tasten = {"Panel_Bereich0", "Panel_Bereich1", "Panel_Bereich2"}.SelectMany(Function(p) f.Controls.Find(p, True)(0).Controls.Cast(Of Control))
        CType(tasten.First(Function(c) c.Text = beschriftung), Button).PerformClick()
        ' With schliesst = False the call returns right after the click. Tests use this when the
        ' mask stays open, for example for the split view or when a table still has a seat to
        ' bill.
        If schliesst Then Dialoge.WarteBis(Function() f.IsDisposed OrElse Not f.Visible, 20)
        Return f
    End Function

    ' Tischteilung: den Artikel auf den Sitzplatz rechts schieben und ihn mit der Zahlart des Splitt-Dialogs zahlen.
    Private Shared Sub SplittZahlung(artikel As String, zahlart As String)
        ' The split key keeps the mask open, so no wait for closing here.
        Dim f = DrueckeTaste("Tisch Splitten", False)
        Dim links = CType(f.Controls.Find("ListView_links", True)(0), ListView)
        ' Column 2 holds the description. Contains lets "Cola" match the full name, and the first
        ' matching row is selected.
        links.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text.Contains(artikel)).Selected = True
        ' The five split payment buttons are found by name and chosen by their Tag, which must
        ' equal the payment type name passed in.
        Dim zahlen = Enumerable.Range(1, 5).Select(Function(n) f.Controls.Find("Button_SplittZahlart" & n, True)(0))
        CType(zahlen.First(Function(b) CStr(b.Tag) = zahlart), Button).PerformClick()
        ' The mask closes only after the whole table is settled. After a partial split this wait
        ' runs until its limit and the mask stays open for the next SplittZahlung.
        Dialoge.WarteBis(Function() f.IsDisposed OrElse Not f.Visible, 20)
    End Sub

    ''' <summary>
    ''' Clicks the named buttons in the given order, searching nested controls. Order matters:
    ''' "btn_1", "btn_0", "btn_ok" types 10 and then confirms.
    ''' </summary>
    Private Shared Sub Klicke(f As Form, ParamArray tasten() As String)
        For Each t In tasten
            CType(f.Controls.Find(t, True)(0), Button).PerformClick()
        Next
    End Sub

    ' Der Text der Belege, die seit dem Zeitpunkt gedruckt wurden (VPE-Ersatz: Druck_*.txt).
    Private Shared Function Gedruckt(seit As Date) As String
        ' Printouts land as Druck_*.txt files in a temp folder. If the folder is missing, the
        ' result is "".
        Dim o = Path.Combine(Path.GetTempPath(), "VPE_Ausgabe")
        If Not Directory.Exists(o) Then Return ""
        ' Keeps only files written at or after seit and joins their text with LF. Tests take t0
        ' right before paying, so older receipts in the folder are not read.
        Return String.Join(vbLf, Directory.GetFiles(o, "Druck_*.txt").Where(Function(d) File.GetLastWriteTime(d) >= seit).Select(Function(d) File.ReadAllText(d)))
    End Function

    ' Beantwortet den Finanzexport: nur dieses Kästchen angekreuzt, in den Zielordner exportieren, schließen.
    Private Shared Sub ExportiereNur(ziel As String, kaestchen As String)
        ' Registers the answer for the export dialog before the menu item that opens it is
        ' clicked.
        Dialoge.Beantworte("frm_Finanzexport", Sub(e)
                                                   e.Controls.Find("TextBox_Zielordner", True)(0).Text = ziel
                                                   For Each c In {"Rechnungen", "Artikelumsaetze", "Tagab", "Protokoll", "Artikelstamm", "Kundendatenbank", "Zeiterfassung", "Kassenbuch", "Lagerzugaenge", "Efsta", "XML", "Periodisch"}
                                                       ' Exactly the box whose name equals kaestchen is
                                                       ' checked and all others are cleared. A name outside
                                                       ' this list leaves every box unchecked.
                                                       CType(e.Controls.Find("CheckBox_" & c, True)(0), CheckBox).Checked = (c = kaestchen)
                                                   Next
                                                   ' Exports first, then closes, so the dialog does not
                                                   ' stay open waiting for input.
                                                   Klicke(e, "btn_export", "btn_schließen")
                                               End Sub)
    End Sub

    ''' <summary>
    ''' Reads one column of an invoice row. With nummer = 0 it uses DruckDaten.Rechnungsnummer, the
    ''' invoice the last payment printed. The column name goes into the statement text; the number
    ''' is passed as a parameter.
    ''' </summary>
    Private Shared Function Rechnung(spalte As String, Optional nummer As Long = 0) As Object
        Return Kasse.Abfrage("Umsaetze.bfp", "SELECT " & spalte & " FROM Rechnungen WHERE Rechnungsnummer = ?", If(nummer = 0, DruckDaten.Rechnungsnummer, nummer))
    End Function

    ''' <summary>
    ''' The highest invoice number. Used where DruckDaten does not point at the wanted invoice, for
    ''' example after the first of two split payments or after handheld billing.
    ''' </summary>
    Private Shared Function LetzteRechnung() As Long
        Return CLng(Kasse.Abfrage("Umsaetze.bfp", "SELECT MAX(Rechnungsnummer) FROM Rechnungen"))
    End Function

    <Fact>
    Public Sub BarRechnungMitTasteGedruckt()
        ' Articles 1 and 2 of the demo data total 6.40 (3.50 + 2.90). The test expects one invoice
        ' with two sales rows, a receipt with "erhalten EUR 6,40" in German number format, and a
        ' freed table.
        Bereit()
        TischBelegen(5, 1, 2)
        Dim t0 = Now
        ' Payment type 3 is used with the printer swap only. The key "BAR Rechnung" triggers the
        ' billing.
        MitZahlart(Sub() DrueckeTaste("BAR Rechnung"), Nothing, 3)
        Assert.Equal(6.4, CDbl(Rechnung("SummeBar")), 2)
        Assert.Equal("BAR Rechnung", Rechnung("Zahlart"))
        Assert.Equal(2L, CLng(Kasse.Abfrage("Umsaetze.bfp", "SELECT COUNT(*) FROM Umsaetze WHERE Rechnungsnummer = ?", DruckDaten.Rechnungsnummer)))
        Dim beleg = Gedruckt(t0)
        Assert.Contains("Rechnung " & DruckDaten.Rechnungsnummer, beleg)
        Assert.Contains("Cola 0,5 l", beleg)
        Assert.Matches("erhalten\s+EUR\s+6,40", beleg)
        Assert.False(Tischliste(5).belegt)
    End Sub

    ' Ein geteilter Tisch: die Zahlungstaste fragt "ganzer Tisch oder nur Platz?"; "nur Platz" rechnet nur den aktuellen
    ' Platz ab, der andere bleibt am Tisch, bis "Gesamter Tisch" den Rest abrechnet.
    <Fact>
    Public Sub NurPlatzDannGanzerTisch()
        Bereit()
        TischBelegen(25, 1, 2)
        ' Moves the second article to seat 1 and marks the table as multi-seat. Both are saved
        ' again because TischBelegen already stored the table without them.
        TischArtikelListe(2).Untertisch = 1
        Tischliste(25).MultiTisch = True
        SpeichereTischInhalt(25) : SchreibeTischDatenbank(25)
        Dim frage = "", platz = 0L, offen = False
        ' The first question is answered with btn_1 ("only seat") and the title text is kept for
        ' the assertion.
        Dialoge.Beantworte("frm_AuswahlAoderB", Sub(f)
                                                    frage = CType(f, frm_AuswahlAoderB).lbl_Titel.Text
                                                    Klicke(f, "btn_1")
                                                End Sub)
        MitZahlart(Sub()
                       ' The mask stays open because the other seat is still on the table. The
                       ' invoice number and occupied flag are read right away, before the second
                       ' billing overwrites DruckDaten.
                       DrueckeTaste("BAR Rechnung", False)
                       platz = DruckDaten.Rechnungsnummer : offen = Tischliste(25).belegt
                       ' Registered only after the first billing, so the second question is
                       ' answered with btn_0 ("whole table"). Expected result: the seat invoice is
                       ' 3.50, the rest is 2.90, and the table is then free.
                       Dialoge.Beantworte("frm_AuswahlAoderB", Sub(f) Klicke(f, "btn_0"))
                       DrueckeTaste("BAR Rechnung")
                   End Sub, Nothing, 3)
        Assert.Equal("Ganzer Tisch oder nur Platz?", frage)
        Assert.Equal(3.5, CDbl(Rechnung("SummeBar", platz)), 2)
        Assert.True(offen)
        Assert.Equal(2.9, CDbl(Rechnung("SummeBar")), 2)
        Assert.False(Tischliste(25).belegt)
    End Sub

    ' Zahlart "Personal / Einladung mit 0": 100 % Abzug, die Rechnung lautet auf 0.
    <Fact>
    Public Sub EinladungMitHundertProzent()
        Bereit()
        TischBelegen(18, 1, 2)
        Dim t0 = Now
        ' Payment type 4 takes off 100 %. The invoice total and the sum of its sales rows are 0,
        ' while Normalpreis keeps the full 6.40.
        Bezahle(4, 18)
        Assert.Equal(0.0, CDbl(Rechnung("SummeBar")), 2)
        Assert.Equal(6.4, CDbl(Rechnung("Normalpreis")), 2)
        Assert.Equal(0.0, CDbl(Kasse.Abfrage("Umsaetze.bfp", "SELECT SUM(Verkaufspreis) FROM Umsaetze WHERE Rechnungsnummer = ?", DruckDaten.Rechnungsnummer)), 2)
        Assert.Contains("Rechnung (100%)", Gedruckt(t0))
    End Sub

    ' Zahlart mit Formular- und Druckerauswahl: A4-Rechnung in die PDF-Ansicht; danach fragt die Zahlart wieder.
    <Fact>
    Public Sub RechnungMitFormularauswahlAlsPDF()
        Bereit()
        TischBelegen(19, 1, 2)
        ' Picks the first form whose name starts with "A4", sets the printer text and prints.
        ' Single() below needs exactly one *temp.pdf in the PDF folder.
        Dialoge.Beantworte("frm_Formularauswahl", Sub(f)
                                                      Dim a = CType(f, frm_Formularauswahl)
                                                      a.ComboBox_Formular.SelectedItem = a.ComboBox_Formular.Items.Cast(Of String).First(Function(x) x.StartsWith("A4"))
                                                      a.ComboBox_Drucker.Text = "FlexX PDF Ansicht"
                                                      Klicke(a, "btn_drucken")
                                                  End Sub)
        Bezahle(9, 19)
        ' Read after Bezahle, so it shows that MitZahlart restored type 9 after the payment.
        Assert.Equal("Formular- und Druckerauswahl zeigen", Zahlungsarten(9).Formular)
        ' Code page 28591 (Latin-1) maps each byte to one character, so the PDF's text operators
        ' and MediaBox can be searched as a string. 595.28 × 841.89 points is the A4 page size.
        Dim pdf = File.ReadAllText(Directory.GetFiles(Kasse.Daten & "PDF", "*temp.pdf").Single(), Encoding.GetEncoding(28591))
        Assert.Contains("(Cola 0,5 l)", pdf)
        Assert.Contains("/MediaBox [0 0 595.28 841.89]", pdf)
        Assert.Equal(6.4, CDbl(Rechnung("SummeBar")), 2)
    End Sub

    ' A4 und A5 netto, ein Artikel mit 49 Unterartikeln: jede Seite wiederholt den Kopf der ersten; auf A5 gehen die
    ' Steuerzeilen am Seitenende auf eine neue Seite.
    <Fact>
    Public Sub RechnungMitUnterartikelnUeberMehrereSeiten()
        Bereit()
        ' Runs the same bill for print forms 10 and 15. The existing comment calls them A4 and A5.
        For Each f In {10, 15}
            ' Fifty copies of article 2. Slot 1 becomes the parent (InterneID 1) and slots 2 to 50
            ' are its 49 sub-articles (InterneSubID 1), enough to span several pages.
            TischBelegen(28, Enumerable.Repeat(2, 50).ToArray)
            TischArtikelListe(1).InterneID = 1
            For i = 2 To 50 : TischArtikelListe(i).InterneSubID = 1 : Next
            SpeichereTischInhalt(28)
            Dim t0 = Now
            ' Sets the form on payment type 3 only for this payment, with net prices on the
            ' invoice turned on.
            BerichteTests.MitEinstellungen(Sub() Bezahle(3, 28, Sub(z) Zahlungsarten(z).Formular = DruckFormular(f).Bezeichnung), "NettoAufRechnung", True)
            Dim beleg = Gedruckt(t0)
            ' Every header line containing "Artikelbezeichnung" must be identical. Distinct folds
            ' repeated page headers into one line, so a page with a different header would give
            ' two lines and fail.
            Assert.Single(beleg.Split(CChar(vbLf)).Where(Function(z) z.Contains("Artikelbezeichnung")).Distinct)
            ' Only the form 15 layout is expected to show the page-break marker ">>" followed by
            ' the "=" line before the tax line.
            If f = 15 Then Assert.Matches(">>\s+=+\s+20% MwSt von", beleg)
        Next
    End Sub

    <Fact>
    Public Sub WechselgeldRechner()
        Bereit()
        TischBelegen(6, 1, 2)
        ' Typing 1 and 0 enters 10 given. For the 6.40 bill this gives 3.60 change (10.00 − 6.40),
        ' which is checked in the Gegeben and Rueckgeld columns.
        Dialoge.Beantworte("frm_GegebenRueckgeld", Sub(f) Klicke(f, "btn_1", "btn_0", "btn_ok"))
        Bezahle(3, 6, Sub(z) Zahlungsarten(z).GegebenRueckgeld = True)
        Assert.Equal(10.0, CDbl(Rechnung("Gegeben")), 2)
        Assert.Equal(3.6, CDbl(Rechnung("Rueckgeld")), 2)
    End Sub

    <Fact>
    Public Sub SplittZahlungMitZweiZahlarten()
        Bereit()
        TischBelegen(7, 1, 2)
        Dim bar As Long, offen As Boolean
        ' Types 3 and 5 are both adjusted for the whole block. The Cola is paid in cash first, at
        ' 3.50, and the table must still be occupied afterwards.
        MitZahlart(Sub()
                       SplittZahlung("Cola", "BAR Rechnung")
                       bar = LetzteRechnung()
                       offen = Tischliste(7).belegt
                       ' Registered before the second split, so the card terminal dialog for the
                       ' mineral water (2.90) is confirmed with the suggested partial amount.
                       Dialoge.Beantworte("frm_Zahlungsterminal", Sub(f) Klicke(f, "btn_teilbetrag"))
                       SplittZahlung("Mineralwasser", "EC-Karte")
                   End Sub, Nothing, 3, 5)
        Assert.True(offen)
        Assert.Equal(3.5, CDbl(Rechnung("SummeBar", bar)), 2)
        Assert.Equal("EC-Karte", Rechnung("Zahlart"))
        Assert.Equal(2.9, CDbl(Rechnung("SummeUnbar")), 2)
        Assert.False(Tischliste(7).belegt)
    End Sub

    <Fact>
    Public Sub KartenzahlungZVTMitBarTeilbetrag()
        Bereit()
        TischBelegen(8, 1, 2)
        ' Button_2 enters 2.00 cash, and the partial amount button confirms it. The card then pays
        ' the remaining 4.40 over the terminal protocol, and the log must show 4,40.
        Dialoge.Beantworte("frm_Zahlungsterminal", Sub(f)
                                                       Klicke(f, "Button_2")
                                                       Klicke(f, "btn_teilbetrag")
                                                   End Sub)
        Try
            Bezahle(5, 8, Sub(z) Zahlungsarten(z).Zahlungsterminal = "ZVT-Protokoll")
        Finally
            ' Reloads the terminal settings even if the payment fails, after the run with the
            ' "ZVT-Protokoll" terminal.
            LadeZVTEinstellungen()
        End Try
        Assert.Equal(2.0, CDbl(Rechnung("SummeBar")), 2)
        Assert.Equal(4.4, CDbl(Rechnung("SummeUnbar")), 2)
        Assert.Contains("Zahlung erfolgt", CStr(Rechnung("Info_memo")))
        Assert.Contains("4,40", File.ReadAllText(Directory.GetFiles(Kasse.Daten & "ZVT_Logs").Single()))
    End Sub

    <Fact>
    Public Sub KundenkarteZahlt()
        Bereit()
        TischBelegen(9, 1, 2)
        ' A debit customer card with balance 50 is stored and linked to the table. Payment type 7
        ' deducts the 6.40 bill, leaving 43.60 and booking 6.40 as non-cash.
        KundenInfo = New KundenStructure With {.Kundennummer = "K9", .Nachname = "Muster", .KarteAktiv = True, .Debit = True, .Kontostand = 50}
        AktualisiereKundeInDatenbank("K9")
        Tischliste(9).Kundennummer = "K9"
        Bezahle(7, 9)
        Assert.Equal(43.6, CDbl(Kasse.Abfrage("Gast.bfp", "SELECT Kontostand FROM Gast WHERE Kundennummer = 'K9'")), 2)
        Assert.Equal(6.4, CDbl(Rechnung("SummeUnbar")), 2)
        Assert.Equal("Kundenkarte", Rechnung("Zahlart"))
    End Sub

    ' Reicht das Guthaben nicht, schlägt die Barvorwahl den Rest vor; die Karte zahlt ihr Guthaben, der Rest bar.
    <Fact>
    Public Sub KundenkarteMitZuWenigGuthaben()
        Bereit()
        TischBelegen(20, 1, 2)
        ' A balance of only 5. The dialog should suggest 1,40 in cash (6.40 − 5.00). Accepting it
        ' leaves the card at 0 and books 1.40 cash and 5.00 non-cash.
        KundenInfo = New KundenStructure With {.Kundennummer = "K20", .Nachname = "Knapp", .KarteAktiv = True, .Debit = True, .Kontostand = 5}
        AktualisiereKundeInDatenbank("K20")
        Tischliste(20).Kundennummer = "K20"
        Dim vorschlag As String = Nothing
        Dialoge.Beantworte("frm_Zahlungsterminal", Sub(f)
                                                       vorschlag = CType(f, frm_Zahlungsterminal).TextBox_teilbetrag.Text
                                                       Klicke(f, "btn_teilbetrag")
                                                   End Sub)
        Bezahle(7, 20)
        Assert.Equal("1,40", vorschlag)
        Assert.Equal(0.0, CDbl(Kasse.Abfrage("Gast.bfp", "SELECT Kontostand FROM Gast WHERE Kundennummer = 'K20'")), 2)
        Assert.Equal(1.4, CDbl(Rechnung("SummeBar")), 2)
        Assert.Equal(5.0, CDbl(Rechnung("SummeUnbar")), 2)
    End Sub

    ' Kartenaufladung bar bezahlt, beim Wechselgeld abgebrochen: das Guthaben bleibt, wie es war.
    <Fact>
    Public Sub KartenaufladungAbgebrochenLaesstGuthaben()
        Bereit()
        TischBelegen(26, 1)
        ' Turns the single line into article "KKSUM" at 20, the top-up the existing comment
        ' describes, and saves it again.
        TischArtikelListe(1).Artikelnummer = "KKSUM" : TischArtikelListe(1).Preis = 20
        SpeichereTischInhalt(26)
        KundenInfo = New KundenStructure With {.Kundennummer = "K26", .Nachname = "Lade", .KarteAktiv = True, .Debit = True, .Kontostand = 10}
        AktualisiereKundeInDatenbank("K26")
        Tischliste(26).Kundennummer = "K26"
        ' Cancelling the change dialog aborts the cash payment. The customer's balance must stay
        ' 10.
        Dialoge.Beantworte("frm_GegebenRueckgeld", Sub(f) Klicke(f, "btn_abbrechen"))
        Bezahle(3, 26, Sub(z) Zahlungsarten(z).GegebenRueckgeld = True)
        ' Cleared after the cancelled payment so this global does not carry into later tests in
        ' the same process.
        AutomatischerWiedereinstiegTischnummer = 0
        Assert.Equal(10.0, CDbl(Kasse.Abfrage("Gast.bfp", "SELECT Kontostand FROM Gast WHERE Kundennummer = 'K26'")), 2)
    End Sub

    ' Außer Haus: eine Zeile, deren Artikel nicht (mehr) im Artikelstamm steht, zählt mit ihrem Preis zur Rechnung.
    <Fact>
    Public Sub AusserHausMitUnbekanntemArtikel()
        Bereit()
        TischBelegen(27, 1, 2)
        TischArtikelListe(2).Artikelnummer = "X27"
        SpeichereTischInhalt(27)
        Bezahle(3, 27, Sub(z) Zahlungsarten(z).AusserHaus = True)
        Assert.Equal(6.4, CDbl(Rechnung("SummeBar")), 2)
    End Sub

    <Fact>
    Public Sub AufZimmerBuchenSchreibtHS3CASH()
        Bereit()
        TischBelegen(10, 1, 2)
        ' The hotel sync folder gets an HS3CASH.OUT file with one semicolon-separated quoted line.
        ' The answer below selects that line's entry as the room.
        Dim ordner = Kasse.Daten & "Hotel"
        Directory.CreateDirectory(ordner)
        File.WriteAllText(Path.Combine(ordner, "HS3CASH.OUT"), """4711"";""101"";""Erika Gast""" & vbCrLf)
        Dialoge.Beantworte("frm_AufZimmer", Sub(f)
                                                CType(f.Controls.Find("listview_Zimmer", True)(0), ListView).Items(0).Selected = True
                                                Klicke(f, "btn_buchen")
                                            End Sub)
        ' Mit dem Formular "80mm Bon 1" (Index 1 = Zahlart Infobeleg) zählt der Infobeleg-Schalter der Zahlart "Auf Zimmer".
        Dim t0 = Now
        ' Uses the form of payment type 1 for type 8 and turns on the hotel link with this folder.
        ' The receipt then shows the room booking text with the guest number.
        BerichteTests.MitEinstellungen(Sub() Bezahle(8, 10, Sub(z) Zahlungsarten(z).Formular = Zahlungsarten(1).Formular), "HotelsoftwareSyncPfad", ordner, "Hotelsoftwareanbindung", True)
        Assert.Contains("Zimmerbuchung: Erika Gast (4711)", Gedruckt(t0))
        ' HS3CASH.IN must have two lines. The first starts with the guest number and this invoice
        ' number and contains the Cola line. The invoice memo records the room.
        Dim zeilen = File.ReadAllLines(Path.Combine(ordner, "HS3CASH.IN"), Encoding.Default)
        Assert.Equal(2, zeilen.Length)
        Assert.StartsWith("""4711"";""" & DruckDaten.Rechnungsnummer & """;", zeilen(0))
        Assert.Contains("""Cola 0,5 l"";", zeilen(0))
        Assert.Contains("Zimmer: 4711 101", CStr(Rechnung("Info_memo")))
    End Sub

    <Fact>
    Public Sub RechnungPerEmail()
        Bereit()
        TischBelegen(11, 1, 2)
        ' Fills the recipient and sends. MitPost returns the captured mail text, which is checked
        ' for the RCPT command, subject text and the PDF attachment name.
        Dialoge.Beantworte("FRM_EmailNachrichtEingeben", Sub(f)
                                                             f.Controls.Find("TextBox_Empfaenger", True)(0).Text = "gast@example.org"
                                                             Klicke(f, "Button_Senden")
                                                         End Sub)
        Dim mail = BerichteTests.MitPost(Sub() Bezahle(3, 11, Sub(z) Zahlungsarten(z).Drucker = "Email-Versand"))
        Assert.Contains("RCPT TO:<gast@example.org>", mail)
        Assert.Contains("Ihre Rechnung " & DruckDaten.Rechnungsnummer, mail)
        ' The quote before the file name is optional, so both quoted and unquoted filename
        ' parameters match.
        Assert.Matches("filename=""?RechnungNr" & DruckDaten.Rechnungsnummer & ".pdf", mail)
    End Sub

    <Fact>
    Public Sub GirocodeAufRechnung()
        Bereit()
        TischBelegen(12, 1, 2)
        ' The pay-by-code dialog is answered and shown once before paying, so its account fields
        ' are filled in when the bill prints the code.
        Dialoge.Beantworte("FRM_zahlenmitcode", Sub(f)
                                                    f.Controls.Find("TextBox_IBAN", True)(0).Text = "AT61 1904 3002 3457 3201"
                                                    f.Controls.Find("TextBox_BIC", True)(0).Text = "BKAUATWW"
                                                    f.Controls.Find("TextBox_Empfaenger", True)(0).Text = "Beispiel GmbH"
                                                    Klicke(f, "btn_schließen")
                                                End Sub)
        Forms.FRM_zahlenmitcode.ShowDialog()
        Dim t0 = Now
        Bezahle(3, 12, Sub(z) Zahlungsarten(z).Zahlungsterminal = "Zahlen mit Code (QR-Code)")
        Dim beleg = Gedruckt(t0)
        ' The receipt shows the QR content as text: it starts with "BCD", holds the account number
        ' without spaces, and has the amount with a dot, "EUR6.40".
        Assert.Contains("[QR-Code: BCD", beleg)
        Assert.Contains("AT611904300234573201", beleg)
        Assert.Contains("EUR6.40", beleg)
    End Sub

    <Fact>
    Public Sub KassenbuchEintragJeBarrechnung()
        Bereit()
        TischBelegen(13, 1, 2)
        ' With the internal cash book link on, a cash bill writes a cash book entry with text "K:"
        ' plus the invoice number and the bill total as Zugang.
        BerichteTests.MitEinstellungen(Sub() Bezahle(3, 13), "KassenbuchInternVerbunden", True)
        Assert.Equal(6.4, CDbl(Kasse.Abfrage("Kassenbuch.bfp", "SELECT Zugang FROM kassenbuch WHERE Buchungstext = ?", "K:" & DruckDaten.Rechnungsnummer)), 2)
    End Sub

    <Fact>
    Public Sub HandheldAbrechnungBILLING()
        Bereit()
        TischBelegen(14, 1, 2)
        ' BILLING lädt die Zahlarten neu: ist der Drucker "Standard", kommt die Druckerfrage (hier geschlossen).
        LadeZahlungsarten()
        If Zahlungsarten(3).Drucker = "Standard" Then Dialoge.Beantworte("frm_Zahlungsarten", Sub(f) f.Close())
        ' A handheld command split by "|" with table 14 and payment type 3. The reply is left in
        ' TCPSendeString and must start with "#OK". It is cleared so later tests do not see it.
        Forms.frm_PDAUeberwachung.TCPEmpfangsStringAuswerten("#DEVICE01|CMD_BILLING|USER=1|TABLE=14|SUBTABLE=0|PAYMENT_METHODE=3|CUSTOMER=|ROOM=|VALUE=0|#")
        Assert.StartsWith("#OK", TCPSendeString)
        TCPSendeString = ""
        ' DruckDaten is not relied on here; the newest invoice must total 6.40 and belong to table
        ' 14.
        Assert.Equal(6.4, CDbl(Rechnung("SummeBar", LetzteRechnung())), 2)
        Assert.Equal("14", CStr(Rechnung("Tisch", LetzteRechnung())))
    End Sub

    ' Stand-in für den EFSTA-Fiskaldienst (EFR) auf diesem Rechner (EFSTA_IP 127.0.0.1 oder adresse, Port 5618 wie im
    ' Code): hält die Anfragen fest (Pfad mit Abfrage, Leerzeichen, Inhalt) und antwortet mit dem, was antwort für die
    ' Anfrage liefert, sonst mit einer Signatur (AT: TraC mit Tag; DE: TraSC auf TraS, sonst TraC mit TID); Exporte als ZIP.
    Friend Shared Function EfrDienst(anfragen As List(Of String), Optional antwort As Func(Of String, String) = Nothing, Optional adresse As String = "127.0.0.1") As HttpListener
        ' Listens on port 5618 of the given address. Close on the returned listener makes
        ' GetContext throw, which ends the loop through the empty Catch. IsBackground keeps the
        ' thread from blocking process exit.
        Dim l As New HttpListener
        l.Prefixes.Add("http://" & adresse & ":5618/")
        l.Start()
        Dim t As New Thread(Sub()
                                Try
                                    Do
                                        ' Serves one request at a time. Each request is recorded
                                        ' as path with query, a space, and the body, so a request
                                        ' without a body ends in a space.
                                        Dim k = l.GetContext()
                                        Dim a As String
                                        Using r As New StreamReader(k.Request.InputStream)
                                            a = k.Request.Url.PathAndQuery & " " & r.ReadToEnd()
                                        End Using
                                        ' The list is filled from this thread and read by the
                                        ' test, so additions are locked. Tests read it after
                                        ' Close, in arrival order.
                                        SyncLock anfragen
                                            anfragen.Add(a)
                                        End SyncLock
                                        ' If antwort is missing or returns Nothing, the default is
                                        ' used: a TraSC with the TID for a body containing
                                        ' "<TraS>", otherwise a TraC whose Fis has that TID, the
                                        ' signature tag and a code.
                                        Dim text = If(antwort?.Invoke(a), If(a.Contains("<TraS>"), "<TraSC><Fis TID=""DE-TID-7"" StartD=""2026-12-14T12:00:00""/></TraSC>",
                                            "<?xml version=""1.0""?><TraC SQ=""1""><Result RC=""OK""/><ESR TN=""1""/><Fis TID=""DE-TID-7""><Tag>AT-SIG-0001</Tag><Code>_R1-AT0_K1_1</Code><D>2026-12-14T12:00:01</D></Fis></TraC>"))
                                        ' Export requests are answered as a ZIP attachment, so the
                                        ' client stores the body as a file.
                                        If a.Contains("/control/export") Then
                                            k.Response.ContentType = "application/zip"
                                            k.Response.AddHeader("Content-Disposition", "attachment;filename=dsfinvk.zip")
                                        End If
                                        Dim b = Encoding.UTF8.GetBytes(text)
                                        k.Response.OutputStream.Write(b, 0, b.Length)
                                        k.Response.Close()
                                    Loop
                                Catch
                                End Try
                            End Sub) With {.IsBackground = True}
        t.Start()
        Return l
    End Function

    ' Abrechnung mit aktivem EFSTA (Land 0 = AT, 2 = DE); die Ergebnisse der Signatur bleiben danach nicht stehen
    ' (auch nicht die TSE-Transaktion früherer DE-Tests, die eine Kasse in AT nie hätte).
    Private Shared Sub BezahleMitEfsta(land As Integer, tn As Integer, Optional za As Integer = 3, Optional anpassen As Action(Of Integer) = Nothing)
        ' Clears the stored transaction ID before paying, so a TID left by an earlier DE test does
        ' not reach this payment.
        EFSTA_D_TRA(1).TID = ""
        Try
            ' Turns the service on with the given country and zero recorded outages for this one
            ' payment only.
            BerichteTests.MitEinstellungen(Sub() Bezahle(za, tn, anpassen), "EFSTA_active", True, "EFSTA_Land", land, "EFSTA_STATE_AnzahlAusgefallen", 0)
        Finally
            ' Clears the link, label and code of the last signature even if paying fails, so later
            ' receipts do not print them.
            EFSTA_TRAC_Link = "" : EFSTA_TRAC_Label = "" : EFSTA_TRAC_Code = ""
        End Try
    End Sub

    <Fact>
    Public Sub EfstaSigniertRechnungAT()
        Bereit()
        TischBelegen(15, 1, 2)
        Dim anfragen As New List(Of String)
        Dim efr = EfrDienst(anfragen)
        Try
            ' Country 0. The bill must cause exactly one request, a /register with an ESR for this
            ' invoice and total '6.40' with two decimals. The tag of the reply becomes the
            ' invoice's Pruefsumme.
            BezahleMitEfsta(0, 15)
        Finally
            efr.Close()
        End Try
        Assert.Equal("AT-SIG-0001", Rechnung("Pruefsumme"))
        Dim esr = anfragen.Single()
        Assert.StartsWith("/register <Tra><ESR", esr)
        Assert.Contains("TN='" & DruckDaten.Rechnungsnummer & "' T='6.40'", esr)
    End Sub

    <Fact>
    Public Sub EfstaSigniertRechnungDE()
        Bereit()
        TischBelegen(17, 1, 2)
        Dim anfragen As New List(Of String)
        Dim efr = EfrDienst(anfragen)
        Try
            ' Country 2 causes two requests: first one with "<TraS>" that starts the transaction,
            ' then the ESR with the returned TID. Amounts here are written without a trailing zero
            ' ('6.4', '3.5'). The TID becomes the Pruefsumme.
            BezahleMitEfsta(2, 17)
        Finally
            efr.Close()
        End Try
        Assert.Equal("DE-TID-7", Rechnung("Pruefsumme"))
        Assert.Equal(2, anfragen.Count)
        Assert.Contains("<TraS>", anfragen(0))
        Assert.Matches("<ESR TID='DE-TID-7' [^>]*T='6.4'", anfragen(1))
        Assert.Contains("<Pos PN='1' Dsc='Cola 0,5 l' TaxG='A' Amt='3.5'", anfragen(1))
        Assert.Contains("<Pay Dsc='BAR Rechnung' Amt='6.4' PayG='0'/>", anfragen(1))
    End Sub

    ' DE: ein Kassenbucheintrag wird über den EFSTA-Dienst signiert ("Von Bank" = TRANSFER).
    <Fact>
    Public Sub KassenbuchEintragSigniertDE()
        Bereit()
        ' The cash book needs a logged-in operator.
        BedienerIndex = 1
        Dim anfragen As New List(Of String)
        Dim efr = EfrDienst(anfragen)
        Try
            ' Saves a 50 income entry "Von Bank" with signing for country 2. The second request
            ' must carry the TID, NFS 'TRANSFER' and one position with the booking text between
            ' "DEMO" markers.
            BerichteTests.MitEinstellungen(Sub()
                                 Dim f = Forms.frm_kassenbuch
                                 f.Show()
                                 Dialoge.WarteBis(Function() f.Visible)
                                 f.ComboBox_Buchungstext.Text = "Von Bank"
                                 f.txt_summe.Text = "50"
                                 Klicke(f, "btn_speichern")
                                 f.Close()
                             End Sub, "EFSTA_active", True, "EFSTA_Land", 2, "EFSTA_STATE_AnzahlAusgefallen", 0)
        Finally
            efr.Close()
        End Try
        Assert.Equal(2, anfragen.Count)
        Assert.Matches("TID='DE-TID-7' T='50' NFS='TRANSFER'>\s*<PosA><Pos PN='1' Dsc='DEMO Von Bank DEMO' Amt='50'", anfragen(1))
    End Sub

    ' Ist der EFSTA-Dienst nicht erreichbar, ist die Karte schon belastet: Meldung, die Rechnung wird trotzdem gebucht,
    ' mit "Sicherheitseinrichtung ausgefallen" als Prüfsumme, und der Tisch wird frei.
    <Fact>
    Public Sub EfstaNichtErreichbarNachKartenzahlungBuchtMitVermerk()
        Bereit()
        TischBelegen(16, 1, 2)
        GlobalSummeKundenkarte = 0 ' wie beim Öffnen der Buchungsmaske: kein Kartenguthaben eines früheren Tests als Barvorwahl
        Dialoge.Beantworte("frm_Zahlungsterminal", Sub(f) Klicke(f, "btn_teilbetrag"))
        Try
            ' Payment type 5 over the terminal protocol, with signing for country 0 but no service
            ' started, so the connection to port 5618 fails after the card payment. The test
            ' expects a message, the invoice booked as 6.40 non-cash with the outage text, and a
            ' freed table.
            BezahleMitEfsta(0, 16, 5, Sub(z) Zahlungsarten(z).Zahlungsterminal = "ZVT-Protokoll")
        Finally
            LadeZVTEinstellungen()
        End Try
        Assert.Contains(Dialoge.Meldungen, Function(m) m.Contains("Verbindung zum EFSTA Fiskaldienst"))
        Assert.Equal(6.4, CDbl(Rechnung("SummeUnbar")), 2)
        Assert.Equal("Sicherheitseinrichtung ausgefallen", Rechnung("Pruefsumme"))
        Assert.False(Tischliste(16).belegt)
    End Sub

    ' Start im Kassenbuchmodus (Sub main: frm_kassenbuch.ShowDialog): Anmeldung, ein Eingang und ein Ausgang.
    <Fact>
    Public Sub KassenbuchStartEintragErfassen()
        Bereit()
        ' Index 0 means no one is logged in. The queued click answers the login with operator 1's
        ' code.
        BedienerIndex = 0
        Dialoge.Klicke("Button_OK", Bediener(1).AnmeldeCode1)
        Dim f = Forms.frm_kassenbuch
        ' Unter Mono ist das Fenster schon beim Laden (Anmeldung) sichtbar: erst nach Shown eintragen.
        AddHandler f.Shown, Sub()
                                f.ComboBox_Buchungstext.Text = "Von Bank"
                                f.txt_summe.Text = "100"
                                Klicke(f, "btn_speichern", "btn_ausgang")
                                f.ComboBox_Buchungstext.Text = "Lieferantenrechnung"
                                f.txt_summe.Text = "30"
                                Klicke(f, "btn_speichern")
                                f.Close()
                            End Sub
        f.ShowDialog()
        Assert.Equal(1, BedienerIndex)
        Dim eingang = CDbl(Kasse.Abfrage("Kassenbuch.bfp", "SELECT Saldo FROM kassenbuch WHERE Buchungstext = 'DEMO Von Bank' AND Zugang = 100"))
        ' The expense entry's balance must be 30 below the income entry's balance.
        Assert.Equal(eingang - 30, CDbl(Kasse.Abfrage("Kassenbuch.bfp", "SELECT Saldo FROM kassenbuch WHERE Buchungstext = 'DEMO Lieferantenrechnung' AND Abgang = 30")), 2)
    End Sub

    <Fact>
    Public Sub KassenbuchDruckenUndExportieren()
        Bereit()
        ' A 12.50 cash book entry gives both the printed list and the CSV export a line to look
        ' for.
        SchreibeKassenbuchEintrag(12.5, 0, "Wechselgeld", "", Bediener(1).Name)
        Dim ziel = Kasse.Daten & "Export"
        Directory.CreateDirectory(ziel)
        Dim f = Forms.frm_kassenbuch
        f.Show()
        Dialoge.WarteBis(Function() f.Visible)
        ' Prints the landscape list into PDF/Liste.pdf, which is read back as Latin-1 text. The
        ' export dialog answer must be registered before the CSV menu item opens it.
        f.KassenbguchA4QuerformatDruckenToolStripMenuItem.PerformClick()
        ExportiereNur(ziel, "Kassenbuch")
        f.KassenbuchAlsCSVDateiExportierenToolStripMenuItem.PerformClick()
        f.Close()
        Assert.Contains("(Wechselgeld)", File.ReadAllText(Kasse.Daten & "PDF/Liste.pdf", Encoding.GetEncoding(28591)))
        Assert.Contains("Wechselgeld", File.ReadAllText(Directory.GetFiles(ziel, "Kassenbuch.csv", SearchOption.AllDirectories).Single()))
        Assert.Contains(Dialoge.Meldungen, Function(m) m.StartsWith("In der Demoversion werden nicht alle Datensätze exportiert"))
    End Sub

    ' Start mit aktivem EFSTA wie in Sub main: Zustand des Registers (/state), dann die Testsignatur (AT: Nullbeleg,
    ' Ergebnis im Protokoll; DE: TRAINING-Beleg, eine TSE-Warnung "#TSE_NF" wird gemeldet).
    <Fact>
    Public Sub EfstaStartpruefungUndTestsignatur()
        Bereit()
        Dim anfragen As New List(Of String)
        ' /state gets a register state and any TRAINING request gets a TraC with a TSE warning.
        ' All other requests fall through to the default signature.
        Dim efr = EfrDienst(anfragen, Function(a) If(a.StartsWith("/state"), "<State><version>2.1</version><RN>def K1</RN><EFR>EFR-9</EFR></State>",
                                                      If(a.Contains("TRAINING"), "<TraC><Result RC=""OK""/><Fis TID=""DE-TID-8""/><Warning>#TSE_NF</Warning></TraC>", Nothing)))
        Dim zustand As String = Nothing
        Try
            BerichteTests.MitEinstellungen(Sub()
                                 zustand = GetEFSTA_STATE_V2()
                                 TestSignaturBeiStartDurchfuehren()
                                 ' Switches to country 2 between the two start checks inside the
                                 ' same settings block, so the DE start signing runs right after
                                 ' the AT test signing.
                                 Kasse.Einstellungen.EFSTA_Land = 2
                                 Programmstartsignatur_Deutschland()
                             End Sub, "EFSTA_active", True, "EFSTA_Land", 0, "EFSTAD_KassennummerTL", "K1", "EFSTAD_KassennummerTT", "T1")
        Finally
            efr.Close()
            EFSTA_TRAC_Link = "" : EFSTA_TRAC_Label = "" : EFSTA_TRAC_Code = ""
        End Try
        Assert.StartsWith("EFSTA Register IP: 127.0.0.1", zustand)
        Assert.False(EFSTA_NichtGefunden)
        Assert.Equal("K1", EFSTA_STATE_RN)
        Assert.Equal(1L, CLng(Kasse.Abfrage("Protokoll.bfp", "SELECT COUNT(*) FROM Protokoll WHERE Logeintrag LIKE ?", "EFSTA Programmstartsignatur% 0,00 OK")))
        ' Request 1 is the AT start signing with total 0.00. Request 3 is the DE training receipt,
        ' which carries the TID from the default answer. The warning must reach the user as a
        ' message.
        Assert.Matches("^/register <Tra><ESR D='[^']+' TT='[^']*' TN='Programmstartsignatur\d{12}' T='0.00'>", anfragen(1))
        Assert.Contains("NFS=""TRAINING"" TID=""DE-TID-7""", anfragen(3))
        Assert.Contains(Dialoge.Meldungen, Function(m) m.StartsWith("Warning: #TSE_NF") AndAlso m.Contains("USB TSE ist nicht angesteckt"))
    End Sub

    ' Backoffice "Nullbeleg / Startbeleg / Monatsbeleg / Jahresbeleg drucken" (AT): nach der Rückfrage und der
    ' Druckerwahl wird ein Nullbeleg signiert und mit Registerangaben und QR-Code der Signatur gedruckt.
    <Fact>
    Public Sub NullbelegAusDemBackoffice()
        Bereit()
        Dim anfragen As New List(Of String)
        ' Only /state is answered specially; the Nullbeleg registration gets the default TraC with
        ' tag and code.
        Dim efr = EfrDienst(anfragen, Function(a) If(a.StartsWith("/state"), "<State><version>2.1</version><Recorder>R1</Recorder><EFR>EFR-9</EFR></State>", Nothing))
        ' Queues a Yes for the confirmation and accepts the printer dialog through its
        ' AcceptButton.
        Dialoge.Klicke("Button_Yes")
        Dialoge.Beantworte("DialogForm", Sub(d) CType(d.AcceptButton, Button).PerformClick())
        Dim t0 = Now
        Try
            BerichteTests.MitEinstellungen(Sub() BackofficeTests.ImBackoffice(Sub(bo) bo.NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem.PerformClick()),
                             "EFSTA_active", True, "EFSTA_Land", 0, "EFSTA_Kassennummer", "K1")
        Finally
            efr.Close()
        End Try
        ' The Nullbeleg registration must have an empty ESR. The receipt prints the register and
        ' the QR text of the returned code.
        Assert.Matches("^/register <Tra><ESR D='[^']+' TT='K1' TN='Nullbeleg\d{12}'></ESR></Tra>", anfragen(1))
        Dim beleg = Gedruckt(t0)
        Assert.Contains("Start- Monats- Jahresbeleg", beleg)
        Assert.Contains("EFR-9", beleg)
        Assert.Contains("[QR-Code: _R1-AT0_K1_1", beleg)
        ' This test does not clear the signature globals itself, so this checks that the print
        ' path leaves the code empty again.
        Assert.Equal("", EFSTA_TRAC_Code)
    End Sub

    ' Meldet das Register "Sicherheitseinrichtung ausgefallen", erscheint das Ausfallfenster (Link zur EFR-Konfiguration,
    ' Ausfälle gezählt); "weiter ohne Signaturkarte" bucht die Rechnung mit diesem Vermerk als Prüfsumme.
    <Fact>
    Public Sub SicherheitseinrichtungAusgefallen()
        Bereit()
        TischBelegen(23, 1, 2)
        ' Every request gets an answer whose tag is the outage text, so each signing reports the
        ' failed security device.
        Dim efr = EfrDienst(New List(Of String), Function(a) "<TraC><Result RC=""OK""/><Fis><Tag>Sicherheitseinrichtung ausgefallen</Tag></Fis></TraC>")
        Dim taste = "", link = "", ausfaelle = 0, amHauptschirm = False
        Dialoge.Beantworte("frm_Sicherheitseinrichtungausgefallen", Sub(f)
                                                                        Dim s = CType(f, frm_Sicherheitseinrichtungausgefallen)
                                                                        ' The key text depends on whether a main screen is
                                                                        ' visible, so that state is recorded at the moment
                                                                        ' the dialog appears.
                                                                        amHauptschirm = Forms.frm_hauptform.Visible Or Forms.frm_HandelHauptschirm.Visible
                                                                        taste = s.btn_EFSTAProtokoll.Text : link = s.LinkLabel_EFSTADienst.Text
                                                                        ' BezahleMitEfsta starts the count at 0, so 1 here
                                                                        ' means this outage was counted before the dialog
                                                                        ' opened.
                                                                        ausfaelle = Kasse.Einstellungen.EFSTA_STATE_AnzahlAusgefallen
                                                                        Klicke(s, "btn_EFSTAProtokoll")
                                                                    End Sub)
        Try
            BezahleMitEfsta(0, 23)
        Finally
            efr.Close()
        End Try
        ' mit sichtbarem Hauptschirm (ein anderer Test kann ihn offen lassen) heißt die Taste anders
        Assert.Equal(If(amHauptschirm, "Beleg trotzdem erstellen", "weiter ohne Signaturkarte"), taste)
        Assert.Equal("http://127.0.0.1:5618/config", link)
        Assert.Equal(1, ausfaelle)
        Assert.Equal("Sicherheitseinrichtung ausgefallen", Rechnung("Pruefsumme"))
        Assert.False(Tischliste(23).belegt)
    End Sub

    ' Finanzexport mit "EFSTA": AT holt den DEP-Export seit 2016 vom Register, DE den DSFinV-K-Export der Kasse TL_TT.
    <Fact>
    Public Sub EfstaExportUeberFinanzexport()
        Bereit()
        Dim ziel = Kasse.Daten & "EfstaExport"
        Directory.CreateDirectory(ziel)
        Dim anfragen As New List(Of String)
        ' Export requests get a body of 300 "x" characters. The saved ZIP file must contain
        ' exactly that.
        Dim efr = EfrDienst(anfragen, Function(a) If(a.Contains("/control/export"), New String("x"c, 300), Nothing))
        Try
            For Each land In {0, 2}
                ' The export dialog answer is used up by each run, so it is registered again
                ' before every backoffice click.
                ExportiereNur(ziel, "Efsta")
                BerichteTests.MitEinstellungen(Sub() BackofficeTests.ImBackoffice(Sub(bo) bo.DatenträgerbereitstellungNachGDPduUnd131BAOToolStripMenuItem.PerformClick()),
                                 "EFSTA_active", True, "EFSTA_Land", land, "EFSTA_Kassennummer", "K/1", "EFSTAD_KassennummerTL", "K1", "EFSTAD_KassennummerTT", "T1")
            Next
        Finally
            efr.Close()
        End Try
        Dim heute = Now.ToString("yyyy-MM-dd")
        ' Exactly two requests in this order: the AT export for register "K/1" up to today, then
        ' the DSFinV-K export for "K1_T1". Each ends in a space because the body is empty.
        Assert.Equal({"/control/export?from=2016-01-01&till=" & heute & "&RN=K/1 ", "/control/exportDSFinVK?RN=K1_T1&Open=on "}, anfragen)
        ' The "/" in register number "K/1" becomes "-" in the saved DEP file name.
        Assert.Equal(300, File.ReadAllText(Directory.GetFiles(ziel, "DEP_K-1_2016-01-01_bis_" & heute & ".zip", SearchOption.AllDirectories).Single()).Length)
        Assert.Single(Directory.GetFiles(ziel, "T1_dsfinvk.zip", SearchOption.AllDirectories))
    End Sub

    ' DE: "FERTIG" signiert die Bestellung des Tisches (ORDER mit den Positionen); ein leerer Tisch sendet ABORT und
    ' beginnt danach eine neue Transaktion.
    <Fact>
    Public Sub EfstaBestellungUndAbbruchDE()
        Bereit()
        Dim anfragen As New List(Of String)
        Dim efr = EfrDienst(anfragen)
        Try
            BerichteTests.MitEinstellungen(Sub()
                                 ' Table 21 has two articles, table 22 none. FERTIG on each gives
                                 ' four requests. Requests 1 and 3 are checked: the ORDER with
                                 ' positions for table 21, and the ABORT with the TID for table
                                 ' 22.
                                 TischBelegen(21, 1, 2)
                                 DrueckeTaste("FERTIG")
                                 TischBelegen(22)
                                 DrueckeTaste("FERTIG")
                             End Sub, "EFSTA_active", True, "EFSTA_Land", 2, "EFSTA_STATE_AnzahlAusgefallen", 0)
        Finally
            efr.Close()
        End Try
        Assert.Equal(4, anfragen.Count)
        Assert.Contains("NFS='ORDER' TP='21'>", anfragen(1))
        Assert.Contains("<Pos PN='1' Dsc='Cola 0,5 l'", anfragen(1))
        Assert.Matches("<ESR TID='DE-TID-7' [^>]*NFS='ABORT' TP='22'/>", anfragen(3))
        ' After the abort the empty table's booking ID is cleared.
        Assert.Equal("", Tischliste(22).Buchungs_ID)
    End Sub

    ' DE-Tagesabschluss: läuft das TSE-Zertifikat in weniger als drei Monaten ab, warnt die Kasse, schreibt es ins
    ' Protokoll und auf den Abschluss; der Abschluss wird als Z-Beleg signiert, die Tags der TSE stehen darauf.
    <Fact>
    Public Sub TseAblaufWarnungImTagesabschluss()
        Bereit()
        TischBelegen(24, 1)
        ' A prior cash bill gives the day something to close.
        Bezahle(3, 24)
        ' One month ahead is inside the three-month warning window. The same date is put into the
        ' /control/tse answer and into the expected texts.
        Dim ablauf = Now.Date.AddMonths(1)
        Dim anfragen As New List(Of String), nr = 0
        ' The Z request is answered with a labelled tag, so "Signatur: SIG-Z-1" must appear on the
        ' closing PDF.
        Dim efr = EfrDienst(anfragen, Function(a) If(a.StartsWith("/control/tse"), "<tseA><tse><Serial>S1</Serial><Expiry>" & ablauf.ToString("yyyy-MM-dd") & "</Expiry></tse></tseA>",
                                            If(a.Contains("NFS='Z'"), "<TraC><Result RC=""OK""/><Fis TID=""DE-TID-9""><Tag Label=""Signatur:"" Value=""SIG-Z-1""/></Fis></TraC>", Nothing)))
        Try
            BerichteTests.MitEinstellungen(Sub() nr = BerichteTests.Abschluss(), "D_6", True, "EFSTA_active", True, "EFSTA_Land", 2, "EFSTAD_KassennummerTL", "K1", "EFSTAD_KassennummerTT", "T1")
        Finally
            efr.Close()
        End Try
        ' "dd. MMMM yyyy" uses the current culture's month name, matching the text the app builds
        ' for the message, the log entry and the PDF.
        Dim hinweis = "TSE läuft am " & ablauf.ToString("dd. MMMM yyyy") & " ab"
        Assert.Contains(Dialoge.Meldungen, Function(m) m.Contains("Ihre " & hinweis))
        Assert.Equal(1L, CLng(Kasse.Abfrage("Protokoll.bfp", "SELECT COUNT(*) FROM Protokoll WHERE Logeintrag = ?", "Hinweis " & hinweis)))
        Dim pdf = BerichteTests.PdfText(Kasse.Daten & "PDF/Tagesabschluss_" & nr & ".pdf")
        Assert.Contains("## TSE läuft ab: " & ablauf.ToString("dd. MMMM yyyy") & " ##", pdf)
        Assert.Contains("Signatur: SIG-Z-1", pdf)
        Assert.Contains(anfragen, Function(a) a.Contains("NFS='Z'"))
    End Sub

    ' Kassenbuchansicht nach Tag, Monat und Jahr des gewählten Datums; Kassenbelege eines Tages werden mit
    ' "zusammenfassen" zu einer Zeile mit ihrer Summe.
    <Fact>
    Public Sub KassenbuchAnsichtTagMonatJahr()
        Bereit()
        BedienerIndex = 1
        ' tag is 1, or 2 when today is the 1st, so entry 1 falls in this month but on another day.
        ' monat is 1, or 2 in January, so entry 2 falls in another month of this year. For 15
        ' March: 15 Mar, 1 Mar, 15 Jan, 15 Mar.
        Dim heute = Today.AddHours(12), tag = If(Today.Day = 1, 2, 1), monat = If(Today.Month = 1, 2, 1)
        Dim daten = {heute, New Date(heute.Year, heute.Month, tag, 12, 0, 0), New Date(heute.Year, monat, 15, 12, 0, 0), heute}
        For i = 0 To 3
            SchreibeKassenbuchEintrag(i + 1, 0, "Ansicht " & i, "", Bediener(1).Name)
            ' Each entry's date is overwritten after writing it, matched by its unique text
            ' "Ansicht i".
            Kasse.Abfrage("Kassenbuch.bfp", "UPDATE kassenbuch SET Belegdatum = ? WHERE Buchungstext = ?", daten(i).ToString, "Ansicht " & i)
        Next
        Dim f = Forms.frm_kassenbuch
        Dim sichtbar = Function(knopf As String)
                           CType(f.Controls.Find(knopf, True)(0), RadioButton).PerformClick()
                           ' Lists the description column. Rows starting with "Kassenbelege" also
                           ' get columns 3 and 5. Only this test's rows and today's merged row are
                           ' kept.
                           Return String.Join("|", f.listview_kassenbuch.Items.Cast(Of ListViewItem).Select(Function(z) z.SubItems(2).Text & If(z.SubItems(2).Text.StartsWith("Kassenbelege"), " " & z.SubItems(3).Text & " " & z.SubItems(5).Text, "")).Where(Function(t) t.Contains("Ansicht") OrElse t.StartsWith("Kassenbelege vom " & heute.ToString("dd.MM.yyyy"))))
                       End Function
        Dim tagesansicht = "", monatsansicht = "", jahresansicht = "", zusammen = ""
        BerichteTests.MitEinstellungen(Sub()
                             f.Show()
                             Dialoge.WarteBis(Function() f.Visible)
                             tagesansicht = sichtbar("RadioButton_Tag")
                             monatsansicht = sichtbar("RadioButton_Monat")
                             jahresansicht = sichtbar("RadioButton_Jahr")
                             ' Turned on directly while the form is open, so only the last day
                             ' view is built in merged mode.
                             Kasse.Einstellungen.KassenbuchZusammenfassen = True
                             zusammen = sichtbar("RadioButton_Tag")
                             f.Close()
                         End Sub, "KassenbuchZusammenfassen", False)
        Assert.Equal("Ansicht 0|Ansicht 3", tagesansicht)
        ' Sorted because the order of rows in the month view is not what is being tested.
        Assert.Equal("Ansicht 0|Ansicht 1|Ansicht 3", String.Join("|", monatsansicht.Split("|"c).OrderBy(Function(t) t)))
        Assert.Equal(4, jahresansicht.Split("|"c).Length)
        ' The anchored pattern means the filtered day view is a single merged line for today, with
        ' a count and a total.
        Assert.Matches("^Kassenbelege vom " & heute.ToString("dd.MM.yyyy") & " \d+ Belege -?[\d.,]+$", zusammen)
    End Sub
End Class
