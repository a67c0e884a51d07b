Imports QuavoTra

' Die Regeln, auf denen die Aufgaben der Kasse stehen, geprüft über den Code des Programms selbst:
' die Übersetzung des Jet-SQL (Datenbankroutinen in mdl_Datenbank.vb, Tagesabschluss, Kassenbuch, Rechnung),
' die allgemeinen Funktionen (Rundung, Steuersätze, Zahlenformat, *.bfpdat, Combos) und die Wege über Geräte-Ersatz
' (Beleg als Text, Fingerprint ohne Leser). Jeder Test lässt den gemeinsamen Datenordner so, wie er ihn fand.
Public Class RegelnTests

    Public Sub New()
        Kasse.Starte()
    End Sub

    Private Shared Function Zahl(datei As String, sql As String, ParamArray werte() As Object) As Double
        Return CDbl(Kasse.Abfrage(datei, sql, werte))
    End Function

#Region "Jet-SQL über die Datenbankroutinen"

    ' Wie Jet legt das Öffnen einer fehlenden Datei nichts an: die File.Exists-Prüfungen des Programms entscheiden.
    <Fact>
    Public Sub FehlendeDatenbank_OeffnenScheitertUndLegtNichtsAn()
        Assert.ThrowsAny(Of Exception)(Function() GetLastRechNr("Umsaetze_fehlt.bfp"))
        Assert.False(File.Exists(Kasse.Daten & "Umsaetze_fehlt.bfp"))
    End Sub

    ' COUNTER-Schlüssel werden wie bei Jet nach dem Löschen nicht wieder vergeben.
    <Fact>
    Public Sub Kunden_IDsWerdenNachDemLoeschenNichtWiederVergeben()
        Try
            ErstelleKundenInDatenbank("RG-1")
            ErstelleKundenInDatenbank("RG-2")
            Dim geloescht = Zahl("Gast.bfp", "SELECT ID FROM Gast WHERE Kundennummer=?", "RG-2")
            LoescheKundenAusDerDatenbank("RG-2")
            Assert.Equal(0.0, Zahl("Gast.bfp", "SELECT COUNT(*) FROM Gast WHERE Kundennummer=?", "RG-2"))
            ErstelleKundenInDatenbank("RG-3")
            Assert.True(Zahl("Gast.bfp", "SELECT ID FROM Gast WHERE Kundennummer=?", "RG-3") > geloescht)
        Finally
            LoescheKundenAusDerDatenbank("RG-1")
            LoescheKundenAusDerDatenbank("RG-3")
        End Try
    End Sub

    ' GetNextRechNr zählt in Umsaetze.bfp hoch und liest die eigene Nummer über die Stationskennung zurück.
    <Fact>
    Public Sub Rechnungsnummern_LaufenOhneLueckeWeiter()
        Dim letzte = GetLastRechNr()
        Assert.Equal(letzte + 1, GetNextRechNr())
        Assert.Equal(letzte + 2, GetNextRechNr())
        Assert.Equal(letzte + 2, GetLastRechNr())
    End Sub

    ' frm_buchen.Abrechnung.vb schreibt alle Werte der Rechnung als Text im deutschen Format ("1,5", "14.12.2026 13:35:41");
    ' sie müssen als Zahl und Datum in der Datenbank stehen, sonst stimmen Summen und Datumsbereiche nicht.
    <Fact>
    Public Sub Rechnung_DeutscheZahlenUndDatenStehenAlsZahlUndDatum()
        Const TN = 77
        Dim sicherung = Tischliste(TN)
        ReDim TischArtikelListe(0 To MaxArtikelAufTischEver)
        TischArtikelListe(1) = New TischArtikelStructure With {.Artikelnummer = "5", .Bezeichnung = "Kaffee", .Artikelgruppe = "Getränke", .Menge = 1.5, .Preis = 3.3, .Normalpreis = 3.3, .Steuer = 20, .Normalsteuer = 20, .InterneSubID = -1, .Zusatztext = "", .Speisenfolge = ""}
        SpeichereTischInhalt(TN)
        Tischliste(TN).belegt = True
        Tischliste(TN).BedienerIndex = 1
        Tischliste(TN).BedienerName = Bediener(1).Name
        Tischliste(TN).Buchungs_ID = "RG-77"
        Tischliste(TN).Kundennummer = ""
        Try
            Using buchen As New frm_buchen
                buchen.Abrechnung(2, TN)
            End Using
        Finally
            Tischliste(TN) = sicherung
            LoescheTischFile(TN)
        End Try
        Dim nr = GetLastRechNr()
        Assert.Equal(4.95, Zahl("Umsaetze.bfp", "SELECT SUM(Menge * Verkaufspreis) FROM Umsaetze WHERE Rechnungsnummer=?", nr), 6)
        Assert.Equal(4.95, Zahl("Umsaetze.bfp", "SELECT SUM(SummeBar) FROM Rechnungen WHERE Rechnungsnummer=?", nr), 6)
        Dim datum = Kasse.Abfrage("Umsaetze.bfp", "SELECT Datum FROM Rechnungen WHERE Rechnungsnummer=?", nr)
        Assert.IsType(Of Date)(datum)
        Assert.True(Math.Abs((CDate(datum) - Now).TotalMinutes) < 5)
    End Sub

    ' Der Tagesabschluss grenzt die Tage mit #Datum#-Bereichen ab (BETWEEN #...# AND #...#): von zwei offenen Tagen
    ' wird nur der erste verbucht. In einer Umsatzdatenbank neben Umsaetze.bfp, wie ComboBox_Datenbank sie wählt; danach
    ' steht der Abschluss in der Auswahl der Abschlüsse.
    <Fact>
    Public Sub Tagesabschluss_VerbuchtNurDieRechnungenDesErstenTages()
        Const Archiv = "Umsaetze_Regeln.bfp"
        Dim tagesende = Kasse.Einstellungen.TagesEnde
        Dim erster = Today.AddDays(-3).AddHours(12), zweiter = Today.AddDays(-2).AddHours(12)
        Try
            ' eine Umsatzdatenbank wie die, die der Reset im Backoffice als Kopie zurücklässt, mit zwei offenen Tagen
            File.Copy(Kasse.Daten & "Umsaetze.bfp", Kasse.Daten & Archiv)
            For Each befehl In {"DELETE FROM Rechnungen", "DELETE FROM Umsaetze", "DELETE FROM Tagesabschluesse", "UPDATE Rechnungsnummer SET Rechnungsnummer = 2"}
                Kasse.Abfrage(Archiv, befehl)
            Next
            For Each r In {New Object() {erster, 1, 12.5}, New Object() {zweiter, 2, 7.0}}
                Kasse.Abfrage(Archiv, "INSERT INTO Rechnungen (Datum, Rechnungsnummer, Zahlart, SummeBar, SummeUnbar, TagabNr) values (?, ?, 'BAR Rechnung', ?, 0, 0)", r)
            Next
            Kasse.Einstellungen.TagesEnde = "05:00"
            Using abschluss As New frm_tagesabschluss
                abschluss.ComboBox_Datenbank.Text = Archiv
                ' was btn_Abschluss_Click vor dem Ermitteln setzt (Abschlussart 1), hier mit der gewählten Datenbank
                GetType(frm_tagesabschluss).GetField("ArtDesTagesabschlusses", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(abschluss, 1)
                abschluss.ErmittleBuchungsDaten()
                Assert.Equal(12.5, abschluss.VerbucheTagesabschluss())
            End Using
            Assert.Equal(1.0, Zahl(Archiv, "SELECT TagabNr FROM Rechnungen WHERE Rechnungsnummer=1"))
            Assert.Equal(0.0, Zahl(Archiv, "SELECT TagabNr FROM Rechnungen WHERE Rechnungsnummer=2"))
            Assert.Equal(12.5, Zahl(Archiv, "SELECT Summe FROM Tagesabschluesse WHERE TagabNr=1"))
            ' die Auswahl der Abschlüsse (Monatssummen, Artikelgruppenbericht) liest ihn aus derselben Datenbank
            Using auswahl As New ComboBox
                BefuelleComboMitTagesabschluessen(auswahl, Archiv, False, False)
                Assert.Equal({"1 | " & erster.AddSeconds(-1).ToString("dd.MM.yyyy HH:mm:ss") & " - " & erster.Date.AddDays(1).AddHours(5).AddSeconds(1).ToString("dd.MM.yyyy HH:mm:ss")}, auswahl.Items.Cast(Of String).ToArray)
            End Using
        Finally
            Kasse.Einstellungen.TagesEnde = tagesende
            File.Delete(Kasse.Daten & Archiv)
        End Try
    End Sub

    ' SchreibeKassenbuchEintrag liest den Saldo der letzten Buchung mit SELECT TOP 1 ... ORDER BY ID DESC.
    <Fact>
    Public Sub Kassenbuch_SaldoFolgtDerLetztenBuchung()
        Dim vorher = If(Kasse.Abfrage("Kassenbuch.bfp", "SELECT MAX(ID) FROM kassenbuch"), Nothing)
        Dim saldo = If(IsDBNull(vorher) OrElse vorher Is Nothing, 0.0, Zahl("Kassenbuch.bfp", "SELECT Saldo FROM kassenbuch WHERE ID=?", vorher))
        Try
            SchreibeKassenbuchEintrag(10.5, 0, "Regel Einlage", "", "Test")
            SchreibeKassenbuchEintrag(0, 3.25, "Regel Ausgabe", "", "Test")
            SchreibeKassenbuchEintrag(2, 0, "Regel Einlage", "", "Test")
            Dim letzte = Kasse.Abfrage("Kassenbuch.bfp", "SELECT MAX(ID) FROM kassenbuch")
            Assert.Equal(saldo + 9.25, Zahl("Kassenbuch.bfp", "SELECT Saldo FROM kassenbuch WHERE ID=?", letzte), 6)
        Finally
            Kasse.Abfrage("Kassenbuch.bfp", "DELETE FROM kassenbuch WHERE Buchungstext LIKE 'Regel %'")
        End Try
    End Sub

    ' Artikel, wie frm_Artikelstamm sie speichert, in einen freien Platz der Artikelliste.
    Private Shared Sub LegeArtikelAn(ParamArray nummern() As String)
        For Each n In nummern
            Artikelliste(MaxArtikelAnzahlEver) = New ArtikelStructure With {.Artikelnummer = n, .Artikelbezeichnung = "Regel " & n, .Artikelgruppe = "Speisen", .Steuer1 = 10}
            AktualisiereArtikelInDatenbank(MaxArtikelAnzahlEver)
        Next
    End Sub

    Private Shared Sub EntferneArtikel(ParamArray nummern() As String)
        For Each n In nummern
            LoescheArtikelAusDerDatenbank(n)
        Next
        ArtikelSucheSQLGlobal = ""
        ArtikelSortierungSQLGlobal = ""
        LadeArtikelDatenbank(0, "")
    End Sub

    ' Die Artikelliste ist nach Nummern sortiert (IIF(ISNUMERIC(..),STRING(..)+..)): Zahlen nach ihrem Wert, dann
    ' Texte ohne Rücksicht auf Groß- und Kleinschreibung.
    <Fact>
    Public Sub Artikelliste_ZahlenNachWertDannTexteOhneGrossKlein()
        Try
            LegeArtikelAn("100", "B5", "a7")
            ArtikelSucheSQLGlobal = ""
            ArtikelSortierungSQLGlobal = ""
            LadeArtikelDatenbank(0, "")
            Dim erwartet = {"1", "2", "3", "4", "5", "10", "11", "12", "100", "a7", "B5"}
            Dim geladen = Enumerable.Range(1, MaxArtikelAnzahlLoaded - 1).Select(Function(i) Artikelliste(i).Artikelnummer).Where(Function(n) erwartet.Contains(n)).ToArray
            Assert.Equal(erwartet, geladen)
        Finally
            EntferneArtikel("100", "B5", "a7")
        End Try
    End Sub

    ' Die Artikelsuche (frm_ArtikelSuche, LIKE '%..%') findet Text ohne Rücksicht auf Groß- und Kleinschreibung, auch bei Umlauten.
    <Fact>
    Public Sub Artikelsuche_FindetOhneGrossKleinAuchUmlaute()
        Try
            Using suche As New frm_ArtikelSuche
                suche.Show()
                suche.textbox_suche.Text = "GEMÜSE"
                suche.btn_suchen.PerformClick()
                Dim gefunden = suche.ListView_ArtikelSuche.Items.Cast(Of ListViewItem).Select(Function(z) z.Text).ToArray
                Assert.Contains("10", gefunden)
                Assert.DoesNotContain("11", gefunden)
                suche.Close()
            End Using
        Finally
            EntferneArtikel()
        End Try
    End Sub

#End Region

#Region "Allgemeine Funktionen"

    ' Fünf-Rappen-Rundung am Bon über RoundCorrect: 1,5 x 3,05 = 4,575 wird kaufmännisch auf 4,60 gerundet, auch wenn
    ' die Gleitkommazahl knapp darunter liegt (4,57499..); nicht 4,55. Der Beleg wird über den VPE-Ersatz als lesbarer
    ' Text gedruckt.
    <Fact>
    Public Sub Bon_FuenfRappenRundungKaufmaennischUndLesbarGedruckt()
        Dim rundung = Kasse.Einstellungen.FuenfRappenRundung
        Dim ordner = Path.Combine(Path.GetTempPath(), "VPE_Ausgabe")
        Dim vorher = If(Directory.Exists(ordner), Directory.GetFiles(ordner), {})
        Try
            Kasse.Einstellungen.FuenfRappenRundung = True
            Dim daten As New DruckStructure(1000)
            daten.Rechnungsnummer = 4711 : daten.Datum = Now : daten.Tischnummer = 3 : daten.Bedienername = Bediener(1).Name
            daten.Zahlart = Zahlungsarten(3).Bezeichnung
            daten.DruckArtikel(1).Artikelnummer = "4" : daten.DruckArtikel(1).Artikelbezeichnung = "Wein 1/8 l"
            daten.DruckArtikel(1).Menge = 1.5 : daten.DruckArtikel(1).Preis = 3.05 : daten.DruckArtikel(1).Steuer = 20
            Using report As New IDEALSoftware.VpeProfessional.VpeControl
                ErstelleRechnung(report, Nothing, Zahlungsarten(3).Formular, False, "Bondrucker", daten)
                report.PrintDoc(False)
            End Using
        Finally
            Kasse.Einstellungen.FuenfRappenRundung = rundung
        End Try
        Dim text = Directory.GetFiles(ordner).Except(vorher).Select(Function(d) File.ReadAllText(d)).Single(Function(t) t.Contains(" 4711"))
        Assert.Contains("Wein 1/8 l", text)
        Assert.Contains("4,60", text)
        Assert.DoesNotContain("4,55", text)
    End Sub

    ' Die Steuerprüfung (Start, Systemeinstellungen) meldet die Artikel, deren Satz keiner der Sätze 1 bis 4 ist, und nur diese:
    ' ein Artikel mit 7 % ja, einer mit dem vierten Satz nicht.
    <Fact>
    Public Sub Steuerpruefung_MeldetNurArtikelMitFremdemSatz()
        Dim meldung As String
        Try
            For Each satz In {7.0, Steuersatz(4)}
                LegeArtikelAn(If(satz = 7, "R-fremd", "R-vier"))
                Artikelliste(MaxArtikelAnzahlEver).Steuer1 = satz
                AktualisiereArtikelInDatenbank(MaxArtikelAnzahlEver)
            Next
            LadeArtikelDatenbank(0, "")
            meldung = PruefeSteuersaetze()
        Finally
            EntferneArtikel("R-fremd", "R-vier")
        End Try
        Dim zeilen = meldung.Split({ChrW(13), ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Contains("R-fremd Regel R-fremd: 7,00%", zeilen)
        Assert.DoesNotContain(zeilen, Function(z) z.StartsWith("R-vier") Or z.StartsWith("1 Cola"))
    End Sub

    ' Beträge in der XML an die Signatureinheit stehen mit Punkt und ohne Tausendertrennung, auch unter deutschen Regionseinstellungen.
    <Fact>
    Public Sub SignaturXml_BetraegeMitDezimalpunkt()
        Assert.Equal(" T='1234.5'", XMLTag_Hinzufuegen(1234.5, "T"))
        Assert.Equal(" Amt='0.3'", XMLTag_Hinzufuegen(0.1 + 0.2, "Amt"))
        Assert.Equal(" Amt='-12'", XMLTag_Hinzufuegen(-12, "Amt"))
    End Sub

    ' Der Inhalt eines Tisches geht über Serialize/Deserialize in Tische\<Nr>.bfpdat und kommt beim Öffnen zurück; gleiche
    ' Zeilen (Artikel, Preis, Zusatztext) werden dabei zusammengefasst, eine Zeile mit anderem Zusatztext bleibt eigen.
    <Fact>
    Public Sub Tischdatei_KommtZurueckGleicheZeilenZusammengefasst()
        Const TN = 78
        Try
            ReDim TischArtikelListe(0 To MaxArtikelAufTischEver)
            Dim cola As New TischArtikelStructure With {.Artikelnummer = "1", .Bezeichnung = "Cola 0,5 l", .Menge = 1, .Preis = 3.5, .Normalpreis = 3.5, .Steuer = 20, .InterneSubID = -1, .Zusatztext = "", .Untertisch = 0}
            TischArtikelListe(1) = cola
            TischArtikelListe(2) = cola : TischArtikelListe(2).Menge = 2
            TischArtikelListe(3) = cola : TischArtikelListe(3).Zusatztext = "ohne Eis"
            SpeichereTischInhalt(TN)
            ReDim TischArtikelListe(0 To MaxArtikelAufTischEver)
            LadeTischInhalt(TN, True)
            Assert.Equal({3.0, 0.0, 1.0}, {TischArtikelListe(1).Menge, TischArtikelListe(2).Menge, TischArtikelListe(3).Menge})
            Assert.Equal("Cola 0,5 l", TischArtikelListe(1).Bezeichnung)
            Assert.Equal(3.5, TischArtikelListe(1).Preis)
            Assert.Equal("ohne Eis", TischArtikelListe(3).Zusatztext)
        Finally
            LoescheTischFile(TN)
        End Try
    End Sub

    ' Leere Zeilen einer Tischbuchung fallen heraus, auch zwei hintereinander; die Unterzeile zeigt danach auf die neue
    ' Stelle ihres Artikels, und Hauptzeilen (-1) bleiben Hauptzeilen.
    <Fact>
    Public Sub Tischbuchung_LeereZeilenFallenHerausUnterzeileBleibtAmArtikel()
        ReDim HilfsTischArtikelListe(0 To MaxArtikelAufTischEver)
        Dim zeilen = {("Cola", -1), ("", 0), ("", 0), ("Pizza", -1), ("ohne Zwiebel", 4), ("Bier", -1)}
        For i = 0 To 5
            HilfsTischArtikelListe(i + 1) = New TischArtikelStructure With {.Bezeichnung = zeilen(i).Item1, .InterneSubID = zeilen(i).Item2, .InterneID = i + 1}
        Next
        EntferneLeereStellenAusTischbuchung(6)
        Assert.Equal({"Cola", "Pizza", "ohne Zwiebel", "Bier", ""}, Enumerable.Range(1, 5).Select(Function(i) HilfsTischArtikelListe(i).Bezeichnung & ""))
        Assert.Equal({-1, -1, 2, -1}, Enumerable.Range(1, 4).Select(Function(i) HilfsTischArtikelListe(i).InterneSubID))
    End Sub

    ' Die Bedienerauswahl (Berichte, Tagesabschluss) kommt aus User.bfp: Eintrag i ist Bediener i, denn die Berichte
    ' filtern mit SelectedIndex als Bedienernummer.
    <Fact>
    Public Sub BedienerCombo_EintragIIstBedienerI()
        Using auswahl As New ComboBox
            BefuelleComboMitBediener(auswahl)
            Assert.True(auswahl.Items.Count > 5)
            For i = 1 To 5
                Assert.Equal(Bediener(i).Name, CStr(auswahl.Items(i)))
            Next
        End Using
    End Sub

#End Region

#Region "Geräte-Ersatz"

    ' Ohne Leser meldet das Fingerprint-Fenster, dass kein Leser angeschlossen ist, und läuft weiter. Die Meldung schließt
    ' ein Zeitgeber dieses Threads (laufen andere UI-Threads, etwa der PDA-Server, tickt der von Dialoge nicht immer hier).
    <Fact>
    Public Sub Fingerprint_OhneLeserKommtDieMeldung()
        Dim zuvor = Dialoge.Meldungen.Count, gesehen As New List(Of String)
        Using uhr As New Timer With {.Interval = 50}
            AddHandler uhr.Tick, Sub()
                                     For Each m In Application.OpenForms.OfType(Of FRM_Messagebox).Where(Function(x) x.Visible).ToList
                                         gesehen.Add(m.Label_Nachricht.Text)
                                         m.Button_OK.PerformClick()
                                     Next
                                 End Sub
            uhr.Start()
            Using fenster As New frm_Fingerprint
                fenster.Show()
                fenster.Close()
            End Using
        End Using
        Assert.Contains(gesehen.Concat(Dialoge.Meldungen.Skip(zuvor)), Function(t) t.StartsWith("Es scheint kein Fingerprint-Reader angeschlossen zu sein!"))
    End Sub

#End Region

End Class
