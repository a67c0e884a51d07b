Imports System.Reflection
Imports QuavoTra

' Berichte, Abschlüsse, Lager und Zeiterfassung: jede Aufgabe über das Formular, das der
' Menüpunkt öffnet, und dessen Knöpfe; Umsätze entstehen über den Rechnungsweg der Kasse.
Public Class BerichteTests

#Region "Hilfen"

    ' Die Formulare der Kasse (ihre Standardinstanzen, wie das Programm sie öffnet)
    Friend Shared ReadOnly Property Forms As QuavoTra.My.MyProject.MyForms
        Get
            ' Returns the program's own default-instance collection, so each test drives the same
            ' form objects the program opens. A default form that was closed after Show is
            ' disposed, and the next access through this collection creates a fresh instance.
            Return QuavoTra.My.MyProject.Forms
        End Get
    End Property

    ' Ein Verkauf über den Rechnungsweg der Kasse: Artikel auf den Tisch buchen (frm_buchen.BucheArtikel), an Küche/Protokoll
    ' senden (NeueArtikelVerarbeiten), Tisch speichern und mit der Zahlart abrechnen (frm_buchen.Abrechnung).
    ' Gibt die Rechnungsnummer zurück.
    Friend Shared Function Verkaufe(zahlart As Integer, ParamArray artikel() As String) As Long
        ' Sells to no customer: an empty customer number is passed on to VerkaufeAn, which stores
        ' it on the table unchanged.
        Return VerkaufeAn("", zahlart, artikel)
    End Function

    ''' <summary>
    ''' Books a complete sale on a free table and settles it. The order matters: the table is
    ''' loaded, then articles are booked, then the table is marked and saved, and only then is it
    ''' settled. The return value is whatever GetLastRechNr reports afterwards, so it is the new
    ''' invoice only if nothing else writes an invoice in between.
    ''' </summary>
    Friend Shared Function VerkaufeAn(kunde As String, zahlart As Integer, ParamArray artikel() As String) As Long
        Bereit()
        ' The sale is always made by operator 1, which is why the report tests expect
        ' "Administrator" and filter on BedienerNummer = 1.
        BedienerIndex = 1
        ' Reloads the table list from the database, so the free-table check below sees what
        ' earlier tests left behind rather than stale memory.
        LadeTischDatenbank(0)
        ' Range(150, MaxTischAnzahlEver - 150) yields tables 150 through MaxTischAnzahlEver - 1.
        ' The first one that is neither occupied nor locked and has a zero sum is used. First
        ' throws if no such table exists.
        Dim tisch = Enumerable.Range(150, MaxTischAnzahlEver - 150).First(Function(t) Not Tischliste(t).belegt AndAlso Not Tischliste(t).Gesperrt AndAlso Tischliste(t).Summe = 0)
        Tischnummer = tisch
        LadeTischInhalt(tisch)
        For Each a In artikel
            ' Each ParamArray entry is an article number booked with quantity 1, so Verkaufe(3,
            ' "12", "12") puts two separate single bookings of the same article on the table.
            Forms.frm_buchen.BucheArtikel(a, 1, -1)
        Next
        Tischliste(tisch).belegt = True
        Tischliste(tisch).BedienerIndex = BedienerIndex
        Tischliste(tisch).BedienerName = Bediener(BedienerIndex).Name
        ' The booking ID is twelve timestamp digits followed by the table number. For example,
        ' table 150 gives 12 + 3 = 15 characters; tables below 1000 give 13 to 15 characters,
        ' which the credit-note test relies on.
        Tischliste(tisch).Buchungs_ID = Now.ToString("yyMMddHHmmss") & tisch.ToString
        Tischliste(tisch).Kundennummer = kunde
        ' The new articles are processed before saving, so kitchen and log handling see them as
        ' newly booked. The table content and the table database are then written before
        ' Abrechnung reads them.
        Forms.frm_buchen.NeueArtikelVerarbeiten(tisch)
        SpeichereTischInhalt(tisch)
        SchreibeTischDatenbank(tisch)
        ' "Standard" als Drucker fragt erst nach dem Standarddrucker (frm_Zahlungsarten); hier gleich ein Drucker
        Dim drucker = Zahlungsarten(zahlart).Drucker
        ' The payment type's printer is overridden only for this settlement. The Finally block
        ' puts the saved value back even when Abrechnung throws, so later tests and reloads see
        ' the original printer.
        Zahlungsarten(zahlart).Drucker = "Bondrucker"
        Try
            Forms.frm_buchen.Abrechnung(zahlart, tisch)
        Finally
            Zahlungsarten(zahlart).Drucker = drucker
        End Try
        Return GetLastRechNr("Umsaetze.bfp")
    End Function

    ' Start hinter den Lizenzprüfungen; die Uhr der Dialoghilfe läuft (sie schließt unerwartete Meldungen)
    Friend Shared Sub Bereit()
        ' Kasse.Starte runs on every call; only the dialog-helper registration below is guarded.
        Kasse.Starte()
        Static uhr As Boolean
        ' The Static flag is shared by all calls in the process, so the no-op answer for "-" is
        ' registered only on the first call to Bereit.
        If Not uhr Then Dialoge.Beantworte("-", Sub(f) Return)
        uhr = True
    End Sub

    ' Tagesabschluss über frm_tagesabschluss (Abschluss, dann "als PDF"); gibt seine Nummer zurück
    Friend Shared Function Abschluss() As Integer
        ' The number is predicted before closing as MAX(TagAbNr) + 1 from the invoices table, for
        ' example 6 when the highest closing so far is 5. It is returned unchanged, so callers
        ' rely on the closing actually taking that number.
        Dim nr = CInt(Kasse.Abfrage("Umsaetze.bfp", "SELECT MAX(TagAbNr) + 1 FROM Rechnungen"))
        ' offene Tische (anderer Tests) bleiben offen, ohne Rückfrage
        MitEinstellungen(Sub()
                             ' All four steps run inside MitEinstellungen, so the end of the
                             ' booking day is 05:00 during Load and both button clicks, and the
                             ' previous settings return after Close.
                             Dim f = Zeige(Forms.frm_tagesabschluss)
                             Klick(f, "btn_Abschluss")
                             ' Abschluss must be clicked before the PDF button, because the PDF
                             ' prints the closing that the first click just created.
                             Klick(f, "btn_DruckPDF")
                             f.Close()
                         End Sub, "TagesEnde", "05:00", "OffeneTischeAmTagesabschluss", True)
        Return nr
    End Function

    ' Öffnet den Tagesbericht mit eingestelltem Buchungstagende (bei "00:01" fragt sein Load erst danach)
    Friend Shared Function Tagesbericht() As Form
        Dim f As Form = Nothing
        ' The setting is only in force while Zeige runs Load. The form stays open after the old
        ' values are restored, and callers must close it themselves.
        MitEinstellungen(Sub() f = Zeige(Forms.frm_tagesabschluss), "TagesEnde", "05:00")
        Return f
    End Function

    ' Öffnet ein Formular (sein Load läuft wie bei ShowDialog); Meldungen beantwortet Dialoge
    Friend Shared Function Zeige(Of T As Form)(f As T) As T
        ' Show raises Load before returning, and DoEvents then drains the queued window messages.
        ' Because the parameter is generic, callers get back the concrete form type and can reach
        ' its members directly (for example f.listview_kassenbuch).
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Friend Shared Function Feld(f As Form, name As String) As Control
        ' Searches all nested containers. The index (0) throws if no control has that name, so a
        ' misspelled name fails the test at this point.
        Return f.Controls.Find(name, True)(0)
    End Function

    Friend Shared Sub Klick(f As Form, knopf As String)
        ' The cast throws if the named control is not a Button. PerformClick raises Click only
        ' when the button can be selected, so a hidden or disabled button does nothing.
        CType(Feld(f, knopf), Button).PerformClick()
    End Sub

    ' Eine Taste in einem Eingabefeld loslassen (löst dessen KeyUp aus)
    Friend Shared Sub Taste(feld As Control, taste As Keys)
        ' OnKeyUp is protected, so reflection is used to call it. This raises the control's KeyUp
        ' handlers exactly as a released key would, without needing keyboard focus.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(feld, {New KeyEventArgs(taste)})
    End Sub

    ' Der Text, den der VPE-Ersatz in eine PDF-Datei geschrieben hat
    Friend Shared Function PdfText(datei As String) As String
        ' The raw bytes are read with a fixed encoding so that the PDF text operators can be
        ' matched as plain characters.
        Dim roh = IO.File.ReadAllText(datei, Text.Encoding.GetEncoding(28591))
        Return String.Join(vbLf, Text.RegularExpressions.Regex.Matches(roh, "\((.*)\) Tj").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value.Replace("\(", "(").Replace("\)", ")").Replace("\\", "\")))
    End Function

    ' Führt die Aktion mit geänderten Einstellungen aus (Paare Name, Wert) und stellt sie danach wieder her
    Friend Shared Sub MitEinstellungen(aktion As Action, ParamArray paare() As Object)
        ' Old values are read before anything is set. Index i of alt belongs to pair 2*i. For
        ' ("TagesEnde", "05:00", "X", True), alt holds two values, and the restore loop maps i = 0
        ' to alt(0) and i = 2 to alt(1).
        Dim alt = Enumerable.Range(0, paare.Length \ 2).Select(Function(i) Kasse.Einstellungen(CStr(paare(2 * i)))).ToArray
        For i = 0 To paare.Length - 1 Step 2
            ' Names sit at even positions and values at the following odd positions. If a name
            ' appears twice, the later value wins.
            Kasse.Einstellungen(CStr(paare(i))) = paare(i + 1)
        Next
        Try
            aktion()
        Finally
            ' The restore runs in Finally, so assertions that fail inside the action, as in the
            ' export test, still leave the settings as they were.
            For i = 0 To paare.Length - 1 Step 2
                Kasse.Einstellungen(CStr(paare(i))) = alt(i \ 2)
            Next
        End Try
    End Sub

    Friend Shared Function TempPdf() As String
        ' Many report forms print to the same temp.pdf, so each call reads whatever was printed
        ' last. This is why the tests call it right after each print click rather than caching the
        ' text.
        Return PdfText(Path.Combine(Kasse.Daten, "PDF", "temp.pdf"))
    End Function

    ' Was der VPE-Ersatz seit dem Zeitpunkt gedruckt hat (PrintDoc)
    Friend Shared Function Gedruckt(seit As Date) As String
        Dim ordner = Path.Combine(Path.GetTempPath(), "VPE_Ausgabe")
        ' Only Druck_*.txt files written at or after the given time are collected, and their
        ' contents are joined with line feeds. Callers take the time a second before the action,
        ' so output from that whole second counts. GetFiles throws if the output folder does not
        ' exist yet.
        Return String.Join(vbLf, Directory.GetFiles(ordner, "Druck_*.txt").Where(Function(d) File.GetLastWriteTime(d) >= seit).Select(Function(d) File.ReadAllText(d)))
    End Function

    ' Führt die Aktion mit eingeschaltetem Mailversand an einen SMTP-Empfänger auf diesem Rechner aus (dazu weitere
    ' Einstellungspaare); gibt den SMTP-Dialog zurück.
    Friend Shared Function MitPost(aktion As Action, ParamArray paare() As Object) As String
        Dim server As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        server.Start()
        ' The transcript is written by the receiver thread and read by the caller, so both sides
        ' lock on it.
        Dim post As New Text.StringBuilder
        Dim empfang As New Threading.Thread(Sub()
                                                 Try
                                                     ' Only one client connection is accepted. A second
                                                     ' mail sent over a new connection within the same
                                                     ' action would not be answered.
                                                     Using c = server.AcceptTcpClient(), s = c.GetStream(), r As New StreamReader(s), w As New StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                                                         w.WriteLine("220 test")
                                                         ' After DATA, every line is message body until a
                                                         ' line holding only ".", which is then acknowledged
                                                         ' with 250.
                                                         Dim daten = False
                                                         Do
                                                             Dim z = r.ReadLine()
                                                             ' ReadLine returns Nothing once the client closes
                                                             ' the connection, which ends the session and lets
                                                             ' the thread finish.
                                                             If z Is Nothing Then Exit Do
                                                             SyncLock post
                                                                 post.AppendLine(z)
                                                             End SyncLock
                                                             If daten Then
                                                                 If z = "." Then daten = False : w.WriteLine("250 ok")
                                                             ElseIf z.StartsWith("DATA") Then
                                                                 daten = True : w.WriteLine("354 go")
                                                             Else
                                                                 ' QUIT is answered with 221. Every other command is
                                                                 ' accepted with a bare 250, so the client is offered
                                                                 ' no extensions and no login step.
                                                                 w.WriteLine(If(z.StartsWith("QUIT"), "221 bye", "250 ok"))
                                                             End If
                                                         Loop
                                                     End Using
                                                 Catch ex As Net.Sockets.SocketException
                                                 End Try
                                             End Sub) With {.IsBackground = True}
        ' The receiver must be running before the action, because the program connects while the
        ' click is still being handled.
        empfang.Start()
        Try
            MitEinstellungen(aktion, paare.Concat({"EmailAktiv", True, "EmailPort", CType(server.LocalEndpoint, Net.IPEndPoint).Port, "EmailSSL", False}).ToArray)
            ' Waits at most ten seconds for the client to close, then goes on whether or not the
            ' thread has finished.
            empfang.Join(10000)
        Finally
            ' Stopping the listener makes a still-blocked AcceptTcpClient throw a SocketException,
            ' which the thread swallows, so the method never hangs when no mail was sent.
            server.Stop()
        End Try
        SyncLock post
            ' Only the client's lines are recorded, not the replies. Tests therefore look for the
            ' client's "RCPT TO:" command and the attachment's "filename=" header.
            Return post.ToString
        End SyncLock
    End Function

    ' Ein freier Port auf diesem Rechner
    Friend Shared Function FreierPort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        ' The port is released before returning, so the caller binds it again itself; it is free
        ' at this moment, not reserved.
        FreierPort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
    End Function

#End Region

#Region "Tagesbericht, Tagesabschluss, Buchungstag"

    <Fact>
    Public Sub Tagesabschluss_als_PDF_verbucht_alle_offenen_Rechnungen()
        Verkaufe(3, "1", "11")
        ' Sums every invoice not yet assigned to a closing, including sales left by earlier tests,
        ' because the closing books all of them.
        Dim offen = CDbl(Kasse.Abfrage("Umsaetze.bfp", "SELECT SUM(SummeBar + SummeUnbar) FROM Rechnungen WHERE TagabNr = 0"))
        Dim nr = Abschluss()
        Assert.Equal(0L, CLng(Kasse.Abfrage("Umsaetze.bfp", "SELECT COUNT(*) FROM Rechnungen WHERE TagabNr = 0")))
        ' Compared to two decimal places, because the closing stores its total as a floating-point
        ' value.
        Assert.Equal(offen, CDbl(Kasse.Abfrage("Umsaetze.bfp", "SELECT Summe FROM Tagesabschluesse WHERE TagabNr = ?", nr)), 2)
        Dim pdf = PdfText(Path.Combine(Kasse.Daten, "PDF", "Tagesabschluss_" & nr & ".pdf"))
        Assert.Contains("Wiener Schnitzel", pdf)
        ' Demo: Nummer und Summe durchgestrichen verfälscht
        Assert.Contains("Demo " & nr & "345", pdf)
        ' The demo total is the real sum times 1.5, formatted by FormatNumber with two decimals in
        ' the current culture. For example, 20 open becomes the text for 30 with two decimals.
        Assert.Contains("DEMO: " & FormatNumber(offen * 1.5, 2), pdf)
    End Sub

    <Fact>
    Public Sub Tageszwischenbericht_zeigt_offene_Umsaetze_ohne_abzuschliessen()
        Verkaufe(3, "4")
        Dim f = Tagesbericht()
        ' The interim report must be selected before printing. The same form is reused below for
        ' the per-operator report, and each print overwrites temp.pdf.
        Klick(f, "btn_Zwischenbericht")
        Klick(f, "btn_DruckPDF")
        Assert.Contains("Tageszwischenbericht", TempPdf())
        Assert.Contains("Wein 1/8 l", TempPdf())
        ' nur für einen Mitarbeiter (Eintrag i der Auswahl = Bediener i)
        CType(Feld(f, "ComboBox_Mitarbeiter"), ComboBox).SelectedIndex = 1
        Klick(f, "btn_DruckPDF")
        f.Close()
        Assert.Contains("Mitarbeiterdetailbericht", TempPdf())
        Assert.Contains("Administrator", TempPdf())
        Assert.Contains("Wein 1/8 l", TempPdf())
        ' The interim report must not close anything, so invoices without a closing number still
        ' exist afterwards.
        Assert.True(CLng(Kasse.Abfrage("Umsaetze.bfp", "SELECT COUNT(*) FROM Rechnungen WHERE TagabNr = 0")) > 0)
        Assert.Contains(Dialoge.Meldungen, Function(m) m.Contains("KEIN TAGESABSCHLUSS"))
    End Sub

    ' Zwei offene Buchungstage: das Protokoll nennt den abgeschlossenen (ältesten) Tag, nicht den danach noch offenen
    <Fact>
    Public Sub Tagesabschluss_protokolliert_den_abgeschlossenen_Tag()
        ' The first closing clears all older open sales, so only the two sales below are open when
        ' the second closing runs.
        Verkaufe(3, "5")
        Abschluss()
        Dim alt = Verkaufe(3, "5")
        Verkaufe(3, "5")
        Dim beginn = Today.AddDays(-3).AddHours(12)
        ' One of the two invoices is moved to noon three days ago, which makes it the oldest open
        ' booking day.
        Kasse.Abfrage("Umsaetze.bfp", "UPDATE Rechnungen SET Datum = ? WHERE Rechnungsnummer = ?", beginn, alt)
        Dim nr = Abschluss()
        ' With the day ending at 05:00, a day starting at noon three days ago ends at 05:00 two
        ' days ago. The log therefore names that range and not today's still-open sale.
        Assert.Equal("Tagesabschluss PDF " & beginn.ToString() & " - " & Today.AddDays(-2).AddHours(5).ToString(),
                     CStr(Kasse.Abfrage("Protokoll.bfp", "SELECT Logeintrag FROM Protokoll WHERE Logeintrag LIKE 'Tagesabschluss PDF %' AND Buchungsnummer = ?", nr.ToString)))
    End Sub

    <Fact>
    Public Sub Tagesabschluss_Nachdruck_liest_den_gespeicherten_Abschluss()
        Verkaufe(3, "5")
        Dim nr = Abschluss()
        Dim f = Tagesbericht()
        Klick(f, "btn_Nachdruck")
        Dim liste = CType(Feld(f, "ComboBox_Nachdruck"), ComboBox)
        ' Archive entries start with "<number> |". If no entry matches, FindIndex returns -1, and
        ' setting SelectedIndex to -1 only clears the selection.
        liste.SelectedIndex = liste.Items.Cast(Of String).ToList.FindIndex(Function(s) s.StartsWith(nr & " |"))
        Klick(f, "btn_DruckPDF")
        f.Close()
        Assert.Contains("Tagesabschluss Kopie", TempPdf())
        Assert.Contains("Kaffee", TempPdf())
    End Sub

    ' Der Abschluss geht als PDF per Mail und als SMS an den Chef (SMS-Dienst als Stellvertreter auf diesem Rechner)
    <Fact>
    Public Sub Tagesabschluss_geht_per_Mail_und_SMS_an_den_Chef()
        Verkaufe(3, "3")
        Dim sms = ""
        Dim dienst As New Net.HttpListener
        ' The SMS receiver listens on a free loopback port under the path /api/sms/.
        dienst.Prefixes.Add("http://127.0.0.1:" & FreierPort() & "/api/sms/")
        dienst.Start()
        ' BeginGetContext serves exactly one request. The whole request body is URL-decoded into
        ' sms, and a fixed three-byte body is written back before the response is closed.
        dienst.BeginGetContext(Sub(ar)
                                   Dim k = dienst.EndGetContext(ar)
                                   sms = Net.WebUtility.UrlDecode(New StreamReader(k.Request.InputStream).ReadToEnd)
                                   k.Response.OutputStream.Write({49, 48, 48}, 0, 3)
                                   k.Response.Close()
                               End Sub, Nothing)
        Dim nr As Integer
        Dim post As String
        Try
            ' nr is assigned inside the lambda, so it holds the closing number once MitPost
            ' returns. Appending "x" to the prefix keeps the configured SMS URL under the
            ' listener's path.
            post = MitPost(Sub() nr = Abschluss(), "EmailBerichte", True, "EmailEmpfaenger", "chef@example.org",
                           "SMSAPI", "schluessel", "SMSTagab", True, "SMSEmpfaenger", "+43664000000", "SMSServerURL", dienst.Prefixes.First & "x")
        Finally
            ' The listener is closed in Finally, so a failing closing does not leave the port
            ' bound.
            dienst.Close()
        End Try
        Assert.Contains("RCPT TO:<chef@example.org>", post)
        ' The regex allows the file name with or without a quote after "filename=".
        Assert.Matches("filename=""?TagesabschlussNr" & nr & ".pdf", post)
        Assert.StartsWith("to=+43664000000&from=", sms)
        Assert.Contains("text=Tagesabschluss Nr. " & nr, sms)
    End Sub

    <Fact>
    Public Sub Buchungstag_Grenze_wird_beim_Tagesbericht_festgelegt()
        Bereit()
        Dim tagesende = Kasse.Einstellungen.TagesEnde
        ' The start of the new day is set directly, so the Load of the daily report asks for it.
        ' The old value is put back in Finally.
        Kasse.Einstellungen.TagesEnde = "00:01"
        Try
            ' The answer is registered before the form is shown, because the booking-day dialog
            ' opens from within Load.
            Dialoge.Beantworte("FRM_BuchungsTagBeginnt", Sub(f)
                                                             Feld(f, "ComboBox_Tagesende").Text = "04:00"
                                                             Klick(f, "btn_festlegen")
                                                         End Sub)
            Zeige(Forms.frm_tagesabschluss).Close()
            Assert.Equal("04:00", Kasse.Einstellungen.TagesEnde)
            ' Exactly one log entry is expected, so this exact change must be logged only once in
            ' the shared log database.
            Assert.Equal(1L, CLng(Kasse.Abfrage("Protokoll.bfp", "SELECT COUNT(*) FROM Protokoll WHERE Logeintrag = 'Tagesende Zeit auf 04:00 gesetzt'")))
        Finally
            Kasse.Einstellungen.TagesEnde = tagesende
        End Try
    End Sub

#End Region

#Region "Auswertungen"

    <Fact>
    Public Sub Mitarbeiterbericht_als_PDF()
        Verkaufe(3, "12")
        Dim f = Zeige(Forms.frm_bedienerabrechnung)
        Klick(f, "btn_PDF")
        ' derselbe Bericht per Mail (die Adresse fragt ein Eingabefenster ab)
        Dialoge.Klicke("Button_OK", "chef@example.org")
        Dim post = MitPost(Sub() Klick(f, "Button_Emailversand"))
        f.Close()
        ' Computed after the report, from the same open invoices of operator 1 that the report
        ' sums.
        Dim offen = CDbl(Kasse.Abfrage("Umsaetze.bfp", "SELECT SUM(SummeBar + SummeUnbar) FROM Rechnungen WHERE TagabNr = 0 AND BedienerNummer = 1"))
        Assert.Contains("1 Administrator", TempPdf())
        ' Either label is accepted. The amount follows on the next line, because PdfText puts each
        ' text operand on its own line.
        Assert.Matches("(Gesamtumsatz|Gesamtsumme):\n" & FormatNumber(offen, 2), TempPdf())
        Assert.Contains("RCPT TO:<chef@example.org>", post)
        Assert.Matches("filename=""?Mitarbeiterbericht_" & Today.ToShortDateString & ".pdf", post)
    End Sub

    <Fact>
    Public Sub Bonierbericht_listet_die_Bonierungen_des_Tages()
        Verkaufe(3, "10")
        Dim f = Zeige(Forms.frm_bonierbericht)
        Dim liste = CType(Feld(f, "ListView_Bonierungen"), ListView)
        ' In the listing, column 4 holds the article name and column 8 its status.
        Assert.Contains(liste.Items.Cast(Of ListViewItem), Function(z) z.SubItems(4).Text = "Gemüsesuppe" AndAlso z.SubItems(8).Text = "boniert")
        f.Close()
    End Sub

    <Fact>
    Public Sub Artikelgruppenbericht_als_PDF()
        Verkaufe(3, "3")
        Dim f = Zeige(Forms.frm_Artikelgruppenbericht)
        ' The article group is set through the combo text before the report is built; printing
        ' only works on a built report.
        Feld(f, "ComboBox_Artikelgruppe").Text = "Getränke"
        Klick(f, "btn_erstellen")
        Klick(f, "btn_pdf")
        f.Close()
        Assert.Contains("Bier 0,5 l", TempPdf())
    End Sub

    <Fact>
    Public Sub Monatskontrollliste_summiert_die_Abschluesse_des_Monats()
        Verkaufe(3, "2")
        Dim nr = Abschluss()
        Dim f = Zeige(Forms.FRM_Monatssummen)
        Klick(f, "btn_erstellen")
        Klick(f, "btn_pdf")
        f.Close()
        Assert.Contains("Tagesabschlüsse für Monat:", TempPdf())
        ' Closing numbers appear with four digits, so closing 7 is found as "0007".
        Assert.Contains(nr.ToString("0000"), TempPdf())
    End Sub

    <Fact>
    Public Sub Zahlartbericht_summiert_je_Zahlart()
        ' The card terminal dialog is answered in advance by choosing a partial amount, so payment
        ' type 5 completes without input.
        Dialoge.Beantworte("frm_Zahlungsterminal", Sub(t) Klick(t, "btn_teilbetrag"))
        Verkaufe(5, "11")
        Dim f = Zeige(Forms.frm_Zahlartenauswertung)
        Dim liste = CType(Feld(f, "ListView_Zahlarten"), ListView)
        Dim ec = liste.Items.Cast(Of ListViewItem).First(Function(z) z.Text = "EC-Karte")
        ' Uses >= because earlier sales with the same payment type also count toward the card
        ' total. Article 11 alone contributes 14.90, and CDbl parses the cell text in the current
        ' culture.
        Assert.True(CDbl(ec.SubItems(3).Text) >= 14.9)
        f.Close()
    End Sub

    <Fact>
    Public Sub Gutscheinauswertung_zaehlt_verkaufte_Gutscheine()
        Bereit()
        ' ein Gutscheinartikel der Gruppe "Gutschein" (wie im Artikelstamm angelegt), nur im Speicher
        Dim i = MaxArtikelAnzahlLoaded
        Artikelliste(i) = Artikelliste(1)
        Artikelliste(i).Artikelnummer = "GS25" : Artikelliste(i).Artikelbezeichnung = "Gutschein 25"
        Artikelliste(i).Artikelgruppe = "Gutschein" : Artikelliste(i).Gutschein = True : Artikelliste(i).Preis1 = 25
        MaxArtikelAnzahlLoaded += 1
        Try
            Verkaufe(3, "GS25")
        Finally
            ' Reloading from the database drops the temporary voucher article and resets the
            ' loaded count, even if the sale fails.
            LadeArtikelDatenbank(0, "")
        End Try
        Dim f = Zeige(Forms.FRM_Gutscheinauswertung)
        Klick(f, "btn_pdf")
        f.Close()
        Assert.Contains("Gutschein 25", TempPdf())
    End Sub

    <Fact>
    Public Sub Kundenumsatz_je_Kunde()
        Bereit()
        ' The shared customer record is cleared first, so no fields from an earlier customer are
        ' written with K4711.
        ClearKundeninfoStruktur()
        KundenInfo.Kundennummer = "K4711" : KundenInfo.Nachname = "Musterkunde"
        AktualisiereKundeInDatenbank("K4711")
        VerkaufeAn("K4711", 3, "11")
        Dim f = Zeige(Forms.frm_GastAuswertung)
        ' First throws if the customer has no row. Column 1 holds the name and column 3 the
        ' formatted turnover.
        Dim zeile = CType(Feld(f, "ListView_Auswertung"), ListView).Items.Cast(Of ListViewItem).First(Function(z) z.Text = "K4711")
        f.Close()
        Assert.Equal("Musterkunde", zeile.SubItems(1).Text)
        Assert.Equal(FormatNumber(14.9, 2), zeile.SubItems(3).Text)
    End Sub

    <Fact>
    Public Sub Grafische_Artikelstatistik_des_Tages()
        Verkaufe(3, "12", "12")
        Dim f = Zeige(Forms.frm_GrafischeAuswertung)
        Dim chart = CType(Feld(f, "Chart_Umsatz"), DataVisualization.Charting.Chart)
        ' The chart label only has to start with the article name; the two single bookings of
        ' article 12 must yield such a point in the "Umsätze" series.
        Assert.Contains(chart.Series("Umsätze").Points, Function(p) p.AxisLabel.StartsWith("Apfelstrudel"))
        f.Close()
    End Sub

#End Region

#Region "Belege"

    <Fact>
    Public Sub Belegsuche_findet_Rechnung_und_Bericht_ist_in_der_Demo_gesperrt()
        Dim nr = Verkaufe(3, "1")
        Dim f = Zeige(Forms.frm_belegsuche)
        Feld(f, "TextBox_Rechnungsnummer").Text = nr.ToString
        Klick(f, "btn_suchen")
        ' The grid is bound to a DataTable, so the search result is checked through its rows
        ' instead of the displayed cells.
        Dim tabelle = CType(CType(Feld(f, "DataGridView_Umsaetze"), DataGridView).DataSource, DataTable)
        Assert.Equal(1, tabelle.Rows.Count)
        Assert.Equal(nr, CLng(tabelle.Rows(0)("Rechnungsnummer")))
        ' With the number field empty, the report buttons are used; in this edition they only
        ' produce the unlock message.
        Feld(f, "TextBox_Rechnungsnummer").Text = ""
        Klick(f, "Button_Berichterstellen")
        Klick(f, "btn_PDFBerichtErstellen")
        f.Close()
        Assert.Contains(Dialoge.Meldungen, Function(m) m.Contains("in der Demoversion nicht freigeschaltet"))
    End Sub

    <Fact>
    Public Sub Rechnung_Nachdruck_als_Duplikat()
        Dim nr = Verkaufe(3, "5", "12")
        ' Taken a second before printing, so the print files written by the reprint are picked up
        ' by Gedruckt.
        Dim seit = Now.AddSeconds(-1)
        Dim waehle = Function()
                         Dim f = Zeige(Forms.frm_rechnungsnachdruck)
                         ' die Vorschau mit Drucker "Standard" fragt einmal nach dem Standarddrucker: ohne Wahl schließen
                         Dialoge.Beantworte("frm_Zahlungsarten", Sub(z) z.Close())
                         ' First throws if the invoice is not listed; setting Selected drives the
                         ' form's selection handling.
                         CType(Feld(f, "listview_rechnungen"), ListView).Items.Cast(Of ListViewItem).First(Function(z) z.Text = nr.ToString).Selected = True
                         Return f
                     End Function
        Dim nachdruck = waehle()
        ' Printing to the receipt printer writes a print file that Gedruckt can read.
        Feld(nachdruck, "ComboBox_AlternativerDrucker").Text = "Bondrucker"
        Klick(nachdruck, "btn_RechnungDrucken")
        ' dieselbe Rechnung als Kopie per Mail (aus der Vorschau)
        Dialoge.Beantworte("FRM_EmailNachrichtEingeben", Sub(m)
                                                             Feld(m, "TextBox_Empfaenger").Text = "gast@example.org"
                                                             Klick(m, "Button_Senden")
                                                         End Sub)
        ' nachdruck was never closed, so the default instance returned here is the same form
        ' object; closing mail closes both references.
        Dim mail = waehle()
        Dim post = MitPost(Sub() Klick(mail, "Button_Emailversand"))
        mail.Close()
        Dim druck = Gedruckt(seit)
        Assert.Contains("Rechnung " & nr, druck)
        Assert.Contains("Apfelstrudel", druck)
        Assert.Contains("RCPT TO:<gast@example.org>", post)
        Assert.Matches("filename=""?RechnungNr" & nr & ".pdf", post)
        ' Exactly one log entry with invoice number and recipient must exist after the mail.
        Assert.Equal(1L, CLng(Kasse.Abfrage("Protokoll.bfp", "SELECT COUNT(*) FROM Protokoll WHERE Logeintrag = ?", "Email Rechnungskopie " & nr & " an gast@example.org")))
    End Sub

    <Fact>
    Public Sub Gutschrift_legt_die_Rechnung_negativ_auf_einen_freien_Tisch()
        Dim nr = Verkaufe(3, "3")
        Dim f = Zeige(Forms.frm_Gutschrift)
        ' The table proposed by the form is read first, so the assertions check the table the
        ' credit note was actually written to.
        Dim tisch = CInt(Feld(f, "ComboBox_Tischnummer").Text)
        Feld(f, "TextBox_Rechnungsnummer").Text = nr.ToString
        Klick(f, "btn_RechnungDrucken")
        LadeTischDatenbank(0)
        ' Article 3 at 4.20, negated by the credit note, gives a table sum of -4.20.
        Assert.Equal(-4.2, Tischliste(tisch).Summe, 2)
        LadeTischInhalt(tisch)
        Assert.Equal(-1.0, TischArtikelListe(1).Menge)
        Assert.Equal("(aus Rechnung " & nr & ")", TischArtikelListe(1).Zusatztext)
        ' den Tisch wie die Kasse wieder leeren (Abrechnung der Gutschrift)
        Dim buchung = Tischliste(tisch).Buchungs_ID
        Forms.frm_buchen.Abrechnung(2, tisch)
        ' deren Buchungsnummer (Tisch unter 1000: 13 bis 15 Zeichen) gescannt ergibt die Rechnungsnummer der Gutschrift
        f = Zeige(Forms.frm_Gutschrift)
        Dim eingabe = CType(Feld(f, "TextBox_Rechnungsnummer"), TextBox)
        eingabe.Text = buchung
        ' Enter in the number field makes the form resolve a scanned booking ID into its invoice
        ' number and replace the text with it.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(eingabe, {New KeyEventArgs(Keys.Enter)})
        f.Close()
        ' The credit note's settlement is the most recent invoice, so its number must be the one
        ' the booking ID resolves to.
        Assert.Equal(GetLastRechNr("Umsaetze.bfp").ToString, eingabe.Text)
    End Sub

    <Fact>
    Public Sub Wiedervorlage_legt_die_Rechnung_erneut_auf_einen_freien_Tisch()
        Dim nr = Verkaufe(3, "3")
        Dim f = Zeige(Forms.frm_Gutschrift)
        Dim tisch = CInt(Feld(f, "ComboBox_Tischnummer").Text)
        ' eine unbekannte Nummer: Meldung, der Tisch bleibt frei und wird wieder entsperrt
        Feld(f, "TextBox_Rechnungsnummer").Text = "999999"
        Klick(f, "Button_Wiedervorlage")
        Assert.Contains(Dialoge.Meldungen, Function(m) m.Contains("Rechnung 999999 wurde im System nicht gefunden"))
        LadeTischDatenbank(0)
        Assert.False(Tischliste(tisch).Gesperrt)
        Assert.False(Tischliste(tisch).belegt)
        Feld(f, "TextBox_Rechnungsnummer").Text = nr.ToString
        Klick(f, "Button_Wiedervorlage")
        LadeTischDatenbank(0)
        ' The reopened invoice lands on the same proposed table with positive quantity and a sum
        ' of 4.20.
        Assert.Equal(4.2, Tischliste(tisch).Summe, 2)
        LadeTischInhalt(tisch)
        Assert.Equal(1.0, TischArtikelListe(1).Menge)
        Assert.Equal("(aus Rechnung " & nr & ")", TischArtikelListe(1).Zusatztext)
        ' Settling with payment type 2 empties the table again for later tests.
        Forms.frm_buchen.Abrechnung(2, tisch)
    End Sub

    ' Eine vertippte negative Tischnummer wird wie 0 mit Meldung abgelehnt.
    <Fact>
    Public Sub Gutschrift_auf_negative_Tischnummer_wird_abgelehnt()
        Bereit()
        Dim f = Zeige(Forms.frm_Gutschrift)
        Feld(f, "TextBox_Rechnungsnummer").Text = "1"
        ' A negative number must be rejected with the same message as a non-numeric entry or zero.
        Feld(f, "ComboBox_Tischnummer").Text = "-1"
        Klick(f, "btn_RechnungDrucken")
        f.Close()
        Assert.Contains(Dialoge.Meldungen, Function(m) m.Contains("nicht numerisch oder < 1"))
    End Sub

    <Fact>
    Public Sub Offene_Posten_als_bezahlt_markieren()
        Bereit()
        ' eine Zahlart für Rechnungen auf Ziel ("*" = offen), wie in frm_Zahlungsarten angelegt, nur im Speicher
        Dim frei = Enumerable.Range(1, MaxZahlungsartenAnzahl).First(Function(i) Zahlungsarten(i).Bezeichnung = "")
        Zahlungsarten(frei) = Zahlungsarten(3)
        ' A trailing "*" marks the invoice as an open item; marking it paid turns "Auf Rechnung*"
        ' into "Auf Rechnung#".
        Zahlungsarten(frei).Bezeichnung = "Auf Rechnung*"
        Dim nr As Long
        Try
            nr = Verkaufe(frei, "11")
        Finally
            ' Reloading the payment types drops the temporary slot even if the sale fails, while
            ' the invoice keeps the name text stored with it.
            LadeZahlungsarten()
        End Try
        Dim f = Zeige(Forms.frm_OffenePosten)
        CType(Feld(f, "listview_OffeneRechnungen"), ListView).Items.Cast(Of ListViewItem).First(Function(z) z.Text = nr.ToString).Selected = True
        Klick(f, "btn_bezahltmarkieren")
        f.Close()
        Assert.Equal("Auf Rechnung#", CStr(Kasse.Abfrage("Umsaetze.bfp", "SELECT Zahlart FROM Rechnungen WHERE Rechnungsnummer = ?", nr)))
        Assert.Contains("Als bezahlt markiert am", CStr(Kasse.Abfrage("Umsaetze.bfp", "SELECT Info_memo FROM Rechnungen WHERE Rechnungsnummer = ?", nr)))
    End Sub

    ' Eigenbeleg zu einer Kassenbuchbuchung (Kontextmenü des Kassenbuchs) auf dem Bondrucker
    <Fact>
    Public Sub Kassenbuch_Eigenbeleg_fuer_die_markierte_Buchung()
        Bereit()
        SchreibeKassenbuchEintrag(0, 7.5, "Blumen Eigenbeleg", "Markt", Bediener(1).Name)
        Dim seit = Now.AddSeconds(-1)
        Dim f = Zeige(Forms.frm_kassenbuch)
        ' Waits until the form is visible before reading its list, so Load has filled it.
        Dialoge.WarteBis(Function() f.Visible)
        ' The last matching row is taken, because earlier runs on the same data may have left
        ' entries with the same text.
        f.listview_kassenbuch.Items.Cast(Of ListViewItem).Last(Function(z) z.SubItems(2).Text = "Blumen Eigenbeleg").Selected = True
        f.EigenbelegBondruckerToolStripMenuItem.PerformClick()
        f.Close()
        Dim beleg = Gedruckt(seit)
        Assert.Contains("Eigenbeleg", beleg)
        ' In this regex, "+" after the space is a quantifier: one or more spaces before "7,50",
        ' followed by the currency code from the settings.
        Assert.Matches("Ausgang: +7,50 " & Kasse.Einstellungen.Waehrungskuerzel, beleg)
        ' ohne freigeschaltetes Kassenbuch ist der Text als Demo gekennzeichnet
        Assert.Contains("Blumen Eigenbeleg DEMOVERSION", beleg)
        Assert.Contains("Markt", beleg)
    End Sub

    ' Zusammengefasste Kassenbelege eines Tages mit Entnahmeüberhang stehen im Abgang
    <Fact>
    Public Sub Kassenbuch_zusammengefasst_zeigt_Entnahme_im_Abgang()
        Bereit()
        SchreibeKassenbuchEintrag(0, 1000, "Entnahme Bank", "", Bediener(1).Name)
        Dim f As frm_kassenbuch = Nothing
        ' The summarising switch is active only while Load builds the list, and it is reset
        ' afterwards.
        MitEinstellungen(Sub() f = Zeige(Forms.frm_kassenbuch), "KassenbuchZusammenfassen", True)
        ' The last row is the newest summary line; its cell texts are copied before the form is
        ' closed.
        Dim zeile = f.listview_kassenbuch.Items.Cast(Of ListViewItem).Last().SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray
        f.Close()
        Assert.StartsWith("Kassenbelege vom ", zeile(2))
        ' For a day dominated by a withdrawal, column 5 stays zero and column 6 carries the
        ' negative amount.
        Assert.Equal("0,00", zeile(5))
        Assert.StartsWith("-", zeile(6))
    End Sub

    <Fact>
    Public Sub Aenderungsprotokoll_findet_Eintraege()
        Bereit()
        SchreibeAenderungsProtokollEintrag(0, 0, 1, 0, "Protokolltest Berichte", "", 0)
        Dim f = Zeige(Forms.frm_Aenderungsprotokoll)
        Feld(f, "TextBox_Suche").Text = "Protokolltest"
        Klick(f, "btn_anzeigen")
        Dim liste = CType(Feld(f, "ListView_Protokoll"), ListView)
        ' Exactly one hit is expected, so the search text must appear only in the entry written
        ' above.
        Assert.Equal(1, liste.Items.Count)
        Assert.Equal("Administrator", liste.Items(0).SubItems(2).Text)
        f.Close()
    End Sub

#End Region

#Region "Export, Archive, Logdatei"

    <Fact>
    Public Sub Finanzexport_schreibt_CSV_und_laesst_Umsaetze_in_der_Demo_weg()
        Bereit()
        Dim ziel = Path.Combine(Kasse.Daten, "Export_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(ziel)
        ' das Formular speichert seine Auswahl in den Einstellungen; danach gelten wieder die alten
        Dim e = Kasse.Einstellungen
        ' Each pair sets a setting to its current value, so the only effect is that the form's
        ' changes are undone afterwards.
        MitEinstellungen(Sub()
                             Dim f = Zeige(Forms.frm_Finanzexport)
                             Feld(f, "TextBox_Zielordner").Text = ziel
                             CType(Feld(f, "CheckBox_Rechnungen"), CheckBox).Checked = True
                             CType(Feld(f, "CheckBox_Artikelstamm"), CheckBox).Checked = True
                             ' periodisch: das Programmende exportiert dann in ExportPfad (mdl_Hauptmodul.vb)
                             CType(Feld(f, "CheckBox_Periodisch"), CheckBox).Checked = True
                             Klick(f, "btn_export")
                             f.Close()
                             ' Asserted inside the action, before the restore: the periodic export
                             ' is stored as mode 2 with the chosen folder.
                             Assert.Equal(2, e.ExportModus)
                             Assert.Equal(ziel, e.ExportPfad)
                         End Sub, "ExportPfad", e.ExportPfad, "ExportModus", e.ExportModus, "Export_Rechnungen", e.Export_Rechnungen, "Export_Artikelstamm", e.Export_Artikelstamm)
        ' Single throws unless the export created exactly one Finanzexport_ folder in the new
        ' target folder.
        Dim ordner = Directory.GetDirectories(ziel, "Finanzexport_*").Single
        Assert.Contains("Wiener Schnitzel", File.ReadAllText(Path.Combine(ordner, "Artikeldaten.csv")))
        Assert.False(File.Exists(Path.Combine(ordner, "Rechnungen.csv")))
        Assert.Contains(Dialoge.Meldungen, Function(m) m.Contains("Umsatzdatenbanken wurden nicht exportiert"))
    End Sub

    <Fact>
    Public Sub Archive_werden_zum_Gesamtarchiv_zusammengefuehrt()
        Verkaufe(3, "1")
        Dim archiv = Path.Combine(Kasse.Daten, "Umsaetze_2020.bfp")
        ' The archive is an exact copy of the current sales database, so merging both must give
        ' twice the current invoice count.
        File.Copy(Path.Combine(Kasse.Daten, "Umsaetze.bfp"), archiv)
        Try
            Dim f = Zeige(Forms.FRM_Archive)
            Dim liste = CType(Feld(f, "ListView_Archive"), ListView)
            For Each z As ListViewItem In liste.Items
                z.Selected = True
            Next
            Klick(f, "Button_ArchivErstellen")
            f.Close()
            Dim gesamt = CLng(Kasse.Abfrage("Umsaetze_Gesamtarchiv.bfp", "SELECT COUNT(*) FROM Rechnungen"))
            Assert.Equal(2 * CLng(Kasse.Abfrage("Umsaetze.bfp", "SELECT COUNT(*) FROM Rechnungen")), gesamt)
        Finally
            ' Both files are deleted in Finally, so a repeated run does not fail on File.Copy to
            ' an existing archive.
            File.Delete(archiv)
            File.Delete(Path.Combine(Kasse.Daten, "Umsaetze_Gesamtarchiv.bfp"))
        End Try
    End Sub

    <Fact>
    Public Sub Logdatei_wird_angezeigt()
        Bereit()
        ErrorLog("Logtest Berichte", False)
        Dim f = Zeige(Forms.frm_Logfiles)
        Dim dateien = CType(Feld(f, "ListBox1"), ListBox)
        ' Setting the index raises the selection handling, which loads that file into the text
        ' box.
        dateien.SelectedIndex = 0
        Dim text = Feld(f, "RichTextBox1").Text
        f.Close()
        Assert.Contains("Logtest Berichte", text)
    End Sub

#End Region

#Region "Lager"

    <Fact>
    Public Sub Lagerzugang_bucht_auf_Lager_1_und_druckt_nach()
        Bereit()
        ' The stock before the test is read from the database, so the check works whatever stock
        ' earlier tests left.
        Dim vorher = CDbl(Kasse.Abfrage("Artikel.bfp", "SELECT Lager1 FROM Artikel WHERE Artikelnummer = '3'"))
        Dim f = Zeige(Forms.frm_Lagerzugang)
        Feld(f, "Textbox_Lieferscheinnummer").Text = "LS-77"
        Feld(f, "TextBox_Suche").Text = "3"
        ' Return in the search field looks up article 3, and Return in the quantity field adds the
        ' line. The Yes answer is queued for the confirmation that follows.
        Taste(Feld(f, "TextBox_Suche"), Keys.Return)
        Feld(f, "TextBox_Menge").Text = "24"
        Taste(Feld(f, "TextBox_Menge"), Keys.Return)
        Dialoge.Klicke("Button_Yes")
        Klick(f, "btn_Durchfuehren")
        Assert.Equal(vorher + 24, CDbl(Kasse.Abfrage("Artikel.bfp", "SELECT Lager1 FROM Artikel WHERE Artikelnummer = '3'")))
        ' The newest receipt number is taken as the one just written.
        Dim nr = CLng(Kasse.Abfrage("Lagerzugang.bfp", "SELECT MAX(LagerZugangsNummer) FROM Lagerzugang"))
        Assert.Equal("LS-77", CStr(Kasse.Abfrage("Lagerzugang.bfp", "SELECT Lieferscheinnummer FROM Lagerzugang WHERE LagerZugangsNummer = ?", nr)))
        ' temp.pdf is deleted so the reprint must write it anew; otherwise the next read would
        ' fail.
        IO.File.Delete(Path.Combine(Kasse.Daten, "PDF", "temp.pdf"))
        Dim archiv = CType(Feld(f, "ComboBox_LagerZugaenge"), ComboBox)
        ' The archive entry is picked by its "<number> |" prefix.
        archiv.Text = archiv.Items.Cast(Of String).First(Function(s) s.StartsWith(nr & " |"))
        Klick(f, "btn_Nachdruck")
        f.Close()
        Assert.Contains("Bier 0,5 l", TempPdf())
        Assert.Contains("LS-77", TempPdf())
        ' Reloads articles so memory matches the changed stock for later tests.
        LadeArtikelDatenbank(0, "")
    End Sub

    <Fact>
    Public Sub Lagerumbuchung_nur_mit_genug_Bestand_im_Quelllager()
        Bereit()
        ' Reads one stock column of article 5; the column name is inserted into the SQL text.
        Dim lager = Function(feld As String) CDbl(Kasse.Abfrage("Artikel.bfp", "SELECT " & feld & " FROM Artikel WHERE Artikelnummer = '5'"))
        ' Adjusts store 2 by the difference to 10, so a store-2 stock of 3 gets +7 and ends at 10.
        ArtikelLagerstandAendern("5", 10 - lager("Lager2"), 2)
        Dim lager1 = lager("Lager1")
        Dim f = Zeige(Forms.frm_Lagerzugang)
        Klick(f, "Button_Lagerumbuchung")
        ' 12 exceeds the 10 pieces in the source store and is refused. 4 is then moved, leaving 6
        ' in store 2 and adding 4 to store 1.
        For Each menge In {"12", "4"}
            Feld(f, "TextBox_Suche").Text = "5"
            Taste(Feld(f, "TextBox_Suche"), Keys.Return)
            Feld(f, "TextBox_Menge").Text = menge
            Taste(Feld(f, "TextBox_Menge"), Keys.Return)
            Dialoge.Klicke("Button_Yes")
            Klick(f, "btn_Durchfuehren")
        Next
        f.Close()
        LadeArtikelDatenbank(0, "")
        Assert.Contains(Dialoge.Meldungen, Function(m) m.Contains("zu wenig Stück"))
        Assert.Equal(6.0, lager("Lager2"))
        Assert.Equal(lager1 + 4, lager("Lager1"))
    End Sub

    <Fact>
    Public Sub Lagerstandliste_als_PDF()
        Bereit()
        Dim f = Zeige(Forms.frm_LagerStandListe)
        Klick(f, "btn_pdf")
        Assert.Contains("Lagerbestand alle Artikel", TempPdf())
        Assert.Contains("Gemüsesuppe", TempPdf())
        ' Bestellvorschlag: nur Artikel unter ihrem Mindestlagerstand
        Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Mindestlagerstand = 100000 WHERE Artikelnummer = '12'")
        Try
            Klick(f, "btn_Bestellvorschlag")
            Klick(f, "btn_pdf")
        Finally
            ' The minimum is reset in Finally, even if the proposal fails.
            Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Mindestlagerstand = 0 WHERE Artikelnummer = '12'")
        End Try
        Assert.Contains("Bestellvorschlag", TempPdf())
        Assert.Contains("Apfelstrudel", TempPdf())
        Assert.DoesNotContain("Gemüsesuppe", TempPdf())
        Klick(f, "btn_schließen")
        ' After closing, the loaded count must again be one more than the article rows in the
        ' database.
        Assert.Equal(CInt(Kasse.Abfrage("Artikel.bfp", "SELECT COUNT(*) FROM Artikel")) + 1, MaxArtikelAnzahlLoaded)
    End Sub

    <Fact>
    Public Sub Artikelliste_drucken()
        Bereit()
        Dim f = Zeige(Forms.frm_Artikelliste)
        Dim liste = CType(Feld(f, "ListView_Artikel"), ListView)
        Assert.Equal(MaxArtikelAnzahlLoaded - 1, liste.Items.Count)
        Klick(f, "btn_drucken")
        f.Close()
        Dim pdf = PdfText(Path.Combine(Kasse.Daten, "PDF", "Liste.pdf"))
        Assert.Contains("Artikelliste", pdf)
        Assert.Contains("Apfelstrudel", pdf)
    End Sub

    <Fact>
    Public Sub Artikeletikett_mit_Strichcode()
        Bereit()
        Dim f = Zeige(Forms.frm_Artikeletiketten)
        Feld(f, "ComboBox_drucker").Text = "Etikettendrucker"
        Feld(f, "ComboBox_formulartyp").Text = "Etikettenformular 1"
        Feld(f, "TextBox_Artikelnummer").Text = "11"
        Klick(f, "btn_vorschau")
        f.Close()
        ' The raw file is read instead of PdfText, because the barcode marker is checked wherever
        ' it appears.
        Dim etikett = File.ReadAllText(Path.Combine(Path.GetTempPath(), "VPE_Ausgabe", "Etikette.pdf"), Text.Encoding.GetEncoding(28591))
        Assert.Contains("Wiener Schnitzel", etikett)
        Assert.Contains("[Barcode", etikett)
    End Sub

    <Fact>
    Public Sub Lagerstaende_loeschen_nur_mit_Sicherheitscode()
        Bereit()
        ' The back-office form is created but never shown; its menu item is clicked directly, and
        ' the form is disposed at the end.
        Dim b As New frm_backoffice
        Dim menue = b.ToolStripMenuItem14
        ArtikelLagerstandAendern("4", 7, 2)
        ' Yes and a wrong code are queued before the click, so store 2 of article 4 must keep its
        ' 7 pieces.
        Dialoge.Klicke("Button_Yes") : Dialoge.Klicke("Button_OK", "111111")
        menue.PerformClick()
        Assert.Equal(7.0, CDbl(Kasse.Abfrage("Artikel.bfp", "SELECT Lager2 FROM Artikel WHERE Artikelnummer = '4'")))
        ' With the second code, every store of every article must be zero.
        Dialoge.Klicke("Button_Yes") : Dialoge.Klicke("Button_OK", "124578")
        menue.PerformClick()
        Assert.Equal(0L, CLng(Kasse.Abfrage("Artikel.bfp", "SELECT COUNT(*) FROM Artikel WHERE Lager1 <> 0 OR Lager2 <> 0 OR Lager3 <> 0")))
        b.Dispose()
    End Sub

#End Region

#Region "Zeiterfassung"

    <Fact>
    Public Sub Zeiterfassung_Auswertung_Korrektur_und_Druck()
        Bereit()
        ' Operator 4 clocks in and out, giving a record to correct; BedienerIndex 1 then opens the
        ' form.
        ZeiterfassungAnmelden(4, False)
        ZeiterfassungAbmelden(4)
        BedienerIndex = 1
        Dim f = Zeige(Forms.frm_Zeiterfassung)
        Feld(f, "ComboBox_bediener").Text = Bediener(4).Name
        ' Called directly, so the list is filled for the operator chosen by text.
        f.ZeigeZeiterfassungsZeiten()
        Dim liste = CType(Feld(f, "listview_Zeiterfassung"), ListView)
        liste.Items(0).Selected = True
        ' Start is set 150 minutes before the end, which the list shows as "2h 30m".
        CType(Feld(f, "DateTimePicker_von"), DateTimePicker).Value = CType(Feld(f, "DateTimePicker_bis"), DateTimePicker).Value.AddMinutes(-150)
        Feld(f, "TextBox_Aenderungsgrund").Text = "vergessen anzumelden"
        Dialoge.Klicke("Button_Yes")
        Klick(f, "btn_aendern")
        Assert.Equal("2h 30m", liste.Items(0).SubItems(7).Text)
        Klick(f, "btn_RechnungDrucken")
        ' CSV-Export in einen gewählten Ordner; danach öffnet er den Ordner im Explorer, ein Windows-Programm: das scheitert hier
        Dim ziel = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "Zeiten_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(ziel)
        f.FolderBrowserDialog1.SelectedPath = ziel
        ' The folder dialog is answered with its accept button, so the preset path is used.
        Dialoge.Beantworte("DialogForm", Sub(d) CType(d.AcceptButton, Button).PerformClick())
        ' The CSV is written before the attempt to open the folder, which throws Win32Exception
        ' here.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() Klick(f, "btn_export"))
        f.Close()
        ' The file is searched in subfolders too, and Single requires exactly one.
        Assert.Contains("vergessen anzumelden", File.ReadAllText(Directory.GetFiles(ziel, "Zeiterfassung.csv", SearchOption.AllDirectories).Single))
        Assert.Contains(Bediener(4).Name, TempPdf())
        Assert.Contains("vergessen anzumelden", CStr(Kasse.Abfrage("Zeiterfassung.bfp", "SELECT Aenderungsgrund FROM Zeiterfassung WHERE BedienerNummer = 4")))
    End Sub

#End Region

End Class
