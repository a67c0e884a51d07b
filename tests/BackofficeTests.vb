Imports QuavoTra

' Back office (frm_backoffice): Tische und Touch-Layout einrichten, Stammdaten. Jeder Test öffnet das Backoffice wie die
' Kasse (Funktionen → Backoffice), drückt dessen Knopf/Menüpunkt und bedient das geöffnete Fenster.
Public Class BackofficeTests

    ' Zeigt das Backoffice, führt klick aus (das öffnet modal "fenster", wenn angegeben), bedient das Fenster mit aktion
    ' und schließt es, wenn es noch offen ist.
    Friend Shared Sub ImBackoffice(klick As Action(Of frm_backoffice), Optional fenster As String = Nothing, Optional aktion As Action(Of Form) = Nothing)
        ' Every test that goes through this helper starts the till here first. Tests that already
        ' called Kasse.Starte, so they could read settings beforehand, get it called a second
        ' time.
        Kasse.Starte()
        ' The handler for the modal window runs later on the form's message loop, so an exception
        ' thrown there would not reach the test. fehler carries it out, and gesehen records that
        ' the handler ran at all.
        Dim fehler As Exception = Nothing, gesehen = False
        ' Unter Mono läuft der Zeitgeber von Dialoge nicht wieder, solange sein Tick läuft: die Bedienung wird daher
        ' hinter den Tick gestellt, damit Meldungen, die sie öffnet, beantwortet werden.
        If fenster IsNot Nothing Then
            ' The callback given to Dialoge does no work itself. It queues the real handling with
            ' BeginInvoke on the opened window, so that handling runs only after the Dialoge tick
            ' has returned.
            Dialoge.Beantworte(fenster, Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                                   gesehen = True
                                                                                   Try
                                                                                       ' Any assertion that fails inside aktion lands in
                                                                                       ' the Catch below and is kept in fehler. It is
                                                                                       ' rethrown only after the backoffice has been closed
                                                                                       ' and the operator restored.
                                                                                       aktion(f)
                                                                                   Catch ex As Exception
                                                                                       fehler = ex
                                                                                   End Try
                                                                                   ' Closing the modal window ends its ShowDialog,
                                                                                   ' which lets the click in klick return. The Visible
                                                                                   ' check skips a window that aktion, or a button it
                                                                                   ' pressed, has already closed.
                                                                                   If f.Visible Then f.Close()
                                                                               End Sub)))
        End If
        ' angemeldet wie an der Hauptmaske: das Backoffice öffnet nur ein Bediener mit Managerrecht
        Dim bedienerVorher = BedienerIndex
        ' FindIndex returns the position of the first operator with ManagerRecht, or -1 when there
        ' is none. The previous index is kept so that the Finally below can put it back for the
        ' tests that follow.
        BedienerIndex = Array.FindIndex(Bediener, Function(b) b.ManagerRecht)
        ' This is the default instance from My.Forms. Once it is closed and disposed, the next
        ' access yields a fresh form, which the diagram test at the end relies on.
        Dim bo = QuavoTra.My.MyProject.Forms.frm_backoffice
        bo.Show()
        Try
            ' klick runs on the test thread. When it opens fenster, it blocks inside the modal
            ' call until the queued handler above has closed that window.
            klick(bo)
        Finally
            ' This runs even when klick throws, so no later test finds the backoffice still open
            ' or a manager still logged in.
            bo.Close()
            BedienerIndex = bedienerVorher
        End Try
        ' A new exception carrying the captured exception's full text keeps the original stack
        ' trace readable in the test report.
        If fehler IsNot Nothing Then Throw New Exception(fehler.ToString)
        ' This fails when a window name was given but the click never opened that window, because
        ' then the handler never set gesehen.
        Assert.True(fenster Is Nothing OrElse gesehen, fenster & " wurde nicht geöffnet")
    End Sub

    ''' <summary>
    ''' Controls.Find with True also searches nested panels and containers. The (0) throws an
    ''' IndexOutOfRangeException when no control has that name, so a renamed field makes the test
    ''' fail at once.
    ''' </summary>
    Private Shared Function Feld(f As Form, name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    ' Löst ein geschütztes Ereignis (OnMouseDown, OnKeyUp ...) eines Steuerelements aus, wie es die Maus/Tastatur täte.
    Friend Shared Sub Ereignis(c As Control, methode As String, e As EventArgs)
        ' GetMethod with NonPublic and Instance looks up the protected On... method by name, and
        ' Invoke passes e as its single argument. A misspelt name makes GetMethod return Nothing,
        ' and the Invoke then throws a NullReferenceException.
        c.GetType().GetMethod(methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' Gives tables 150 to 152 a prefix and checks the middle one. Its screen name becomes the
    ''' prefix, a space and the table ID, so table 151 must read "Terrasse 151".
    ''' </summary>
    <Fact>
    Public Sub Tischsetup_setzt_Praefix_fuer_Tischbereich()
        ImBackoffice(Sub(bo) bo.btn_Tische.PerformClick(), "frm_TischSetup",
                     Sub(f)
                         Feld(f, "TextBox_ErsterTisch").Text = "150"
                         Feld(f, "TextBox_LetzterTisch").Text = "152"
                         Feld(f, "TextBox_Prefix").Text = "Terrasse"
                         ' The answer to the confirmation is arranged before the button is
                         ' pressed, because the click waits inside that question until it is
                         ' answered. The same order appears before every confirming click in this
                         ' file.
                         Dialoge.Klicke("Button_Yes")
                         CType(Feld(f, "btn_TischeSetPfefix"), Button).PerformClick()
                     End Sub)
        Assert.Equal("Terrasse 151", Kasse.Abfrage("Tische.bfp", "SELECT NameBildschirm FROM Tische WHERE ID=151"))
    End Sub

    ' Mit Strg gewählte, nicht benachbarte Tische: der Bereich reicht bis zum zuletzt gewählten Tisch.
    <Fact>
    Public Sub Tischsetup_Bereich_aus_nicht_benachbarter_Auswahl()
        ImBackoffice(Sub(bo) bo.btn_Tische.PerformClick(), "frm_TischSetup",
                     Sub(f)
                         Dim lv = CType(Feld(f, "listview_tische"), ListView)
                         ' ListView indices are zero-based. The assertion below expects item 163
                         ' to be table 164.
                         lv.Items(159).Selected = True
                         lv.Items(163).Selected = True
                         Feld(f, "TextBox_Prefix").Text = "Garten"
                         Dialoge.Klicke("Button_Yes")
                         CType(Feld(f, "btn_TischeSetPfefix"), Button).PerformClick()
                     End Sub)
        Assert.Equal("Garten 164", Kasse.Abfrage("Tische.bfp", "SELECT NameBildschirm FROM Tische WHERE ID=164"))
    End Sub

    ' Tische 1 bis 2 deaktivieren: Tisch 1 bleibt aktiv wie im Einzelformular, Tisch 2 wird inaktiv; danach wieder aktiv.
    <Fact>
    Public Sub Tischsetup_deaktivieren_laesst_Tisch1_aktiv()
        ' Reads the aktiv column of one table straight from Tische.bfp, so the checks see the
        ' stored state rather than what the form holds.
        Dim aktiv = Function(id As Integer) CBool(Kasse.Abfrage("Tische.bfp", "SELECT aktiv FROM Tische WHERE ID=" & id))
        ImBackoffice(Sub(bo) bo.btn_Tische.PerformClick(), "frm_TischSetup",
                     Sub(f)
                         Feld(f, "TextBox_ErsterTisch").Text = "1"
                         Feld(f, "TextBox_LetzterTisch").Text = "2"
                         ' The Finally inside aktion makes tables 1 and 2 active again even when
                         ' an assertion fails, so the following tests find them active. The
                         ' failure itself still reaches the test through fehler.
                         Try
                             Dialoge.Klicke("Button_Yes")
                             CType(Feld(f, "btn_TischeInAktiv"), Button).PerformClick()
                             Assert.True(aktiv(1))
                             Assert.False(aktiv(2))
                         Finally
                             Dialoge.Klicke("Button_Yes")
                             CType(Feld(f, "btn_TischeAktiv"), Button).PerformClick()
                         End Try
                     End Sub)
    End Sub

    ' Das Tagesende mit der Pfeiltaste aus der Liste wählen (Backoffice-Menü): die gewählte Stunde wird gespeichert.
    <Fact>
    Public Sub Tagesende_mit_Pfeiltaste_gewaehlt_wird_gespeichert()
        ' The till is started here already because the current TagesEnde must be read before
        ' ImBackoffice opens anything.
        Kasse.Starte()
        Dim tagesende = Kasse.Einstellungen.TagesEnde
        Try
            ImBackoffice(Sub(bo) bo.TagesbeginnTagesendeÄndernToolStripMenuItem.PerformClick(), "FRM_BuchungsTagBeginnt",
                         Sub(f)
                             Dim b = CType(f, FRM_BuchungsTagBeginnt)
                             ' The item is set directly and only the key-up event follows. Raising
                             ' OnKeyUp fires the KeyUp handlers without moving the selection, so
                             ' "06:00" is also the value expected at the end.
                             b.ComboBox_Tagesende.SelectedItem = "06:00"
                             Ereignis(b.ComboBox_Tagesende, "OnKeyUp", New KeyEventArgs(Keys.Down))
                             b.btn_festlegen.PerformClick()
                         End Sub)
            Assert.Equal("06:00", Kasse.Einstellungen.TagesEnde)
        Finally
            ' Both the setting and the global TagabNeustart flag are reset whatever happened, so
            ' later tests start with the former day end and the flag False.
            Kasse.Einstellungen.TagesEnde = tagesende
            TagabNeustart = False
        End Try
    End Sub

    ''' <summary>
    ''' Places one element on plan 5, numbers it 12 and saves. The checks then reload from storage
    ''' into fresh objects, so they prove what was written rather than what the open editor still
    ''' holds.
    ''' </summary>
    <Fact>
    Public Sub GrafischerTischplan_speichert_Element_und_Bild()
        ImBackoffice(Sub(bo) bo.btn_grafischerTischplan.PerformClick(), "frm_GrafischerTischplan",
                     Sub(f)
                         Dim tp = CType(f, frm_GrafischerTischplan)
                         tp.btn_Plan5.PerformClick()
                         ' A left MouseDown at 5,5 on Panel_100 acts as a click into the plan.
                         ' Afterwards AktuellesPanelElement indexes the element in TablePanelArray
                         ' whose first TextBox holds the table number.
                         Ereignis(tp.Panel_100, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                         Dim nummer = TablePanelArray(tp.AktuellesPanelElement).Controls.OfType(Of TextBox).First
                         nummer.Text = "12"
                         ' The text is set directly and the KeyUp for the digit 2 is raised
                         ' afterwards, as if the last digit of 12 had just been typed, so the
                         ' form's key handler picks up the number.
                         Ereignis(nummer, "OnKeyUp", New KeyEventArgs(Keys.D2))
                         tp.btn_speichern.PerformClick()
                     End Sub)
        Assert.True(File.Exists(Kasse.Daten & "Touch/Tischplan5.png"))
        ' A new editor instance loads plan 5 into the shared TischplanElemente list, independent
        ' of the editor that was just closed.
        Dim editor As New frm_GrafischerTischplan
        editor.TischplanElementeLaden(5)
        Assert.Contains(TischplanElemente, Function(el) el.Aktiv AndAlso el.Tischnummer = 12)
        ' TischplanLaden refills the Tischplan array. Its entry 5 must now name the PNG that the
        ' save wrote under Touch.
        TischplanLaden()
        Assert.EndsWith("Tischplan5.png", Tischplan(5).BildDateiName)
    End Sub

    <Fact>
    Public Sub PDATischplan_speichert_neuen_Tisch()
        ImBackoffice(Sub(bo) bo.btn_PDATischplan.PerformClick(), "frm_PDAGrafischerTischplan",
                     Sub(f)
                         Dim tp = CType(f, frm_PDAGrafischerTischplan)
                         ' SelectedIndex is zero-based, so index 3 is the plan reloaded as 4 below
                         ' and named 4 in the confirmation message.
                         tp.ComboBox_Plan.SelectedIndex = 3
                         tp.btn_neu.PerformClick()
                         tp.NumericUpDown_Tischnummer.Value = 7
                         tp.btn_speichern.PerformClick()
                     End Sub)
        ' Loads PDA plan 4 through the default form instance into TischplanElemente, the same
        ' shared list the graphical plan test reads.
        QuavoTra.My.MyProject.Forms.frm_PDAGrafischerTischplan.PDATischplanElementeLaden(4)
        Assert.Contains(TischplanElemente, Function(el) el.Aktiv AndAlso el.Tischnummer = 7)
        Assert.Contains("Der PDA-Tischplan 4 wurde gespeichert.", Dialoge.Meldungen)
    End Sub

    <Fact>
    Public Sub Touchtasten_belegt_Taste_mit_Artikel()
        ' Article 1 of the loaded list is chosen. The combo text below is built in the "number |
        ' name" form that the article box lists.
        Dim artikel = Artikelliste(1)
        ImBackoffice(Sub(bo) bo.btn_Touchscreentasten.PerformClick(), "frm_FlexXTasten",
                     Sub(f)
                         Dim ft = CType(f, frm_FlexXTasten)
                         ' Level 20 is selected by its text, then key "1" in the panel by control
                         ' name. They match the LadeTouchscreenTasten(20) and Touchtasten(1) that
                         ' are read after closing.
                         ft.listview_ebenen.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "20").Selected = True
                         CType(ft.Panel_Touchtasten.Controls.Find("1", False)(0), Button).PerformClick()
                         ' With Tastenart at index 0, the key is expected to carry the article
                         ' number and the typed label, as the assertions after closing check.
                         ft.ComboBox_Tastenart.SelectedIndex = 0
                         ft.ComboBox_ArtikelAuswahl.Text = artikel.Artikelnummer & " | " & artikel.Artikelbezeichnung
                         ft.TextBox_Beschriftung.Text = "Testtaste"
                         ft.btn_speichern.PerformClick()
                     End Sub)
        LadeTouchscreenTasten(20)
        Assert.Equal("Testtaste", Touchtasten(1).Beschriftung)
        Assert.Equal(artikel.Artikelnummer, Touchtasten(1).Artikelnummer)
    End Sub

    <Fact>
    Public Sub PDATouchtasten_belegt_Taste_mit_Artikel()
        ' Article 2 is the one the test expects to find behind Items(1) of the PDA article box,
        ' both by number and as the key label.
        Dim artikel = Artikelliste(2)
        ImBackoffice(Sub(bo) bo.btn_TouchscreentastenPDA.PerformClick(), "frm_PDAFlexXTasten",
                     Sub(f)
                         Dim ft = CType(f, frm_PDAFlexXTasten)
                         ft.ComboBox_Ebenenauswahl.SelectedIndex = 9
                         ft.btn3.PerformClick()
                         ft.ComboBox_Tastenart.SelectedIndex = 0
                         ft.ComboBox_ArtikelAuswahl.Text = ft.ComboBox_ArtikelAuswahl.Items(1).ToString
                         ft.btn_speichern.PerformClick()
                     End Sub)
        QuavoTra.My.MyProject.Forms.frm_PDAFlexXTasten.LadeTouchscreenTastenPDA()
        ' The flat PDAFlexXTasten index counts 18 keys per level, so level index 9, key 3 gives 9
        ' * 18 + 3 = 165.
        Assert.Equal(artikel.Artikelnummer, PDAFlexXTasten(9 * 18 + 3).Artikelnummer)
        Assert.Equal(artikel.Artikelbezeichnung, PDAFlexXTasten(9 * 18 + 3).Tastenbeschriftung)
    End Sub

    ''' <summary>
    ''' Works without ImBackoffice and switches no operator. The menu item hides the backoffice
    ''' itself, which the Visible check confirms.
    ''' </summary>
    <Fact>
    Public Sub Tische_entsperren_hebt_Sperre_auf_und_schliesst_Backoffice()
        Kasse.Starte()
        ' SperreTischNummer must lock table 153 in the name of another station and return True.
        ' The database check then confirms the lock flag is stored before the unlock is tried.
        Assert.True(SperreTischNummer(153, True, "Station 2"))
        Assert.True(CBool(Kasse.Abfrage("Tische.bfp", "SELECT Gesperrt FROM Tische WHERE ID=153")))
        Dim bo = QuavoTra.My.MyProject.Forms.frm_backoffice
        bo.Show()
        Dialoge.Klicke("Button_Yes")
        bo.TischEntsperrenToolStripMenuItem.PerformClick()
        Assert.False(CBool(Kasse.Abfrage("Tische.bfp", "SELECT Gesperrt FROM Tische WHERE ID=153")))
        Assert.False(bo.Visible)
        Assert.Contains(Dialoge.Meldungen, Function(m) m.StartsWith("Die Buchungen wurden entsperrt."))
    End Sub

    ''' <summary>
    ''' Creates an operator, checks the stored code in User.bfp while the form is still open, then
    ''' deletes it. The count after closing must be 0.
    ''' </summary>
    <Fact>
    Public Sub Bediener_anlegen_speichern_und_loeschen()
        ImBackoffice(Sub(bo) bo.btn_benutzer.PerformClick(), "frm_BenutzerSetup",
                     Sub(f)
                         Dim bs = CType(f, frm_BenutzerSetup)
                         bs.btn_neu.PerformClick()
                         Feld(f, "Feld_Name").Text = "Testkellner"
                         Feld(f, "Feld_AnmeldeCode1").Text = "4711"
                         bs.btn_speichern.PerformClick()
                         Assert.Equal("4711", Kasse.Abfrage("User.bfp", "SELECT AnmeldeCode1 FROM Bediener WHERE Name=?", "Testkellner"))
                         ' wieder löschen (der Platz bleibt leer und gesperrt), damit die anderen Tests die Bediener vorfinden wie zuvor
                         Dialoge.Klicke("Button_Yes")
                         bs.btn_loeschen.PerformClick()
                     End Sub)
        Assert.Equal(0, CInt(Kasse.Abfrage("User.bfp", "SELECT COUNT(*) FROM Bediener WHERE Name=?", "Testkellner")))
    End Sub

    <Fact>
    Public Sub Kunde_neu_anlegen_und_speichern()
        ' Creates a customer with only surname and town filled in, then reads the town back from
        ' Gast.bfp by surname.
        ImBackoffice(Sub(bo) bo.btn_Kundendaten.PerformClick(), "frm_gast",
                     Sub(f)
                         Dim g = CType(f, frm_gast)
                         g.btn_neu.PerformClick()
                         Feld(f, "Feld_Nachname").Text = "Backofficehuber"
                         Feld(f, "Feld_Ort").Text = "Wien"
                         g.btn_speichern.PerformClick()
                     End Sub)
        Assert.Equal("Wien", Kasse.Abfrage("Gast.bfp", "SELECT Ort FROM Gast WHERE Nachname=?", "Backofficehuber"))
    End Sub

    <Fact>
    Public Sub Zahlungsart_anlegen_speichern_und_loeschen()
        ' Uses payment type 10. List item 9 is zero-based, while the Zahlungsarten array is read
        ' at 10.
        ImBackoffice(Sub(bo) bo.btn_Zahlarten.PerformClick(), "frm_Zahlungsarten",
                     Sub(f)
                         Dim z = CType(f, frm_Zahlungsarten)
                         z.ListView_Zahlungsarten.Items(9).Selected = True
                         z.TextBox_Bezeichnung.Text = "Gutschein Test"
                         ' "12,5" is typed with a decimal comma and is expected to arrive as 12.5
                         ' in Prozentabzug.
                         z.TextBox_Prozente.Text = "12,5"
                         z.CheckBox_OffenePosten.Checked = True
                         z.btn_speichern.PerformClick()
                         LadeZahlungsarten()
                         ' With CheckBox_OffenePosten checked, the stored name is expected to
                         ' carry a trailing asterisk.
                         Assert.Equal("Gutschein Test*", Zahlungsarten(10).Bezeichnung)
                         Assert.Equal(12.5, Zahlungsarten(10).Prozentabzug)
                         ' The entry is deleted inside aktion. After closing, entry 10 must be
                         ' empty and entry 9 unchanged, so the delete touched only the selected
                         ' row.
                         z.btn_loeschen.PerformClick()
                     End Sub)
        LadeZahlungsarten()
        Assert.Equal("", Zahlungsarten(10).Bezeichnung)
        Assert.Equal("Bar Rechnung mit Druckerwahl", Zahlungsarten(9).Bezeichnung)
    End Sub

    ' ZVT-Konfiguration aus den Zahlungsarten: bei einem ZVT-Terminal erscheint der Knopf; die Anschlussdaten werden
    ' je Station im Datenordner gespeichert und wieder geladen.
    <Fact>
    Public Sub Zahlungsart_ZVT_Konfiguration_speichern()
        Kasse.Starte()
        ' The configuration file is kept per station: the Daten folder, subfolder ZVT_Logs, then
        ' ZVT_Konfig_ plus Stationskennung plus .bfpdat. The Finally deletes it and restores the
        ' in-memory data.
        Dim vorher = ZVTKonfigDaten, datei = Path.Combine(Kasse.Daten, "ZVT_Logs", "ZVT_Konfig_" & Kasse.Einstellungen.Stationskennung & ".bfpdat")
        Try
            ImBackoffice(Sub(bo) bo.btn_Zahlarten.PerformClick(), "frm_Zahlungsarten",
                         Sub(f)
                             Dim z = CType(f, frm_Zahlungsarten)
                             z.ListView_Zahlungsarten.Items(2).Selected = True
                             z.ComboBox_Zahlungsterminal.Text = "ZVT-Protokoll"
                             ' This handler is registered before the configuration button is
                             ' clicked and acts directly, without BeginInvoke. Nothing here closes
                             ' frm_ZVT, so the click below returns only if its save button ends
                             ' the dialog.
                             Dialoge.Beantworte("frm_ZVT", Sub(d)
                                                               Feld(d, "Feld_IP").Text = "192.168.1.50"
                                                               Feld(d, "Feld_Port").Text = "20007"
                                                               CType(d, frm_ZVT).btn_speichern.PerformClick()
                                                           End Sub)
                             z.btn_zvtkonfig.PerformClick()
                         End Sub)
            ' Clearing the in-memory data first means the reload can only come from the file, so
            ' the check proves the values were written. Entry 1 is read and joined as IP:Port.
            ZVTKonfigDaten = Nothing
            LadeZVTEinstellungen()
            Assert.Equal("192.168.1.50:20007", ZVTKonfigDaten(1).IP & ":" & ZVTKonfigDaten(1).Port)
        Finally
            File.Delete(datei)
            ZVTKonfigDaten = vorher
        End Try
    End Sub

    ''' <summary>
    ''' Creates price level 20 with a percentage, plus a happy hour on every weekday that points to
    ''' it. It then checks that IstGeradeHappyHour reports level 20 right now.
    ''' </summary>
    <Fact>
    Public Sub Preisebene_mit_HappyHour_gilt_jetzt()
        Dim preisebeneVorher = GlobalPreisEbene, aktivJetzt = -1
        ImBackoffice(Sub(bo) bo.btn_Preisebenen.PerformClick(), "frm_Preisebenen",
                     Sub(f)
                         Dim p = CType(f, frm_Preisebenen)
                         p.ListView_Preisebenen.Items(19).Selected = True
                         p.TextBox_Bezeichnung.Text = "Testebene"
                         p.ComboBox_Berechnung.SelectedIndex = 5
                         p.TextBox_prozent.Text = "15"
                         p.btn_speichernPreisebene.PerformClick()
                         p.ListView_HappyHour.Items(9).Selected = True
                         ' Both controls are zero-based: list item 19 and combo index 19 are price
                         ' level 20, the entry Preisebenen(20) is read at.
                         p.ComboBox_Preisebene.SelectedIndex = 19
                         For Each c In {p.CheckBox_aktiv, p.CheckBox_Mo, p.CheckBox_Di, p.CheckBox_Mi, p.CheckBox_Do, p.CheckBox_Fr, p.CheckBox_Sa, p.CheckBox_So}
                             c.Checked = True
                         Next
                         ' The span runs from midnight to one minute before the next midnight, so
                         ' the current time lies inside it for almost the whole day.
                         p.DateTimePickerStart.Value = DateTime.Parse("01.01.2021 00:00")
                         p.DateTimePickerEnd.Value = DateTime.Parse("01.01.2021 23:59")
                         p.btn_speichernHappy.PerformClick()
                         LadePreisEbenen()
                         Assert.Equal(15.0, Preisebenen(20).Prozentabzug)
                         ' The result is taken before the happy hour is deleted. It is asserted
                         ' only after the window closes, where a failure surfaces directly rather
                         ' than through fehler.
                         aktivJetzt = IstGeradeHappyHour()
                         ' wieder entfernen, damit die Buchungstests die Normalpreise vorfinden
                         p.btn_loeschenHappy.PerformClick()
                         p.btn_loeschenPreisebene.PerformClick()
                     End Sub)
        ' GlobalPreisEbene is put back before any assertion, so a failing check cannot leave it
        ' changed.
        GlobalPreisEbene = preisebeneVorher
        Assert.Equal(20, aktivJetzt)
        LadePreisEbenen()
        Assert.Equal("", Preisebenen(20).Bezeichnung)
    End Sub

    <Fact>
    Public Sub Geplante_Preise_ersetzen_Normalpreis()
        Kasse.Starte()
        LadeArtikelDatenbank(0, "")
        ' Range(1, MaxArtikelAnzahlLoaded) yields 1 up to that count. Last picks the highest index
        ' whose article number is neither "" nor "FIS", and it throws when there is none.
        Dim i = Enumerable.Range(1, MaxArtikelAnzahlLoaded).Last(Function(k) Artikelliste(k).Artikelnummer <> "" AndAlso Artikelliste(k).Artikelnummer <> "FIS")
        Dim vorher = Artikelliste(i)
        ' Preis4 gets 9.9 with the same tax as Steuer1. After Button_NormalpreisKopieren, the
        ' assertion expects that 9.9 in Preis1 in the database.
        Artikelliste(i).Preis4 = 9.9
        Artikelliste(i).Steuer4 = vorher.Steuer1
        AktualisiereArtikelInDatenbank(i)
        Try
            ImBackoffice(Sub(bo) bo.GeplantePreiseEinspielenToolStripMenuItem.PerformClick(), "frm_Preisplanung",
                         Sub(f)
                             Dialoge.Klicke("Button_Yes")
                             CType(f, frm_Preisplanung).Button_NormalpreisKopieren.PerformClick()
                         End Sub)
            Assert.Equal(9.9, CDbl(Kasse.Abfrage("Artikel.bfp", "SELECT Preis1 FROM Artikel WHERE Artikelnummer=?", vorher.Artikelnummer)))
            Assert.Contains("Abgeschlossen", Dialoge.Meldungen)
        Finally
            ' The list is reloaded from the database before the old Preis1 and a zero Preis4 are
            ' written back, so the update starts from the stored article.
            LadeArtikelDatenbank(0, "")
            Artikelliste(i).Preis1 = vorher.Preis1
            Artikelliste(i).Preis4 = 0
            AktualisiereArtikelInDatenbank(i)
        End Try
    End Sub

    <Fact>
    Public Sub Drucker_hinzufuegen_und_entfernen()
        Dim gefunden = False
        ImBackoffice(Sub(bo) bo.btn_Druckerkonfiguration.PerformClick(), "frm_drucker",
                     Sub(f)
                         Dim d = CType(f, frm_drucker)
                         d.TextBox_Druckername.Text = "Testdrucker Bar"
                         d.btn_hinzufuegen.PerformClick()
                         LadeBonLayout()
                         gefunden = DruckerHardware.Any(Function(h) h.Druckername = "Testdrucker Bar" AndAlso h.aktiv)
                         d.ListView_Drucker.Items.Cast(Of ListViewItem).First(Function(it) it.Text = "Testdrucker Bar").Selected = True
                         d.btn_entfernen.PerformClick()
                     End Sub)
        Assert.True(gefunden)
        LadeBonLayout()
        Assert.DoesNotContain(DruckerHardware, Function(h) h.Druckername = "Testdrucker Bar")
    End Sub

    <Fact>
    Public Sub Rechnungslayout_speichert_Fusstext()
        Kasse.Starte()
        Dim vorher = RTFTexteFuerRechnungen(1)
        Try
            ImBackoffice(Sub(bo) bo.btn_Rechnungslayout.PerformClick(), "frm_Rechnungslayout",
                         Sub(f)
                             Dim r = CType(f, frm_Rechnungslayout)
                             r.ComboBox_Text.SelectedIndex = 1
                             r.TextBox_Text.Text = "Danke für Ihren Besuch im Backoffice"
                             r.btn_speichern.PerformClick()
                         End Sub)
            RTFTexteFuerRechnungen(1) = ""
            LadeRTFTexteFuerRechnungen()
            Assert.Equal("Danke für Ihren Besuch im Backoffice", RTFTexteFuerRechnungen(1))
        Finally
            RTFTexteFuerRechnungen(1) = vorher
            SchreibeRTFTexteFuerRechnungen()
        End Try
    End Sub

    <Fact>
    Public Sub Artikelstamm_neuer_Artikel_speichern_und_loeschen()
        ' The stored price is read inside aktion while the article still exists. It is asserted
        ' after closing, together with the count of 0 that proves the deletion.
        Dim gespeichert As Object = Nothing
        ImBackoffice(Sub(bo) bo.btn_Artikelstamm.PerformClick(), "frm_Artikelstamm",
                     Sub(f)
                         Dim a = CType(f, frm_Artikelstamm)
                         ' OnActivated is raised by hand, as the data folder test explains, so the
                         ' form's activation code has run before any button is used.
                         Ereignis(a, "OnActivated", EventArgs.Empty)
                         a.btn_neuerArtikel.PerformClick()
                         a.TextBox_Artikelnummer.Text = "9901"
                         a.TextBox_Artikelbezeichnung.Text = "Backoffice-Limo"
                         a.ComboBox_Artikelgruppe.Text = "Getränke"
                         a.TextBox_Preis1.Text = "3,5"
                         a.btn_speichern.PerformClick()
                         gespeichert = Kasse.Abfrage("Artikel.bfp", "SELECT Preis1 FROM Artikel WHERE Artikelnummer=?", "9901")
                         Dialoge.Klicke("Button_Yes")
                         a.btn_loeschen.PerformClick()
                     End Sub)
        Assert.Equal(3.5, CDbl(gespeichert))
        Assert.Equal(0, CInt(Kasse.Abfrage("Artikel.bfp", "SELECT COUNT(*) FROM Artikel WHERE Artikelnummer=?", "9901")))
    End Sub

    <Fact>
    Public Sub Rezeptur_fuer_Artikel_anlegen()
        Kasse.Starte()
        ' ein Artikel und eine Zutat (Rezepturartikel haben ein Gebinde), angelegt mit der Routine des Programms
        LadeArtikelDatenbank(0, "")
        Dim frei = MaxArtikelAnzahlLoaded
        ' The slot at MaxArtikelAnzahlLoaded and the next one receive the new article and an
        ' ingredient with a Gebinde. AktualisiereArtikelInDatenbank writes each slot to the
        ' database.
        Artikelliste(frei) = New ArtikelStructure With {.Artikelnummer = "9911", .Artikelbezeichnung = "Hauslimonade", .Artikelgruppe = "Getränke", .Preis1 = 3}
        Artikelliste(frei + 1) = New ArtikelStructure With {.Artikelnummer = "9912", .Artikelbezeichnung = "Zitronensirup", .Artikelgruppe = "Getränke", .Gebinde = "Liter"}
        AktualisiereArtikelInDatenbank(frei)
        AktualisiereArtikelInDatenbank(frei + 1)
        Try
            ImBackoffice(Sub(bo) bo.btn_Artikelstamm.PerformClick(), "frm_Artikelstamm",
                         Sub(f)
                             Dim a = CType(f, frm_Artikelstamm)
                             Ereignis(a, "OnActivated", EventArgs.Empty)
                             ' Any existing selection is cleared, so that only article 9911, found
                             ' by its number in column 1, is selected when the recipe button is
                             ' pressed.
                             a.listview_Artikel.SelectedItems.Clear()
                             a.listview_Artikel.Items.Cast(Of ListViewItem).First(Function(z) z.SubItems(1).Text = "9911").Selected = True
                             ' The recipe window is filled through BeginInvoke for the same Mono
                             ' timer reason as in ImBackoffice. It closes itself here, because
                             ' ImBackoffice closes only the window it was given.
                             Dialoge.Beantworte("frm_Rezepturen", Sub(r) r.BeginInvoke(New MethodInvoker(
                                 Sub()
                                     Dim rz = CType(r, frm_Rezepturen)
                                     rz.ComboBox_Artikel.SelectedItem = "Zitronensirup"
                                     rz.ComboBox_Lager.Text = "1"
                                     rz.TextBox_Menge.Text = "20"
                                     rz.btn_speichern.PerformClick()
                                     r.Close()
                                 End Sub)))
                             a.Button_MenueLager.PerformClick()   ' die Rezeptur-Taste liegt im Bereich Lager
                             a.btn_rezeptur.PerformClick()
                         End Sub)
            ' The recipe row is looked up by both article numbers. 20 is the quantity typed into
            ' TextBox_Menge.
            Assert.Equal(20.0, CDbl(Kasse.Abfrage("Artikel.bfp", "SELECT RezepturMenge FROM Rezepturen WHERE Artikelnummer=? AND RezepturArtikelnummer=?", "9911", "9912")))
        Finally
            ' For both the main article and the ingredient, the recipe is removed before the
            ' article itself. The list is reloaded from the database afterwards.
            For Each nr In {"9911", "9912"}
                LoescheRezepturKomplett(nr)
                LoescheArtikelAusDerDatenbank(nr)
            Next
            LadeArtikelDatenbank(0, "")
        End Try
    End Sub

    <Fact>
    Public Sub Mehrfachbearbeitung_speichert_geaenderten_Preis()
        Kasse.Starte()
        LadeArtikelDatenbank(0, "")
        ' Same choice as in the planned-price test: the highest loaded index that holds a real
        ' article number.
        Dim i = Enumerable.Range(1, MaxArtikelAnzahlLoaded).Last(Function(k) Artikelliste(k).Artikelnummer <> "" AndAlso Artikelliste(k).Artikelnummer <> "FIS")
        Dim vorher = Artikelliste(i)
        Try
            ImBackoffice(Sub(bo) bo.ToolStripMenuItem5.PerformClick(), "FRM_ArtikelMehrfachbearbeitung",
                         Sub(f)
                             Dim m = CType(f, FRM_ArtikelMehrfachbearbeitung)
                             ' The grid row is found by the article number in cell 0, and its cell
                             ' 3 is set to 7.7, which the assertion then expects as Preis1.
                             m.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = vorher.Artikelnummer).Cells(3).Value = 7.7
                             m.btn_Speichern.PerformClick()
                         End Sub)
            Assert.Equal(7.7, CDbl(Kasse.Abfrage("Artikel.bfp", "SELECT Preis1 FROM Artikel WHERE Artikelnummer=?", vorher.Artikelnummer)))
        Finally
            LadeArtikelDatenbank(0, "")
            Artikelliste(i).Preis1 = vorher.Preis1
            AktualisiereArtikelInDatenbank(i)
        End Try
    End Sub

    ' Eine andere Station löscht zwischen Öffnen und Speichern einen Artikel: der geänderte Preis gehört trotzdem zu 8872.
    <Fact>
    Public Sub Mehrfachbearbeitung_nach_Loeschen_eines_Artikels()
        Kasse.Starte()
        LadeArtikelDatenbank(0, "")
        Dim frei = MaxArtikelAnzahlLoaded
        Artikelliste(frei) = New ArtikelStructure With {.Artikelnummer = "8871", .Artikelbezeichnung = "Test A", .Preis1 = 5}
        Artikelliste(frei + 1) = New ArtikelStructure With {.Artikelnummer = "8872", .Artikelbezeichnung = "Test B", .Preis1 = 6}
        AktualisiereArtikelInDatenbank(frei) : AktualisiereArtikelInDatenbank(frei + 1)
        Try
            ImBackoffice(Sub(bo) bo.ToolStripMenuItem5.PerformClick(), "FRM_ArtikelMehrfachbearbeitung",
                         Sub(f)
                             Dim m = CType(f, FRM_ArtikelMehrfachbearbeitung)
                             ' The deletion runs while the form is open with both rows already
                             ' loaded. Only row 8872 is edited afterwards.
                             LoescheArtikelAusDerDatenbank("8871")
                             m.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "8872").Cells(3).Value = 7.7
                             m.btn_Speichern.PerformClick()
                         End Sub)
            Assert.Equal(7.7, CDbl(Kasse.Abfrage("Artikel.bfp", "SELECT Preis1 FROM Artikel WHERE Artikelnummer=?", "8872")))
        Finally
            ' Both numbers are deleted in any case, including 8871, which the test already
            ' deleted.
            LoescheArtikelAusDerDatenbank("8871") : LoescheArtikelAusDerDatenbank("8872")
            LadeArtikelDatenbank(0, "")
        End Try
    End Sub

    <Fact>
    Public Sub Artikelimport_aus_CSV_legt_Artikel_an()
        Kasse.Starte()
        Dim datei = Path.Combine(Kasse.Daten, "Temp", "artikel_import.csv")
        ' The file has a header naming the columns and one semicolon-separated row with a decimal
        ' comma, written in the system's default encoding. "3,20" must arrive as 3.2.
        File.WriteAllText(datei, "Artikelnummer;Artikelbezeichnung;Preis1;Artikelgruppe" & vbCrLf & "9921;Apfelsaft gespritzt;3,20;Getränke" & vbCrLf, Text.Encoding.Default)
        Try
            ImBackoffice(Sub(bo) bo.ToolStripMenuItem15.PerformClick(), "frm_Artikelimport",
                         Sub(f)
                             Dim im = CType(f, frm_Artikelimport)
                             im.TextBox_CSVDatei.Text = datei
                             ' Testimport reads the file first and import follows. The message
                             ' checked below counts exactly one article.
                             im.btn_Testimport.PerformClick()
                             im.btn_import.PerformClick()
                         End Sub)
            Assert.Equal(3.2, CDbl(Kasse.Abfrage("Artikel.bfp", "SELECT Preis1 FROM Artikel WHERE Artikelnummer=?", "9921")))
            Assert.Equal("Apfelsaft gespritzt", Kasse.Abfrage("Artikel.bfp", "SELECT Artikelbezeichnung FROM Artikel WHERE Artikelnummer=?", "9921"))
            Assert.Contains("1 Artikel wurden importiert.", Dialoge.Meldungen)
        Finally
            LoescheArtikelAusDerDatenbank("9921")
            LadeArtikelDatenbank(0, "")
        End Try
    End Sub

    ' Kein Menü des Programms öffnet frm_Kundenimport; der Test bedient das Fenster selbst.
    <Fact>
    Public Sub Kundenimport_aus_CSV_fuegt_Kunden_an()
        ' The form is created directly with New, so no backoffice is shown and the operator is not
        ' switched.
        Kasse.Starte()
        Dim datei = Path.Combine(Kasse.Daten, "Temp", "kunden_import.csv")
        File.WriteAllText(datei, "Vorname;Nachname;Ort" & vbCrLf & "Anna;Importhuber;Graz" & vbCrLf, Text.Encoding.Default)
        Dim f As New frm_Kundenimport
        f.Show()
        f.TextBox_CSVDatei.Text = datei
        f.btn_Testimport.PerformClick()
        ' For each target column, the name is selected in ListBox2 and set in ComboBox_Datensatz
        ' before btn_zuordnen pairs them. Vorname stays unassigned.
        For Each spalte In {"Nachname", "Ort"}
            f.ListBox2.SelectedItem = spalte
            f.ComboBox_Datensatz.Text = spalte
            f.btn_zuordnen.PerformClick()
        Next
        ' The append option is set before the import, and the check then finds the imported row by
        ' surname.
        f.CheckBox_anfuegen.Checked = True
        f.btn_import.PerformClick()
        Assert.Equal("Graz", Kasse.Abfrage("Gast.bfp", "SELECT Ort FROM Gast WHERE Nachname=?", "Importhuber"))
    End Sub

    <Fact>
    Public Sub Systemsetup_Artikelgruppe_anlegen_und_loeschen()
        ' angelegt is computed inside aktion and asserted after closing. The final check reloads
        ' the groups to prove the deletion was stored.
        Dim angelegt = False
        ImBackoffice(Sub(bo) bo.btn_System.PerformClick(), "frm_SystemSetup",
                     Sub(f)
                         Dim s = CType(f, frm_SystemSetup)
                         s.Button_Menue_Artikelgruppen.PerformClick()
                         s.ListView_Artikelgruppen.SelectedItems.Clear()
                         s.btn_neu.PerformClick()
                         s.TextBox_Name.Text = "Cocktails"
                         s.btn_hinzufügen.PerformClick()
                         LadeArtikelgruppen()
                         angelegt = Artikelgruppen.Any(Function(g) g.Name = "Cocktails")
                         ' The new group is found by its name in column 1 of the list and then
                         ' deleted.
                         s.ListView_Artikelgruppen.Items.Cast(Of ListViewItem).First(Function(z) z.SubItems(1).Text = "Cocktails").Selected = True
                         s.btn_loeschen.PerformClick()
                     End Sub)
        Assert.True(angelegt)
        LadeArtikelgruppen()
        Assert.DoesNotContain(Artikelgruppen, Function(g) g.Name = "Cocktails")
    End Sub

    ' Steuersätze: eine Artikelgruppe auf einen Satz umstellen (alle fünf Preisstufen); die Prüfung nennt danach den
    ' Artikel, dessen Satz keiner der vier Steuersätze der Kasse ist. Die Vorgabe "Deutschland" gilt nach dem Schließen.
    <Fact>
    Public Sub Systemsetup_Steuersaetze_Gruppe_umstellen_pruefen_und_Vorgabe()
        Kasse.Starte()
        LadeArtikelDatenbank(0, "")
        ' The four tax rates are kept in saetze. The Finally writes them back to the settings,
        ' saves, and copies saetze(0) to saetze(3) into Steuersatz(1) to Steuersatz(4).
        Dim e = Kasse.Einstellungen, saetze = {e.Steuersatz1, e.Steuersatz2, e.Steuersatz3, e.Steuersatz4}
        Dim frei = MaxArtikelAnzahlLoaded, pruefung = ""
        ' The test article carries tax 10 in its first price level. The group change below must
        ' turn all five Steuer columns into 19.
        Artikelliste(frei) = New ArtikelStructure With {.Artikelnummer = "9931", .Artikelbezeichnung = "Steuertest", .Artikelgruppe = "Steuertestgruppe", .Preis1 = 2, .Steuer1 = 10}
        AktualisiereArtikelInDatenbank(frei)
        Try
            ImBackoffice(Sub(bo) bo.btn_System.PerformClick(), "frm_SystemSetup",
                         Sub(f)
                             Dim s = CType(f, frm_SystemSetup)
                             ' TextBox_Steuer2 is read before any change. pruefung therefore holds
                             ' that rate, then ";", then the label text of the check.
                             pruefung = s.TextBox_Steuer2.Text & ";"
                             s.Button_Menue_Steuersatz.PerformClick()
                             s.ComboBox_Artikelgruppen.Text = "Steuertestgruppe"
                             s.TextBox_ZielSteuersatz.Text = "19"
                             s.Button_BatchSteuerAendern.PerformClick()
                             s.Button_SteuerPruefen.PerformClick()
                             pruefung &= s.Label_Steuerpruefung.Text
                             ' Index 1 selects the preset. After closing, the settings must hold
                             ' 7, 19, 0 and 0, and the global Steuersatz(2) must be 19.
                             s.ComboBox1.SelectedIndex = 1
                         End Sub)
            Assert.Equal(1, CInt(Kasse.Abfrage("Artikel.bfp", "SELECT COUNT(*) FROM Artikel WHERE Artikelnummer=? AND Steuer1=19 AND Steuer2=19 AND Steuer3=19 AND Steuer4=19 AND Steuer5=19", "9931")))
            ' geöffnet mit dem Satz der Kasse (20), die Prüfung nennt den Artikel
            Assert.Equal("20;9931 Steuertest: 19,00%", pruefung.Trim)
            Assert.Equal({7.0, 19.0, 0.0, 0.0}, {e.Steuersatz1, e.Steuersatz2, e.Steuersatz3, e.Steuersatz4})
            Assert.Equal(19.0, Steuersatz(2))
        Finally
            e.Steuersatz1 = saetze(0) : e.Steuersatz2 = saetze(1) : e.Steuersatz3 = saetze(2) : e.Steuersatz4 = saetze(3)
            e.Save()
            For i = 1 To 4 : Steuersatz(i) = saetze(i - 1) : Next
            LoescheArtikelAusDerDatenbank("9931")
            LadeArtikelDatenbank(0, "")
        End Try
    End Sub

    ' Datenordner ändern (Systemeinstellungen): der Dialog übernimmt den neuen Ordner, die Kasse erinnert an die
    ' Stationskennung, die Anzeige zeigt danach den neuen Ordner statt des bisherigen.
    <Fact>
    Public Sub Systemsetup_Datenordner_aendern()
        Kasse.Starte()
        ' The new folder gets a fresh name under the system temp path, using a Guid in "N" format,
        ' which has no hyphens.
        Dim neu = Path.Combine(Path.GetTempPath(), "datenordner_" & Guid.NewGuid.ToString("N")), anzeige = ""
        Try
            ImBackoffice(Sub(bo) bo.btn_System.PerformClick(), "frm_SystemSetup",
                         Sub(f)
                             Dim s = CType(f, frm_SystemSetup)
                             ' ohne Fenstermanager (Xvfb) aktiviert niemand das Fenster; das tut der Test wie Windows
                             Ereignis(s, "OnActivated", EventArgs.Empty)
                             anzeige = s.lbl_Datenordner.Text
                             Dialoge.Beantworte("frm_Datenverzeichnis", Sub(d)
                                                                            ' The handler types the folder and presses
                                                                            ' btn_uebernehmen directly. The reminder about the
                                                                            ' Stationskennung that follows is checked below in
                                                                            ' Dialoge.Meldungen.
                                                                            CType(d, frm_Datenverzeichnis).TextBox_Datenordner.Text = neu
                                                                            CType(d, frm_Datenverzeichnis).btn_uebernehmen.PerformClick()
                                                                        End Sub)
                             s.btn_Datenordneraendern.PerformClick()
                             anzeige &= ";" & s.lbl_Datenordner.Text
                             ' zurück, bevor das Schließen ins Protokoll des (leeren) neuen Ordners schreibt
                             FlexX_Datenverzeichnis = Kasse.Daten
                         End Sub)
            ' The expected text is the old folder, then ";", then the new folder with a trailing
            ' directory separator, so the form shows the new folder with a separator added.
            Assert.Equal(Kasse.Daten & ";" & neu & Path.DirectorySeparatorChar, anzeige)
            Assert.Contains(Dialoge.Meldungen, Function(m) m.StartsWith("Bitte vergessen Sie nicht die Stationskennung zu ändern"))
        Finally
            ' Both the global and the saved setting are set back to the test data folder and
            ' saved, so a failed run does not leave the settings pointing at the temporary folder.
            FlexX_Datenverzeichnis = Kasse.Daten
            Kasse.Einstellungen.FlexX_Datenverzeichnis = Kasse.Daten
            Kasse.Einstellungen.Save()
        End Try
    End Sub

    ' Die Kundenanzeige am COM-Port lässt sich hier nicht betreiben (keine serielle Schnittstelle; ein Pseudoterminal
    ' lehnt das Setzen von DTR/RTS ab, das Monos SerialPort.Open verlangt). Geprüft wird die virtuelle Anzeige derselben Einstellung.
    <Fact>
    Public Sub Kundenanzeige_virtuell_zeigt_Begruessung()
        Kasse.Starte()
        Dim e = Kasse.Einstellungen
        ' The previous values are kept in a String array, which is why the display type is
        ' converted back with CInt in the Finally.
        Dim vorher = {e.KundenDisplayArt.ToString, e.KundenDisplayZeile1}
        Dim zeile1 = ""
        Try
            ImBackoffice(Sub(bo) bo.btn_System.PerformClick(), "frm_SystemSetup",
                         Sub(f)
                             Dim s = CType(f, frm_SystemSetup)
                             s.Button_MenueKundenanzeige.PerformClick()
                             ' After the test-and-save button, hardware index 4 must be stored as
                             ' KundenDisplayArt 4 and must show FRM_VirtuelleKundenanzeige.
                             s.ComboBox_hardware.SelectedIndex = 4
                             s.textbox_KundenanzeigeZeile1.Text = "Willkommen"
                             s.Button_KundenanzeigeTestenSpeichern.PerformClick()
                             Dim anzeige = QuavoTra.My.MyProject.Forms.FRM_VirtuelleKundenanzeige
                             ' The label is read only while the virtual display is visible.
                             ' Otherwise zeile1 stays "" and the check below fails.
                             If anzeige.Visible Then zeile1 = anzeige.Label_Zeile1.Text
                         End Sub)
            ' The first line is expected padded with spaces to 20 characters.
            Assert.Equal("Willkommen".PadRight(20), zeile1)
            Assert.Equal(4, e.KundenDisplayArt)
        Finally
            ' The virtual display is closed and KundenDisplayAktiv is switched off, so later tests
            ' open no customer display.
            QuavoTra.My.MyProject.Forms.FRM_VirtuelleKundenanzeige.Close()
            e.KundenDisplayAktiv = False
            e.KundenDisplayArt = CInt(vorher(0)) : e.KundenDisplayZeile1 = vorher(1)
        End Try
    End Sub

    <Fact>
    Public Sub Kundenmonitor_einschalten_zeigt_Standardtext()
        Kasse.Starte()
        Dim e = Kasse.Einstellungen, textVorher = e.DualDisplayStandardtext1
        Dim gezeigt = "", aktiv = False
        Try
            ImBackoffice(Sub(bo) bo.KundenmonitorWerbemonitorToolStripMenuItem.PerformClick(), "frm_KundenmonitorKonfig",
                         Sub(f)
                             Dim k = CType(f, frm_KundenmonitorKonfig)
                             k.TextBox_StandardText1.Text = "Herzlich willkommen"
                             ' Raising KeyUp after setting the text lets the form's key handler
                             ' take the text over, as typing would.
                             Ereignis(k.TextBox_StandardText1, "OnKeyUp", New KeyEventArgs(Keys.N))
                             ' With AutoCheck on, which is the default, CheckBox.OnClick flips
                             ' Checked. Starting from False, the first OnClick turns it on and
                             ' shows frm_Dualdisplay, and the second turns it off again.
                             k.CheckBox_aktiv.Checked = False
                             Ereignis(k.CheckBox_aktiv, "OnClick", EventArgs.Empty)
                             Dim dd = QuavoTra.My.MyProject.Forms.frm_Dualdisplay
                             ' DualDisplayAktiv and the shown text are captured while the monitor
                             ' is on. After the second click the window must be hidden, which is
                             ' checked after closing.
                             aktiv = e.DualDisplayAktiv
                             If dd.Visible Then gezeigt = dd.lbl_Standardtext1.Text
                             Ereignis(k.CheckBox_aktiv, "OnClick", EventArgs.Empty)
                         End Sub)
            Assert.True(aktiv)
            Assert.Equal("Herzlich willkommen", gezeigt)
            Assert.False(QuavoTra.My.MyProject.Forms.frm_Dualdisplay.Visible)
        Finally
            e.DualDisplayStandardtext1 = textVorher
            ' DualDisplayAktiv is forced off in any case, so no customer monitor stays enabled for
            ' later tests.
            e.DualDisplayAktiv = False
        End Try
    End Sub

    ' Leeres Intervall verlassen: der gespeicherte Wert bleibt.
    <Fact>
    Public Sub Kundenmonitor_leeres_Intervall_behaelt_Wert()
        Kasse.Starte()
        Dim vorher = Kasse.Einstellungen.DualDisplayIntervall
        ImBackoffice(Sub(bo) bo.KundenmonitorWerbemonitorToolStripMenuItem.PerformClick(), "frm_KundenmonitorKonfig",
                     Sub(f)
                         Dim k = CType(f, frm_KundenmonitorKonfig)
                         k.ComboBox_Intervall.Text = ""
                         ' OnLostFocus raises LostFocus as leaving the box would. With empty text,
                         ' the interval stored before must stay unchanged.
                         Ereignis(k.ComboBox_Intervall, "OnLostFocus", EventArgs.Empty)
                     End Sub)
        Assert.Equal(vorher, Kasse.Einstellungen.DualDisplayIntervall)
    End Sub

    <Fact>
    Public Sub Barcodes_Preispraefix_speichern()
        Kasse.Starte()
        Dim e = Kasse.Einstellungen, vorher = e.EANPreisPraefix
        Try
            ImBackoffice(Sub(bo) bo.BarcodescannerToolStripMenuItem.PerformClick(), "frm_BarCode",
                         Sub(f)
                             Dim b = CType(f, frm_BarCode)
                             b.TextBox_EANPreisPraefix.Text = "28"
                             b.btn_speichern.PerformClick()
                         End Sub)
            Assert.Equal("28", e.EANPreisPraefix)
            ' The setting is expected in the station's .config file in the Daten folder, as one
            ' line of type, name and value separated by semicolons.
            Assert.Contains("System.String;EANPreisPraefix;28", File.ReadAllLines(Path.Combine(Kasse.Daten, e.Stationskennung & ".config")))
        Finally
            e.EANPreisPraefix = vorher
        End Try
    End Sub

    ''' <summary>
    ''' Sets the print option and the text, then checks both settings. The Finally switches the
    ''' option off and restores the text.
    ''' </summary>
    <Fact>
    Public Sub Garderobenmodus_speichern()
        Kasse.Starte()
        Dim e = Kasse.Einstellungen, vorher = e.GarderobenText
        Try
            ImBackoffice(Sub(bo) bo.ToolStripMenuItem1.PerformClick(), "frm_GarderobenKassenModus",
                         Sub(f)
                             Dim g = CType(f, frm_GarderobenKassenModus)
                             g.CheckBox_Garderobentextandrucken.Checked = True
                             g.TextBox_GarderobenText.Text = "Garderobe - bitte Marke aufbewahren"
                             g.btn_speichern.PerformClick()
                         End Sub)
            Assert.True(e.Garderobentextandrucken)
            Assert.Equal("Garderobe - bitte Marke aufbewahren", e.GarderobenText)
        Finally
            e.Garderobentextandrucken = False
            e.GarderobenText = vorher
        End Try
    End Sub

    ' Die Lizenzprüfung bleibt in Kraft: eine Nummer außerhalb der vergebenen Bereiche wird abgelehnt, die Kasse bleibt Demo.
    <Fact>
    Public Sub Lizenzverwaltung_lehnt_falsche_Seriennummer_ab()
        Kasse.Starte()
        Dim e = Kasse.Einstellungen, vorher = e.Programmseriennummer, titel = "", nummerVorher = Programmseriennummer
        Try
            ImBackoffice(Sub(bo)
                             bo.SeriennummerÄndernToolStripMenuItem.PerformClick()
                             ' bo.Text is read after PerformClick returns, which is after the
                             ' serial window has closed, so the title reflects the outcome of the
                             ' entry.
                             titel = bo.Text
                         End Sub, "frm_SeriennummerEingabe",
                         Sub(f)
                             Dim s = CType(f, frm_SeriennummerEingabe)
                             s.TextBox_1.Text = "12345" : s.TextBox_2.Text = "12345678" : s.TextBox_3.Text = "12"
                             s.btn_Lizenzaktivieren.PerformClick()
                         End Sub)
            Assert.Contains("Die eingegebene Nutzungslizenznummer ist falsch!", Dialoge.Meldungen)
            ' The stored serial is expected to equal the fixed value asserted here, not the digits
            ' that were entered.
            Assert.Equal("11111-11111111-11", e.Programmseriennummer)
            Assert.True(DemoModus)
            Assert.Contains("| Demoversion", titel)
        Finally
            e.Programmseriennummer = vorher
            ' Both the setting and the global Programmseriennummer are restored.
            Programmseriennummer = nummerVorher
        End Try
    End Sub

    ' Die Lizenzprüfung bleibt in Kraft: eine Nummer mit falscher Prüfsumme (123456 mod 15000 endet auf 56) wird
    ' abgelehnt; eine gültige Nummer wird gespeichert, schaltet mit falschem Modulcode kein Modul frei, und ohne
    ' Lizenzmodul bleibt die Kasse Demo.
    <Fact>
    Public Sub Lizenzverwaltung_Pruefsumme_Modulcode_und_Lizenzmodul()
        Kasse.Starte()
        Dim e = Kasse.Einstellungen, nummerVorher = Programmseriennummer, meldung = False
        Dim vorher = {e.Programmseriennummer, e.Modulerweiterungen}, moduleVorher = {e.KassenbuchAktiv, e.ZVT_Modulaktivierung, e.FerndisplayAktivierung}
        Try
            ' Two passes run in order. "57" comes first and must be rejected with a message, then
            ' "56" is accepted, and only that second pass may change the stored serial.
            For Each nummer In {"57", "56"}
                ImBackoffice(Sub(bo) bo.SeriennummerÄndernToolStripMenuItem.PerformClick(), "frm_SeriennummerEingabe",
                             Sub(f)
                                 Dim s = CType(f, frm_SeriennummerEingabe)
                                 ' The three parts are entered in separate boxes. The stored
                                 ' serial asserted below joins them with hyphens.
                                 s.TextBox_1.Text = "15000" : s.TextBox_2.Text = "00123456" : s.TextBox_3.Text = nummer
                                 s.TextBox_WeitereModule.Text = "FALSCH"
                                 ' Monos MsgBox gibt sein Fenster nie frei: ohne Besitzer stört dessen späteres
                                 ' Finalisieren das geschlossene Fenster nicht
                                 Dim antwort = Sub(m As Form)
                                                   meldung = True
                                                   m.Owner = Nothing
                                                   m.Close()
                                               End Sub
                                 ' The message box handler is registered only for the rejected
                                 ' number. The accepted pass registers none.
                                 If nummer = "57" Then Dialoge.Beantworte("MessageBoxForm", antwort)
                                 s.btn_Lizenzaktivieren.PerformClick()
                             End Sub)
                If nummer = "57" Then
                    Assert.True(meldung)
                    Assert.Equal("11111-11111111-11", e.Programmseriennummer)
                End If
            Next
            Assert.Equal("15000-00123456-56", e.Programmseriennummer)
            ' With the module code "FALSCH", none of the three modules may be switched on.
            Assert.False(e.KassenbuchAktiv OrElse e.ZVT_Modulaktivierung OrElse e.FerndisplayAktivierung)
            Assert.True(DemoModus)
        Finally
            e.Programmseriennummer = vorher(0) : e.Modulerweiterungen = vorher(1)
            e.KassenbuchAktiv = moduleVorher(0) : e.ZVT_Modulaktivierung = moduleVorher(1) : e.FerndisplayAktivierung = moduleVorher(2)
            e.Save()
            Programmseriennummer = nummerVorher
            ' DemoModus is recomputed with PruefeDongle instead of being restored from a saved
            ' value.
            DemoModus = PruefeDongle()
        End Try
    End Sub

    ' Das Backoffice zeigt beim Öffnen die Artikel des Tages als Diagramm (ZeigeArtikelChart); mit Umsatz von heute.
    <Fact>
    Public Sub Backoffice_zeigt_Tagesumsatz_im_Diagramm()
        ' Opens the backoffice once to read today's revenue, adds one sale, and opens it again.
        ' The chart point and the revenue label must both reflect that sale.
        Kasse.Starte()
        Dim bo = QuavoTra.My.MyProject.Forms.frm_backoffice
        bo.Show()
        Dim umsatzVorher = CDbl(bo.Label_AuswertungsUmsatz.Text)
        bo.Close()
        ' The values bind in column order: tax 20, sale price 36, purchase price 1, quantity 2 and
        ' the current time. The sale is worth 36 × 2 = 72.
        Kasse.Abfrage("Umsaetze.bfp", "INSERT INTO Umsaetze (Bezeichnung, Steuer, Verkaufspreis, Einkaufspreis, Menge, Datum) VALUES (?, ?, ?, ?, ?, ?)", "Diagrammtest Magnum", 20.0, 36.0, 1.0, 2.0, Now)
        ' Closing disposed the first instance, so My.Forms hands out a new backoffice, and opening
        ' it builds the chart again from the data.
        bo = QuavoTra.My.MyProject.Forms.frm_backoffice
        Try
            bo.Show()
            Assert.True(bo.Chart_BackofficeUnten.Visible)
            ' The point label is the name with the quantity in brackets, and its value is 72,
            ' price times quantity.
            Assert.Contains(bo.Chart_BackofficeUnten.Series("Umsätze").Points, Function(p) p.AxisLabel = "Diagrammtest Magnum (2)" AndAlso p.YValues(0) = 72)
            ' The last argument 2 compares the values to two decimal places, so rounding in the
            ' label text does not fail the check.
            Assert.Equal(umsatzVorher + 72, CDbl(bo.Label_AuswertungsUmsatz.Text), 2)
        Finally
            bo.Close()
            ' The inserted row is deleted by its name, so it does not add to the revenue seen by
            ' later runs.
            Kasse.Abfrage("Umsaetze.bfp", "DELETE FROM Umsaetze WHERE Bezeichnung=?", "Diagrammtest Magnum")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the database maintenance from the Sonstiges area, then counts the articles, which must
    ''' still be above zero afterwards.
    ''' </summary>
    <Fact>
    Public Sub Systemsetup_Datenbankwartung_verdichtet_alle_Datenbanken()
        Kasse.Starte()
        ImBackoffice(Sub(bo) bo.btn_System.PerformClick(), "frm_SystemSetup",
                     Sub(f)
                         Dim s = CType(f, frm_SystemSetup)
                         s.Button_Menue_Sonstiges.PerformClick()
                         s.btn_Datenbankwartung.PerformClick()
                     End Sub)
        Assert.Contains("Die Datenbankoptimierung wurde abgeschlossen", Dialoge.Meldungen)
        Assert.True(CInt(Kasse.Abfrage("Artikel.bfp", "SELECT COUNT(*) FROM Artikel")) > 0)
    End Sub
    ' Touchtasten-Editor: Kontextmenü der Ebenenliste "Ansicht als CSV speichern" schreibt die Ebenen mit Name, Bereich
    ' und Tastenzahl in die im Speichern-Dialog gewählte Datei (danach öffnet er sie mit dem zugeordneten Programm,
    ' das es hier nicht gibt).
    <Fact>
    Public Sub Touchtasten_EbenenlisteAlsCSV()
        Kasse.Starte()
        Dim csv = Path.Combine(Kasse.Daten, "Temp", "Touchebenen.csv")
        ImBackoffice(Sub(bo) bo.btn_Touchscreentasten.PerformClick(), "frm_FlexXTasten",
                     Sub(f)
                         Dialoge.Beantworte("DialogForm", Sub(d)
                                                              ' The file name box is the first control of exactly
                                                              ' type ComboBox, not a subclass, whose text is
                                                              ' empty. AcceptButton then confirms the dialog.
                                                              d.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = csv
                                                              CType(d.AcceptButton, Button).PerformClick()
                                                          End Sub)
                         ' The Win32Exception is expected after the file has been written, so
                         ' catching it here lets aktion finish normally and the file can be read
                         ' after closing.
                         Assert.Throws(Of ComponentModel.Win32Exception)(Sub() CType(f, frm_FlexXTasten).ListeAlsCSVSpeichernToolStripMenuItem.PerformClick())
                     End Sub)
        Dim zeilen = File.ReadAllLines(csv)
        ' Kopfzeile, dann die 200 Ebenen; Ebene 3 der Demodaten ist der rechte Startbereich (Bereich 0)
        Assert.Equal("ID;Name;Bereich;Tasten", zeilen(0))
        Assert.Equal(201, zeilen.Length)
        ' zeilen(3) is the third level, with ID 3, because index 0 holds the header.
        Assert.Equal("3;Rechter Startbereich;0;0", zeilen(3))
    End Sub
End Class
