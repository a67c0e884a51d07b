Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports QuavoTra

' Die Startarten neben der Kasse und ihre Dienste: PDA-Server (Handgeräte), Küchendisplay (Ferndisplay), Smart Sync
' (Web-Bestellseiten), Handelskasse; dazu Lieferservice und Onlineshop, soweit sie hier laufen.
Public Class DiensteTests
    ''' <summary>
    ''' Shortcut to the project's default form instances; reading F.frm_X yields the shared default
    ''' instance, and after that form has been closed the next read creates a fresh one, which some
    ''' steps below rely on to reopen a form with newly loaded state.
    ''' </summary>
    Private Shared ReadOnly Property F As QuavoTra.My.MyProject.MyForms
        Get
            Return QuavoTra.My.MyProject.Forms
        End Get
    End Property

    ' ---------------------------------------------------------------- PDA-Server (Startart "pda")

    ' Schickt eine Nachricht wie das Handgerät: eine Verbindung je Anfrage, cp1252, Antwort bis "|#". Der Server baut
    ' nach jeder Antwort einen neuen Listener auf; eine Verbindung, die noch beim alten ankommt, wird zurückgesetzt
    ' und wie beim Handgerät erneut versucht.
    Private Shared Function Sende(port As Integer, nachricht As String) As String
        ' Up to 50 rounds with a 200 ms pause between them, so a listener that is still being
        ' rebuilt gets roughly ten seconds to come back before an empty string is returned.
        For versuch = 1 To 50
            Try
                ' A new connection for every attempt; disposing it at the end of the Using closes
                ' the socket, which the protocol expects after each reply.
                Using c As New TcpClient("127.0.0.1", port)
                    Dim s = c.GetStream()
                    ' Code page 1252 is used in both directions, so umlauts in messages and
                    ' replies round-trip as single bytes.
                    Dim b = Encoding.GetEncoding(1252).GetBytes(nachricht)
                    s.Write(b, 0, b.Length)
                    Dim antwort = ""
                    ' The VB upper bound 65535 gives a 65,536-byte read buffer; longer replies
                    ' simply arrive over several reads.
                    Dim puffer(65535) As Byte
                    ' Reads until the "|#" terminator has arrived, because a reply may be split
                    ' over several TCP segments.
                    While Not antwort.Contains("|#")
                        Dim n = s.Read(puffer, 0, puffer.Length)
                        ' Zero bytes means the server closed the connection, so reading stops with
                        ' whatever has arrived so far.
                        If n = 0 Then Exit While
                        antwort &= Encoding.GetEncoding(1252).GetString(puffer, 0, n)
                    End While
                    ' An empty reply counts as a failed attempt and leads to another round rather
                    ' than being returned.
                    If antwort <> "" Then Return antwort
                End Using
            Catch ex As IOException
            Catch ex As SocketException
            End Try
            Threading.Thread.Sleep(200)
        Next
        ' All attempts failed; callers see "" and their assertions then fail on the content.
        Return ""
    End Function

    ' Eine Anfrage an den PDA-Server der Kasse. Sie läuft auf einem eigenen Thread; dieser Thread verarbeitet derweil
    ' die Fensterereignisse, denn der Server wertet die Nachricht in seinem Timer aus.
    Private Shared Function Pda(befehl As String, Optional geraet As String = "DEVICE02") As String
        ' Wraps the command as "#<device>|CMD_<command>|#", for example
        ' "#DEVICE02|CMD_CONNECTIONTEST|#", and sends it on a pool thread so this thread stays
        ' free to pump window messages.
        Dim antwort = Threading.Tasks.Task.Run(Function() Sende(mdl_TCP.ServerPort, "#" & geraet & "|CMD_" & befehl & "|#"))
        ' Pumps the UI until the send task finishes, with 30 as the limit passed to WarteBis.
        Dialoge.WarteBis(Function() antwort.IsCompleted, 30)
        ' If the task is still running at this point, Result blocks until Sende returns.
        Return antwort.Result
    End Function

    ' Startet den PDA-Server wie Sub main (PDASync, PDA-Touchtasten laden, frm_PDAUeberwachung zeigen) für die Dauer
    ' des Tests. Der Listener hört auf Serveradresse (die erste IPv4-Adresse des Rechners); der Test setzt sie auf die
    ' Loopback-Adresse und nimmt einen freien Port. Läuft schon ein Server im Testlauf (die Handgeräte-Tests lassen
    ' ihren laufen), wird dieser benutzt: mdl_TCP hält nur einen Satz Sende-/Empfangspuffer.
    Private Shared Sub MitPdaServer(aktion As Action)
        ' Starts the shared till environment first, because the form lookups and settings below
        ' depend on it.
        Kasse.Starte()
        If Application.OpenForms("frm_PDAUeberwachung") IsNot Nothing Then aktion() : Return
        ' Binding to port 0 lets the OS pick an unused port; the listener is stopped again right
        ' away so the server form can bind that same port.
        Dim frei As New TcpListener(IPAddress.Loopback, 0)
        frei.Start()
        mdl_TCP.ServerPort = CType(frei.LocalEndpoint, IPEndPoint).Port
        frei.Stop()
        mdl_TCP.Serveradresse = "127.0.0.1"
        ' Touch keys and their levels are loaded before the server form is shown, in the same
        ' order as at program start.
        F.frm_PDAFlexXTasten.LadeTouchscreenTastenPDA()
        F.frm_PDAFlexXTasten.LadeTouchscreenEbenenPDA()
        ' The global server flag is set before Show and cleared in Finally, so later tests do not
        ' run in PDA mode.
        PDASync = True
        Dim server = F.frm_PDAUeberwachung
        server.Show()
        Try
            aktion()
        Finally
            ' Closing the monitoring form is what shuts the listener down; it happens even when
            ' the action throws.
            server.Close()
            PDASync = False
        End Try
    End Sub

    ''' <summary>
    ''' A connection test answers "#OK" plus a HH:mm:ss timestamp, and with no licence module the
    ''' status label reports demo mode with the loopback address and chosen port.
    ''' </summary>
    <Fact>
    Public Sub PdaServer_BeantwortetVerbindungstest()
        MitPdaServer(Sub()
                         ' The regex anchors the whole reply, for example "#OK14:03:27|#".
                         Assert.Matches("^#OK\d\d:\d\d:\d\d\|#$", Pda("CONNECTIONTEST"))
                         ' Ohne Lizenzmodul zeigt das Fenster den Demobetrieb an
                         Dim server = CType(Application.OpenForms("frm_PDAUeberwachung"), frm_PDAUeberwachung)
                         ' The expected text is built from the live port, since the port differs
                         ' from run to run.
                         Assert.Equal("Server IP: DEMO 127.0.0.1 | Port:" & mdl_TCP.ServerPort, server.lbl_Verbindungsdaten.Text)
                     End Sub)
    End Sub

    ''' <summary>
    ''' Billing a table with nothing booked is rejected with an error plus timestamp, and no invoice
    ''' row is written for that table.
    ''' </summary>
    <Fact>
    Public Sub Pda_AbrechnungEinesFreienTischesAbgewiesen()
        MitPdaServer(Sub()
                         ' USER, TABLE, PAYMENT_METHODE and VALUE are pipe-separated key=value
                         ' fields following the command name.
                         Assert.Matches("^#ERROR=Tisch ist nicht belegt\|\d\d:\d\d:\d\d\|#$", Pda("BILLING|USER=2|TABLE=31|PAYMENT_METHODE=3|VALUE=0"))
                         ' The query is expected to return Nothing, meaning no invoice exists for
                         ' table 31.
                         Assert.Null(Kasse.Abfrage("Umsaetze.bfp", "SELECT SummeBar FROM Rechnungen WHERE Tisch=31"))
                     End Sub)
    End Sub

    ''' <summary>
    ''' A table locked by DEVICE02 cannot be opened by DEVICE03; once it is unlocked, the same
    ''' request returns the table data.
    ''' </summary>
    <Fact>
    Public Sub Pda_GesperrterTischFuerAnderesGeraet()
        MitPdaServer(Sub()
                         ' VALUE=1 sets the lock and VALUE=0 clears it; the lock records the
                         ' sending device, which the error text then names.
                         Pda("LOCKTABLE|USER=2|TABLE=34|VALUE=1")
                         Assert.StartsWith("#ERROR=Tisch ist durch DEVICE02 gesperrt", Pda("OPENTABLE|USER=3|TABLE=34", "DEVICE03"))
                         Pda("LOCKTABLE|USER=2|TABLE=34|VALUE=0")
                         Assert.StartsWith("#TABLE=34|", Pda("OPENTABLE|USER=3|TABLE=34", "DEVICE03"))
                         ' Releases table 34 under DEVICE03 after it opened the table, so later
                         ' tests find it free.
                         Pda("LOCKTABLE|USER=3|TABLE=34|VALUE=0", "DEVICE03")
                     End Sub)
    End Sub

    ''' <summary>
    ''' A handheld can fetch a table's kitchen tickets and mark one as called up, which sets Abruf
    ''' on the stored row.
    ''' </summary>
    <Fact>
    Public Sub Pda_KuechenabrufVomHandgeraet()
        MitPdaServer(Sub()
                         ' The table is emptied so that the SELECT by table number below finds
                         ' exactly the one ticket written here.
                         Kasse.Abfrage("Ferndisplay.bfp", "DELETE FROM Ferndisplay")
                         SchreibeBon(35, "B-35", "Gulasch")
                         Dim id = CInt(Kasse.Abfrage("Ferndisplay.bfp", "SELECT id FROM Ferndisplay WHERE Tisch=35"))
                         ' The reply lists the ticket's fields tab-separated in the server's
                         ' order, with a trailing tab after the last record; the row id comes last
                         ' so the device can refer back to it.
                         Assert.Equal("#OK|DATA=" & String.Join(vbTab, {"B-35", "1", "Gulasch", "Ferndisplay 1", "False", id.ToString}) & vbTab & "|#", Pda("GETFERNDISPLAY|TABLE=35|"))
                         ' The device sends "<id><TAB>True<TAB>" to request a call-up of that row;
                         ' the server acknowledges with a bare "#OK|#".
                         Assert.Equal("#OK|#", Pda("SENDFERNDISPLAY|TABLE=35|DATA=" & id & vbTab & "True" & vbTab))
                         Assert.Equal(True, Kasse.Abfrage("Ferndisplay.bfp", "SELECT Abruf FROM Ferndisplay WHERE id=?", id))
                     End Sub)
    End Sub

    ''' <summary>
    ''' A Base64-encoded JPEG sent with PICTURE is saved under the data folder's Temp directory,
    ''' named from the table and VALUE.
    ''' </summary>
    <Fact>
    Public Sub Pda_HandschriftlicheNotizWirdGespeichert()
        MitPdaServer(Sub()
                         Dim bild As New MemoryStream
                         ' An 8×8 bitmap is enough to produce a valid JPEG payload.
                         Using b As New Drawing.Bitmap(8, 8)
                             b.Save(bild, Drawing.Imaging.ImageFormat.Jpeg)
                         End Using
                         Assert.StartsWith("#OK", Pda("PICTURE|TABLE=36|VALUE=7|DATA=" & Convert.ToBase64String(bild.ToArray)))
                         ' TABLE=36 and VALUE=7 produce the file name B36_7.jpg.
                         Assert.True(File.Exists(Path.Combine(Kasse.Daten, "Temp", "B36_7.jpg")))
                     End Sub)
    End Sub

    ''' <summary>
    ''' Entering a hardware ID for a device slot in the configuration form makes LOADSETTINGS report
    ''' that device as licensed only when the same ID is sent.
    ''' </summary>
    <Fact>
    Public Sub Pda_GeraetelizenzMitHardwareID()
        MitPdaServer(Sub()
                         Dim pdaKonfig = F.frm_PDA
                         pdaKonfig.Show()
                         ' The assertions query as DEVICE03, so the hardware ID is entered for the
                         ' combo entry at index 2.
                         pdaKonfig.ComboBox_DeviceID.SelectedIndex = 2
                         pdaKonfig.TextBox_HardwareID.Text = "4242"
                         ' OnKeyUp is protected, so it is invoked through reflection to run the
                         ' key handler as a typed key would; the key value itself only needs to
                         ' trigger the handler.
                         GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pdaKonfig.TextBox_HardwareID, {New KeyEventArgs(Keys.D2)})
                         ' Leaving the form is the step that stores the entered ID; only after
                         ' that are the LOADSETTINGS queries sent.
                         pdaKonfig.btn_verlassen.PerformClick()
                         Assert.Contains("MobileDeviceLizensiert" & vbTab & "True", Pda("LOADSETTINGS|USER=3|DATA=4242", "DEVICE03"))
                         ' A hardware ID that differs by one digit must report the device as not
                         ' licensed.
                         Assert.Contains("MobileDeviceLizensiert" & vbTab & "False", Pda("LOADSETTINGS|USER=3|DATA=4243", "DEVICE03"))
                     End Sub)
    End Sub

    ' "Drucker löschen" leert auch den Tischbereich der Druckerumleitung; beim nächsten Öffnen bleibt er leer
    <Fact>
    Public Sub Pda_DruckerLoeschenLeertTischbereich()
        ' Runs without the PDA server, because only the configuration form and its stored values
        ' are involved.
        Kasse.Starte()
        Dim pdaKonfig = F.frm_PDA
        pdaKonfig.Show()
        pdaKonfig.ComboBox_DeviceID.SelectedIndex = 3
        pdaKonfig.TextBox_vontisch.Text = "5"
        pdaKonfig.TextBox_bistisch.Text = "10"
        ' The lost-focus handlers take over the typed range values just as if the user had tabbed
        ' out of each box.
        BackofficeTests.Ereignis(pdaKonfig.TextBox_vontisch, "OnLostFocus", EventArgs.Empty)
        BackofficeTests.Ereignis(pdaKonfig.TextBox_bistisch, "OnLostFocus", EventArgs.Empty)
        pdaKonfig.btn_druckerloeschen.PerformClick()
        pdaKonfig.btn_verlassen.PerformClick()
        ' The form was closed by btn_verlassen, so this read of F creates a new instance that
        ' loads the stored values again.
        pdaKonfig = F.frm_PDA
        pdaKonfig.Show()
        pdaKonfig.ComboBox_DeviceID.SelectedIndex = 3
        ' After deletion both range fields of that device come back as "0".
        Assert.Equal({"0", "0"}, {pdaKonfig.TextBox_vontisch.Text, pdaKonfig.TextBox_bistisch.Text})
        pdaKonfig.Close()
    End Sub

    <Fact>
    Public Sub Pda_TischplanInBearbeitungUndLagerstand()
        MitPdaServer(Sub()
                         ' Solange der Tischplan an der Kasse bearbeitet wird, bekommt das Handgerät ihn nicht
                         Dim editor = F.frm_PDAGrafischerTischplan
                         ' An open floor-plan editor is the condition under which the server
                         ' refuses LOADTABLEPLAN.
                         editor.Show()
                         Try
                             Assert.StartsWith("#ERROR=Der Tischplan wird momentan konfiguriert", Pda("LOADTABLEPLAN|VALUE=1"))
                         Finally
                             editor.Close()
                         End Try
                         ' The stock level is saved, set to a known 7 and restored in Finally, so
                         ' the shared database is left unchanged.
                         Dim lager = Kasse.Abfrage("Artikel.bfp", "SELECT Lager1 FROM Artikel WHERE Artikelnummer='12'")
                         Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Lager1=7 WHERE Artikelnummer='12'")
                         Try
                             ' Stock lookup by article number replies with an empty DATA field and
                             ' the amount in VALUE.
                             Assert.Equal("#OK|DATA=|VALUE=7|#", Pda("GETLAGERSTAND|VALUE=12"))
                         Finally
                             Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Lager1=? WHERE Artikelnummer='12'", lager)
                         End Try
                     End Sub)
    End Sub

    ' ---------------------------------------------------------------- Küchendisplay (Startart "ferndisplay")

    ' Ein Küchenbon, wie ihn die Kasse beim Senden schreibt (frm_buchen.NeueArtikelVerarbeiten)
    Private Shared Sub SchreibeBon(tisch As Integer, buchung As String, artikel As String, Optional kennung As String = "Ferndisplay 1", Optional logeintrag As String = "")
        ' Writes a kitchen ticket the way the till does when sending: quantity 2, price stored as
        ' text with a decimal comma, all three dates set to now, and the struck-out and hidden
        ' flags cleared; the log entry can carry a "#!" reference to a handwritten note.
        Kasse.Abfrage("Ferndisplay.bfp", "INSERT INTO Ferndisplay (Datum, Checkindatum, FertigDatum, PLU, Bezeichnung, Menge, Preis, Speisenfolge, InterneID, InterneSubID, Tisch, Untertisch, Bediener, Logeintrag, Buchungsnummer, Ferndisplaykennung, Ausgestrichen, NichtMehrSichtbar, Ausgabenummer) values (?,?,?,'1',?,2,'9,5','',1,-1,?,0,'Anna',?,?,?,False,False,0)", Now, Now, Now, artikel, tisch, logeintrag, buchung, kennung)
    End Sub

    ' Öffnet das Küchendisplay wie Sub main im Ferndisplay-Modus
    Private Shared Sub MitKuechendisplay(bons As Action, aktion As Action(Of frm_FerndisplayHauptForm))
        ' Each run starts from an empty ticket table, and the tickets are written by bons() before
        ' Show, so the display finds them when it first loads.
        Kasse.Starte()
        Kasse.Abfrage("Ferndisplay.bfp", "DELETE FROM Ferndisplay")
        bons()
        ' The global display mode is switched on before the main form is created, as at startup in
        ' display mode.
        Ferndisplaymode = True
        Dim fd = F.frm_FerndisplayHauptForm
        fd.Show()
        Try
            aktion(fd)
        Finally
            fd.Close()
            ' Mode and ticket view are reset in Finally, because the list-view test switches the
            ' view and the next display must open in view 0.
            Ferndisplaymode = False
            Einstellungen.FerndisplayBonansicht = 0
        End Try
    End Sub

    <Fact>
    Public Sub Kuechendisplay_ZeigtBon_StreichtIhn_Rueckgaengig()
        ' Starts with no tickets so the counter reads zero and the new ticket can only appear
        ' through the display's polling.
        MitKuechendisplay(Sub()
                          End Sub,
                          Sub(fd)
                              ' Das Display fragt die Ferndisplay.bfp im Takt ab; ein neuer Bon erscheint von selbst
                              Assert.Equal("Offene Bestellungen: 0", fd.Label_AnzahlBons.Text)
                              SchreibeBon(7, "B-4711", "Schnitzel")
                              ' Waits until the polling has picked up the new row and filled the
                              ' first ticket slot, with 15 as the WarteBis limit.
                              Assert.True(Dialoge.WarteBis(Function() fd.lbl_Tischnummer1.Text = "T 7", 15))
                              Assert.Equal("Schnitzel", fd.ListView1.Items(0).SubItems(2).Text)
                              fd.btn_loeschen1.PerformClick()
                              ' Deleting a ticket only sets NichtMehrSichtbar; the row stays in
                              ' the database, which is what lets undo bring it back.
                              Assert.Equal(True, Kasse.Abfrage("Ferndisplay.bfp", "SELECT NichtMehrSichtbar FROM Ferndisplay WHERE Buchungsnummer='B-4711'"))
                              Assert.False(fd.ListView1.Visible)
                              fd.btn_Rueckgaengig.PerformClick()
                              ' After undo the same row is shown again in the first slot.
                              Assert.Equal("Schnitzel", fd.ListView1.Items(0).SubItems(2).Text)
                          End Sub)
    End Sub

    <Fact>
    Public Sub Kuechendisplay_ZeigtHandschriftlicheNotiz()
        ' Die Notiz des Handgeräts liegt als B<Tisch>_<Nr>.jpg im Temp-Ordner (PICTURE), der Bon verweist mit "#!" darauf
        Kasse.Starte()
        Using b As New Drawing.Bitmap(8, 8)
            ' The note image is written before the display opens, because the display resolves the
            ' "#!" reference while loading the ticket.
            b.Save(Path.Combine(Kasse.Daten, "Temp", "B12_3.jpg"), Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        MitKuechendisplay(Sub() SchreibeBon(12, "B-4716", "Notiz", logeintrag:="#!B12_3"),
                          Sub(fd)
                              ' The note row's Tag holds the image path, and that file must exist.
                              Assert.True(File.Exists(CStr(fd.ListView1.Items(0).SubItems(2).Tag)))
                              ' Six rows are expected: the note line plus the five image rows.
                              Assert.Equal(6, fd.ListView1.Items.Count)
                              ' Die Notiz antippen streicht sie; die fünf Bildzeilen halten den Bon nicht offen
                              fd.ListView1.Items(0).Selected = True
                              ' OnMouseClick is protected and is invoked through reflection on the
                              ' selected row, standing in for a tap on the note.
                              GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(fd.ListView1, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                              Assert.Equal(True, Kasse.Abfrage("Ferndisplay.bfp", "SELECT NichtMehrSichtbar FROM Ferndisplay WHERE Buchungsnummer='B-4716'"))
                          End Sub)
    End Sub

    <Fact>
    Public Sub Kuechendisplay_Listenansicht_Streichen_Archiv()
        MitKuechendisplay(Sub() SchreibeBon(8, "B-4712", "Suppe"),
                          Sub(fd)
                              ' Switches to the list view; here selecting a row strikes it at
                              ' once.
                              fd.ListenansichtToolStripMenuItem.PerformClick()
                              Dim zeile = fd.ListView_Listenansicht.Items(0)
                              Assert.Equal("Suppe", zeile.SubItems(4).Text)
                              zeile.Selected = True
                              ' Striking is stored immediately in Ausgestrichen, before anything
                              ' is removed.
                              Assert.Equal(True, Kasse.Abfrage("Ferndisplay.bfp", "SELECT Ausgestrichen FROM Ferndisplay WHERE Buchungsnummer='B-4712'"))
                              ' Once a row is struck, the delete button's caption changes to
                              ' removing struck rows, and clicking it empties the list.
                              Assert.Equal("gestrichene entfernen", fd.btn_loeschen.Text)
                              fd.btn_loeschen.PerformClick()
                              Assert.Equal(0, fd.ListView_Listenansicht.Items.Count)
                              ' Das Archiv zeigt den erledigten Bon und holt ihn auf das Display zurück
                              Dim status = ""
                              ' The handler is registered before the archive is opened, because
                              ' the archive runs modally and the menu click only returns after it
                              ' closes; status carries the archive's column 7 out of the handler.
                              Dialoge.Beantworte("frm_Ferndisplay", Sub(a)
                                                                        Dim archiv = CType(a, frm_Ferndisplay)
                                                                        status = archiv.ListView_Ferndisplay.Items(0).SubItems(7).Text
                                                                        archiv.ListView_Ferndisplay.Items(0).Selected = True
                                                                        ' Restoring from the archive clears
                                                                        ' NichtMehrSichtbar, which the final assertion
                                                                        ' checks.
                                                                        archiv.btn_wiederherstellen.PerformClick()
                                                                        archiv.Close()
                                                                    End Sub)
                              fd.ArchivansichtToolStripMenuItem.PerformClick()
                              Assert.Equal("erledigt", status)
                              Assert.Equal(False, Kasse.Abfrage("Ferndisplay.bfp", "SELECT NichtMehrSichtbar FROM Ferndisplay WHERE Buchungsnummer='B-4712'"))
                          End Sub)
    End Sub

    <Fact>
    Public Sub Kuechendisplay_LokaleKonfigurationWaehltDisplay()
        MitKuechendisplay(Sub()
                              SchreibeBon(9, "B-4713", "Pizza")
                              SchreibeBon(10, "B-4714", "Salat", "Ferndisplay 2")
                          End Sub,
                          Sub(fd)
                              ' Only tickets for the display's own ID count, so of the two tickets
                              ' just one is open at first.
                              Assert.Equal("Offene Bestellungen: 1", fd.Label_AnzahlBons.Text)
                              Dialoge.Beantworte("frm_FerndisplayLokalKonfiguration", Sub(k)
                                                                                          ' Setting the ID to the second display and closing
                                                                                          ' the local configuration switches the display to
                                                                                          ' that display's tickets.
                                                                                          CType(k, frm_FerndisplayLokalKonfiguration).ComboBox_Kennung.Text = "Ferndisplay 2"
                                                                                          CType(k, frm_FerndisplayLokalKonfiguration).btn_schließen.PerformClick()
                                                                                      End Sub)
                              Try
                                  fd.KonfigurationAufrufenToolStripMenuItem.PerformClick()
                                  Assert.Equal("Ferndisplay 2", Einstellungen.FerndisplayKennung)
                                  Assert.Equal("Salat", fd.ListView1.Items(0).SubItems(2).Text)
                              Finally
                                  ' Both settings are restored, so later display tests again see
                                  ' "Ferndisplay 1" with no station ID.
                                  Einstellungen.FerndisplayKennung = "Ferndisplay 1"
                                  Einstellungen.Stationskennung = ""
                              End Try
                          End Sub)
    End Sub

    <Fact>
    Public Sub Kuechendisplay_AbrufVonDerKasse()
        Kasse.Starte()
        ' Calling up a ticket from the archive opened through the back office sets Abruf on it.
        Kasse.Abfrage("Ferndisplay.bfp", "DELETE FROM Ferndisplay")
        SchreibeBon(11, "B-4715", "Tiramisu")
        Dialoge.Beantworte("frm_Ferndisplay", Sub(a)
                                                  Dim archiv = CType(a, frm_Ferndisplay)
                                                  archiv.ListView_Ferndisplay.Items(0).Selected = True
                                                  archiv.btn_abrufen.PerformClick()
                                                  archiv.Close()
                                              End Sub)
        ' wie im Backoffice: Menü Küchendisplay / Ferndisplay
        Using b As New frm_backoffice
            ' The menu opens the archive modally; the handler registered above selects the first
            ' ticket, calls it up and closes the form.
            b.KüchendisplayFerndisplayToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal(True, Kasse.Abfrage("Ferndisplay.bfp", "SELECT Abruf FROM Ferndisplay WHERE Buchungsnummer='B-4715'"))
    End Sub

    ' ---------------------------------------------------------------- Smart Sync (Startart "smart")

    Private Shared Function Smart(seite As String) As String
        ' UTF-8 decoding matches the JSON and pages the web server sends; every request goes to
        ' the loopback port in SmartServerPort under /api_v1/.
        Using w As New WebClient With {.Encoding = Encoding.UTF8}
            Return w.DownloadString("http://127.0.0.1:" & SmartServerPort & "/api_v1/" & seite)
        End Using
    End Function

    ''' <summary>
    ''' The web server runs while the sync form is open, so the action executes between Show and the
    ''' Close in Finally.
    ''' </summary>
    Private Shared Sub MitSmartSync(aktion As Action)
        Kasse.Starte()
        Dim ss = F.FRM_SmartSync
        ss.Show()
        Try
            aktion()
        Finally
            ss.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SmartSync_LiefertStartseite()
        ' Die Webseiten liegen im Ordner des Webservers (c:/QuavoTra/SmartWSRV, hier unter dem Arbeitsordner)
        Directory.CreateDirectory(baseDirectory)
        ' The page references an image; the assertion below expects the delivered page to contain
        ' an inline PNG data URI.
        File.WriteAllText(Path.Combine(baseDirectory, "start.html"), "<html><img src='refresh.png'>Bitte anmelden</html>")
        MitSmartSync(Sub()
                         Dim seite = Smart("start.html")
                         Assert.Contains("Bitte anmelden", seite)
                         Assert.Contains("data:image/png;base64,", seite)
                     End Sub)
    End Sub

    <Fact>
    Public Sub SmartSync_BedienerTischeUndAnmeldung()
        MitSmartSync(Sub()
                         ' The responses are checked as raw JSON text, including the spacing
                         ' around the colon.
                         Assert.Contains("""var_username"" : ""Fr. Maria Muster""", Smart("getusers.cmd"))
                         Assert.Contains("""status"" : ""success""", Smart("login.cmd?var_user=2&var_passcode=111"))
                         ' A wrong passcode returns exactly this one-field object.
                         Assert.Equal("{""status"" : ""incorrect passcode""}", Smart("login.cmd?var_user=2&var_passcode=999"))
                         Assert.Contains("""var_tablenumber"" : ""1""", Smart("gettables.cmd?var_user=2"))
                     End Sub)
    End Sub

    ' Ein Bedienername mit Apostroph: die Bedienerliste bleibt gültiges JSON und trägt den Namen unverändert.
    <Fact>
    Public Sub SmartSync_BedienernameMitApostroph()
        Kasse.Starte()
        ' The user's name is changed through the shared query helper and put back in Finally.
        Abfrage("User.bfp", "UPDATE bediener SET Name=? WHERE ID=2", "Fr. Maria O'Neill")
        Try
            MitSmartSync(Sub()
                             ' Parsing with Json.NET throws if the apostrophe breaks the JSON, so
                             ' a successful parse is part of the check.
                             Dim liste = Newtonsoft.Json.Linq.JObject.Parse(Smart("getusers.cmd"))("var_userlist")
                             Assert.Contains(liste, Function(b) b("var_username").ToString = "Fr. Maria O'Neill")
                         End Sub)
        Finally
            Abfrage("User.bfp", "UPDATE bediener SET Name=? WHERE ID=2", "Fr. Maria Muster")
            ' After the name is restored, the user data is reloaded so the in-memory user list
            ' matches the database again.
            LadeBedienerDatenbank("")
        End Try
    End Sub

    ' ---------------------------------------------------------------- Handelskasse (Handelskassenmodus 3)

    <Fact>
    Public Sub Handelskasse_KommtHochUndMeldetBedienerAn()
        Kasse.Starte()
        Dim h = F.frm_HandelHauptschirm
        ' With always-logged-in switched off, the screen comes up locked until a passcode is
        ' entered; the setting is set back to 1 in Finally.
        Kasse.Einstellungen.ImmerAngemeldet = 0
        h.Show()
        Try
            Assert.False(h.Panel_Mitte.Enabled)
            ' Passcode 111 is put into the shared keyboard buffer and evaluated directly, as if
            ' typed on the till's keypad.
            TastaturPuffer.Clear()
            TastaturPuffer.Append("111")
            h.Tastaturpufferauswerten()
            Assert.True(h.Panel_Mitte.Enabled)
            ' The logout button shows the logged-in user's name followed by "abmelden".
            Assert.Equal("Fr. Maria Muster abmelden", h.btn_abmelden.Text)
        Finally
            h.Close() : Kasse.Einstellungen.ImmerAngemeldet = 1
        End Try
    End Sub

    <Fact>
    Public Sub Handelskasse_EndetZumTagesende()
        Kasse.Starte()
        Dim h = F.frm_HandelHauptschirm
        h.Show()
        ' The configured end of day is saved and restored in Finally.
        Dim ende = Einstellungen.TagesEnde
        ' das Ende steht im Ereignisprotokoll des Programms (ErrorLog)
        Dim eintraege = Function() If(File.Exists("Local_EventLog.txt"), File.ReadAllLines("Local_EventLog.txt").Count(Function(z) z.Contains("zum definierten Tagesende autom. beendet")), 0)
        Dim vorher = eintraege()
        Try
            ' Avoids a minute rollover between setting the end time and the tick: at 12:04:58 it
            ' waits until about 12:05:01, then sets "12:05".
            If Now.Second > 57 Then Threading.Thread.Sleep(3000)
            Einstellungen.TagesEnde = Now.ToString("HH:mm")
            ' der Takt (Timer1, alle 40 s) schließt den Schirm in der Minute des Tagesendes
            GetType(frm_HandelHauptschirm).GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(h, {Nothing, EventArgs.Empty})
            Assert.Null(Application.OpenForms("frm_HandelHauptschirm"))
        Finally
            Einstellungen.TagesEnde = ende
            h.Close()
        End Try
        ' Exactly one new log entry must have been written by this shutdown.
        Assert.Equal(vorher + 1, eintraege())
    End Sub

    ' Artikelinfo der Handelskasse: anmelden, "Artikelinfo" drücken, "11" suchen; die Tafel zeigt den ganzen Artikel.
    <Fact>
    Public Sub Handelskasse_ArtikelinfoZeigtGanzenArtikel()
        Kasse.Starte()
        Dim h = F.frm_HandelHauptschirm
        h.Show()
        Try
            TastaturPuffer.Clear()
            TastaturPuffer.Append("111")
            h.Tastaturpufferauswerten()
            ' Fires the info button's mouse-up through BackofficeTests.Ereignis, because the
            ' handler reacts to mouse-up rather than Click.
            BackofficeTests.Ereignis(h.btn_Artikelinfo, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
            h.textbox_Artikelsuche.Text = "11"
            BerichteTests.Taste(h.textbox_Artikelsuche, Keys.Enter)
            Dim info = h.RichTextBox_Artikelinfos.Text
            Assert.True(h.Panel_Artikelinfo.Visible)
            Assert.Contains("Wiener Schnitzel", info)
            ' The regex requires the stock line, then the price line, then the allergen line, each
            ' on its own line and accepting either line-ending style.
            Assert.Matches("Lagerstandinfo: \t\t(True|False)\r?\nPreis \(Steuer\): .*\r?\nAllergene: ", info)
        Finally
            h.Close()
        End Try
    End Sub

    ' ---------------------------------------------------------------- Lieferservice und Onlineshop

    <Fact>
    Public Sub Lieferservice_OhneModulaktivierungNurVerbindungstest()
        Kasse.Starte()
        ' wie Sub main (mdl_Hauptmodul.vb:160) vor dem Seriennummerndialog
        If Programmseriennummer.Seriennummer Is Nothing Then Programmseriennummer.Seriennummer = Einstellungen.Programmseriennummer
        ' Stellvertreter des Lieferdienst-Servers auf diesem Rechner (Einstellung MergePortURL)
        Dim server As New HttpListener
        ' The local HttpListener answers at the prefix built from MergePortURL, so the connection
        ' test reaches it.
        server.Prefixes.Add("http://127.0.0.1:8079/v4/pos/")
        server.Start()
        Dim anfrage As String = Nothing
        ' Handles one request only: it records path, query and Authorization header, replies with
        ' an empty order list, and closes the response.
        server.BeginGetContext(Sub(r)
                                   Dim k = server.EndGetContext(r)
                                   anfrage = k.Request.Url.PathAndQuery & " " & k.Request.Headers("Authorization")
                                   Dim b = Encoding.UTF8.GetBytes("{""orders"":[]}")
                                   k.Response.OutputStream.Write(b, 0, b.Length)
                                   k.Response.Close()
                               End Sub, Nothing)
        ' The API key set here must appear unchanged in the Authorization header.
        Einstellungen.MergePortAPI = "Schluessel-des-Lieferdienstes"
        Dim ls = F.FRM_Lieferservices
        ls.Show()
        Try
            ' Ohne Modulaktivierung lässt sich der Lieferservice nicht einschalten
            Assert.False(ls.CheckBox_aktivieren.Enabled)
            Assert.False(ls.TextBox_APIKey.Enabled)
            ' Klicke is registered before the button click so that the message box raised by the
            ' connection test is confirmed.
            Dialoge.Klicke("Button_OK")
            ls.Button_Verbindungstest.PerformClick()
            ' The test requests only active orders, and the key is sent as the plain header value.
            Assert.Equal("/v4/pos/orders?filter=active Schluessel-des-Lieferdienstes", anfrage)
            Assert.Contains(Dialoge.Meldungen, Function(m) m.StartsWith("Verbindungstest erfolgreich"))
            ' A successful connection test must not switch the service on.
            Assert.False(Einstellungen.MergePortAktiv)
        Finally
            ls.Close()
            server.Close()
            Einstellungen.MergePortAPI = ""
        End Try
    End Sub

    ' Eine Bestellliste des Lieferdienstes: ein Block ohne Inhalt kommt als null, ein Text enthält "null".
    <Fact>
    Public Sub Lieferservice_BestelllisteMitNullwerten()
        Kasse.Starte()
        ' Order fields that are null (notes, pickupInfo) must not stop parsing; an email address
        ' is used whose text contains "null".
        Mergeport_Auswerten_AllOrders("{""orders"":[{""id"":""b-null-1"",""orderId"":""4711"",""notes"":null,""pickupInfo"":null," &
                                      """deliveryInfo"":{""lastName"":""Berger"",""email"":""anna@nullacht.at""}," &
                                      """items"":[{""sortIndex"":0,""orderItemName"":""Pizza"",""relativeQuantity"":1,""singlePrice"":{""amount"":990}}]}]}")
        ' One order is counted; orders and items are read from the global arrays, indexed by order
        ' and by item within the order.
        Assert.Equal(1, GlobalAnzahlMergePortBestellungen)
        Assert.Equal("anna@nullacht.at", Mergeport_Orders(0).Email)
        Assert.Equal("Pizza", Mergeport_Items(0, 0).Artikelbezeichnung)
        ' eine einzelne Bestellung (ohne "orders"-Liste) ohne Lieferzeit
        Mergeport_Auswerten_AllOrders("{""id"":""b-null-2"",""orderId"":""4712"",""lastModifyDate"":null,""deliveryInfo"":{""deliveryTime"":null},""items"":[]}")
        Assert.Equal("4712", Mergeport_Orders(0).OrderID)
    End Sub

    ' Der Status einer Bestellung, während der Lieferdienst nicht erreichbar ist: der Fehler steht in der Antwort.
    <Fact>
    Public Sub Lieferservice_StatusOhneVerbindungMeldetFehler()
        Kasse.Starte()
        Dim url = Einstellungen.MergePortURL
        ' Takes a free port and releases it right away, so nothing is listening there and the
        ' connection is refused.
        Dim frei As New TcpListener(IPAddress.Loopback, 0)
        frei.Start()
        Einstellungen.MergePortURL = "http://127.0.0.1:" & CType(frei.LocalEndpoint, IPEndPoint).Port & "/v4/pos/orders"
        frei.Stop()
        Try
            ' The status update runs asynchronously; the error ends up in the global response
            ' text, which is awaited instead of an exception.
            Set_Mergeport_OrderState_V2("b-1", OrderState.acceptedByPOS)
            Assert.True(Dialoge.WarteBis(Function() Global_Mergeport_Response <> ""))
        Finally
            Einstellungen.MergePortURL = url
        End Try
    End Sub

    <Fact>
    Public Sub Onlineshop_WixArtikelexport()
        Kasse.Starte()
        Dim datei = Path.Combine(Kasse.Daten, "Temp", "wix.csv")
        Dim shop = F.frm_Onlineshop
        shop.Show()
        Try
            ' Exports to a file in the Temp folder; the form is only needed as the owner of the
            ' export method.
            shop.WIX_CSV_Export(datei)
        Finally
            shop.Close()
        End Try
        Dim zeilen = File.ReadAllLines(datei)
        Assert.StartsWith("handleId,fieldType,name", zeilen(0))
        ' Article rows start with the quoted article number, the literal Product and the quoted
        ' name.
        Assert.Contains(zeilen, Function(z) z.StartsWith("""11"",Product,""Wiener Schnitzel"""))
    End Sub

    ' Ein Produktfoto des Artikels 11 (Produktfotos/<Artikelnummer>.jpg, wie der Artikelstamm es ablegt)
    Private Shared Function Produktfoto() As String
        ' Writes a 4×4 JPEG under the article number's file name; callers delete it in Finally so
        ' later tests see no photo.
        Dim datei = Path.Combine(Kasse.Daten, "Produktfotos", "11.jpg")
        Using b As New Drawing.Bitmap(4, 4)
            b.Save(datei, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Return datei
    End Function

    <Fact>
    Public Sub Onlineshop_LokalerExportMitFotos()
        Kasse.Starte()
        Dim foto = Produktfoto()
        Dim ziel = Path.Combine(Kasse.Daten, "Temp", "Shop")
        Directory.CreateDirectory(ziel)
        Dim shop = F.frm_Onlineshop
        shop.Show()
        Try
            ' Presets the folder browser's path, and the confirmation dialog is answered with its
            ' accept button.
            shop.FolderBrowserDialog1.SelectedPath = ziel
            Dialoge.Beantworte("DialogForm", Sub(d) CType(d.AcceptButton, Button).PerformClick())
            ' zuletzt öffnet er den Ordner im Explorer, ein Windows-Programm: das scheitert hier
            Assert.Throws(Of ComponentModel.Win32Exception)(Sub() shop.Button_LokalerShopExport.PerformClick())
        Finally
            shop.Close()
            File.Delete(foto)
        End Try
        Dim export = Path.Combine(ziel, "QuavoTra_ShopExport")
        Assert.True(File.Exists(Path.Combine(export, "Produktfotos", "11.jpg")))
        Assert.Contains("Wiener Schnitzel", File.ReadAllText(Path.Combine(export, "Artikeldaten.csv")))
        ' The article database is copied byte for byte under the name Artikel.mdb.
        Assert.Equal(File.ReadAllBytes(Path.Combine(Kasse.Daten, "Artikel.bfp")), File.ReadAllBytes(Path.Combine(export, "Artikel.mdb")))
    End Sub

    <Fact>
    Public Sub Onlineshop_ArtikeldatenbankUndFotosPerFtpHochladen()
        Kasse.Starte()
        Dim foto = Produktfoto()
        Dim bild = File.ReadAllBytes(foto)
        ' The FTP server starts listening in its constructor, so its port is known before the host
        ' field is filled in.
        Dim ftp As New FtpStellvertreter
        Dim shop = F.frm_Onlineshop
        shop.Show()
        Try
            shop.TextBox_FTPHost.Text = "ftp://127.0.0.1:" & ftp.Port
            shop.TextBox_hostordner.Text = "shop"
            shop.TextBox_Benutzer.Text = "wirt"
            shop.TextBox_Kennwort.Text = "geheim"
            ' One OK click is registered before each upload, for the message box each upload
            ' shows.
            Dialoge.Klicke("Button_OK")
            shop.btn_hochladen.PerformClick()
            Dialoge.Klicke("Button_OK")
            shop.btn_BilderHochladen.PerformClick()
        Finally
            shop.Close()
            ftp.Beende()
            File.Delete(foto)
        End Try
        ' USER and PASS are joined with a space in Anmeldung.
        Assert.Equal("wirt geheim", ftp.Anmeldung)
        ' Files are stored under full paths; the database goes to database/ below the host folder
        ' and photos to produktfotos/.
        Assert.Equal(File.ReadAllBytes(Path.Combine(Kasse.Daten, "Artikel.bfp")), ftp.Dateien("/shop/database/Artikel.mdb"))
        Assert.Equal(bild, ftp.Dateien("/shop/produktfotos/11.jpg"))
    End Sub

    <Fact>
    Public Sub GastroOnlineshop_WebseiteMitShopartikeln()
        Kasse.Starte()
        ' Setting a shop ranking on article 12 puts it on the generated page; the old value is
        ' restored in Finally.
        Dim reihung = Kasse.Abfrage("Artikel.bfp", "SELECT Shopreihung FROM Artikel WHERE Artikelnummer='12'")
        Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Shopreihung=1 WHERE Artikelnummer='12'")
        Dim shop = F.frm_GastroOnlineshop
        shop.Show()
        Try
            shop.btn_Webseite.PerformClick()
        Finally
            shop.Close()
            Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Shopreihung=? WHERE Artikelnummer='12'", reihung)
        End Try
        Dim seite = File.ReadAllText(Path.Combine(Kasse.Daten, "GastroShop", "index.html"))
        Assert.Contains("<b>Apfelstrudel</b>", seite)
        ' Article 11 has no ranking set here, so it must not appear on the page.
        Assert.DoesNotContain("Wiener Schnitzel", seite)
    End Sub

    ' Etikett per EAN aus der Handelskasse (btn_Etikettendrucken): die EAN-Suche des Etikettenformulars setzt den
    ' Suchfilter der Artikelliste; danach muss die Kasse wieder jeden Artikel buchen können.
    <Fact>
    Public Sub Handelskasse_EtikettPerEanDanachAndererArtikelBuchbar()
        Kasse.Starte()
        ' Gives article 11 an EAN and reloads the article data so the search can find it; both are
        ' undone in Finally.
        Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET EAN=? WHERE Artikelnummer=?", "9001234567897", "11")
        LadeArtikelDatenbank(0, "")
        Dim h = F.frm_HandelHauptschirm
        h.Show()
        ' alle holds the loaded article count before the label dialog, so a search that narrows
        ' the global list shows up as a smaller count.
        Dim artikelfeld = "", alle = MaxArtikelAnzahlLoaded, nachUnbekannter = 0
        Try
            Dialoge.Beantworte("frm_Artikeletiketten", Sub(f)
                                                          Dim et = CType(f, frm_Artikeletiketten)
                                                          et.ComboBox_drucker.Text = "Etikettendrucker"
                                                          et.ComboBox_formulartyp.Text = "Etikettenformular 1"
                                                          ' erst eine unbekannte Nummer (weder Artikelnummer noch EAN), dann die EAN
                                                          et.TextBox_Artikelnummer.Text = "4711471147"
                                                          et.btn_vorschau.PerformClick()
                                                          nachUnbekannter = MaxArtikelAnzahlLoaded
                                                          et.TextBox_Artikelnummer.Text = "9001234567897"
                                                          et.btn_vorschau.PerformClick()
                                                          ' Previewing by EAN puts the article number into the
                                                          ' field, which is read back here.
                                                          artikelfeld = et.TextBox_Artikelnummer.Text
                                                          et.Close()
                                                      End Sub)
            ' The private mouse-up handler is invoked through reflection; its sender and event
            ' args are not used here, so Nothing is passed.
            GetType(frm_HandelHauptschirm).GetMethod("btn_Etikettendrucken_MouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(h, {Nothing, Nothing})
            Assert.Equal("11", artikelfeld)
            Assert.Equal(alle, nachUnbekannter)
            ' danach ein anderer Artikel auf einen Kunden der Handelskasse (wie der Scan in frm_buchen)
            Tischnummer = 1 + Einstellungen.TischnNummernOffsetHandelsModus
            LadeTischInhalt(Tischnummer)
            ' BucheArtikel returns the row index in the table's article list, through which the
            ' booked item is read back.
            Dim pos = F.frm_buchen.BucheArtikel("3", 1, -1)
            Assert.Equal("Bier 0,5 l", TischArtikelListe(pos).Bezeichnung)
        Finally
            h.Close()
            ' The global search filter is cleared so no filter from the label search carries over
            ' into later tests.
            ArtikelSucheSQLGlobal = ""
            Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET EAN='' WHERE Artikelnummer=?", "11")
            LadeArtikelDatenbank(0, "")
        End Try
    End Sub
End Class

' Stellvertreter eines FTP-Servers auf diesem Rechner: Anmeldung, passiver Modus, STOR; hält die Dateien im Speicher.
Friend Class FtpStellvertreter
    ''' <summary>
    ''' Uploaded files keyed by their full path on the server, for example
    ''' "/shop/produktfotos/11.jpg".
    ''' </summary>
    Public ReadOnly Dateien As New Dictionary(Of String, Byte())
    ''' <summary>
    ''' Holds the USER value followed by a space and the PASS value.
    ''' </summary>
    Public Anmeldung As String = ""
    ''' <summary>
    ''' The control-connection listener on a free loopback port; Port reads the assigned number.
    ''' </summary>
    Private ReadOnly Steuerung As New TcpListener(IPAddress.Loopback, 0)

    Public Sub New()
        Steuerung.Start()
        ' A background thread, so a session still running does not keep the process alive.
        Dim t As New Threading.Thread(AddressOf Bediene) With {.IsBackground = True}
        t.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(Steuerung.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Beende()
        ' Stopping the listener makes a pending AcceptTcpClient throw, which ends the serving loop
        ' through the outer Catch.
        Steuerung.Stop()
    End Sub

    Private Sub Bediene()
        Try
            While True
                ' Serves one control connection at a time; replies are ASCII lines ending in CRLF
                ' and flushed on every write.
                Using c = Steuerung.AcceptTcpClient(), s = c.GetStream(), r As New StreamReader(s, Encoding.ASCII), w As New StreamWriter(s, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
                    ' The data listener and current folder belong to this session; STOR uses the
                    ' listener created by the preceding PASV.
                    Dim daten As TcpListener = Nothing
                    Dim ordner = "/"
                    ' The 220 greeting must come first, because the client waits for it before
                    ' sending USER.
                    w.WriteLine("220 bereit")
                    Do
                        Dim zeile = r.ReadLine()
                        ' ReadLine returns Nothing when the client closes the connection, which
                        ' ends the session.
                        If zeile Is Nothing Then Exit Do
                        Dim befehl = zeile.Split(" "c)(0).ToUpperInvariant()
                        ' The argument is everything after the first space, so "STOR a b.jpg"
                        ' keeps "a b.jpg"; a bare command such as "PWD" yields "".
                        Dim arg = If(zeile.Length > befehl.Length, zeile.Substring(befehl.Length + 1), "")
                        Select Case befehl
                            Case "USER" : Anmeldung = arg : w.WriteLine("331 Kennwort")
                            Case "PASS" : Anmeldung &= " " & arg : w.WriteLine("230 angemeldet")
                            Case "PWD" : w.WriteLine("257 """ & ordner & """")
                            ' Absolute paths replace the folder and relative ones are appended:
                            ' "/" plus "shop" becomes "/shop".
                            Case "CWD" : ordner = If(arg.StartsWith("/"), arg, ordner.TrimEnd("/"c) & "/" & arg) : w.WriteLine("250 ok")
                            Case "PASV"
                                daten = New TcpListener(IPAddress.Loopback, 0)
                                daten.Start()
                                Dim p = CType(daten.LocalEndpoint, IPEndPoint).Port
                                ' The port is sent as two bytes, high then low: port 50000 gives
                                ' 195 and 80, since 195 × 256 + 80 = 50000.
                                w.WriteLine("227 Passiv (127,0,0,1," & (p \ 256) & "," & (p Mod 256) & ")")
                            Case "STOR"
                                w.WriteLine("150 senden")
                                Using d = daten.AcceptTcpClient(), ms As New MemoryStream
                                    ' Copies until the client closes the data connection, which
                                    ' marks the end of the file.
                                    d.GetStream().CopyTo(ms)
                                    Dateien(If(arg.StartsWith("/"), arg, ordner.TrimEnd("/"c) & "/" & arg)) = ms.ToArray()
                                End Using
                                ' The data listener serves a single transfer, so every further
                                ' file needs a new PASV.
                                daten.Stop()
                                w.WriteLine("226 fertig")
                            Case "QUIT" : w.WriteLine("221 tschuess") : Exit Do
                            ' Any other command gets a plain 200, which is enough for the client
                            ' to carry on.
                            Case Else : w.WriteLine("200 ok")
                        End Select
                    Loop
                End Using
            End While
        Catch ex As Exception
        End Try
    End Sub
End Class
