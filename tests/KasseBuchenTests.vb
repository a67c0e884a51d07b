Imports System.Drawing
Imports System.Reflection
Imports QuavoTra

' Kasse (002): Hauptschirm frm_hauptform (Anmelden, Tische, Funktionen) und Buchungsmaske frm_buchen,
' jeweils über die Tasten, die ein Bediener drückt. Tische 1, 2, 61 bis 86 und der
' höchste freie (Sofortverkauf) gehören diesen Tests.
Public Class KasseBuchenTests
    ''' <summary>
    ''' Every test shares the default instance from My.Forms. The logged-in operator, the shown list
    ''' and any filter therefore carry over from one test to the next. Once the form has been closed
    ''' and disposed, My.Forms hands out a new instance. BeendenNurMitBerechtigung keeps its own
    ''' reference for exactly that reason.
    ''' </summary>
    Private Shared ReadOnly Property Haupt As frm_hauptform
        Get
            Return QuavoTra.My.MyProject.Forms.frm_hauptform
        End Get
    End Property

    ' Meldet den Bediener mit seinem Code an der Tastatur des Hauptschirms an (Administrator 100, Maria Muster 111).
    ' Jeder Test beginnt mit dem Tastenzähler des Demomodus wie nach einem Programmstart (13. und 31. Buchung sperren die Taste).
    Private Shared Sub Anmelden(Optional code As String = "100")
        ' Starte returns at once when Daten is already set. Only the first test that gets here
        ' pays for the first start in the child process; every later call reuses the same data
        ' folder.
        Kasse.Starte()
        ' Bookings from earlier tests would otherwise add up and reach the demo lock in the middle
        ' of an unrelated test.
        DemoTastenZaehler = 0
        ' A previous test may have closed the main form (BeendenNurMitBerechtigung,
        ' SchnellanmeldungMitBedienerTaste), so a hidden or new instance is shown here first.
        If Not Haupt.Visible Then Haupt.Show()
        ' angemeldet ist die Zifferntastatur verborgen: erst abmelden
        If BedienerIndex <> 0 Then Haupt.Button_Abmelden.PerformClick()
        ' Each character presses the digit button named btn_<character>, searched through all
        ' nested containers. An empty code presses nothing, so only logout and Ok run.
        ' SchluesselUndKundenkarteAmHauptschirm relies on this to leave the actual login to the
        ' keyboard.
        For Each z In code
            CType(Haupt.Controls.Find("btn_" & z, True)(0), Button).PerformClick()
        Next
        ' Ok takes the digits typed so far as the operator code.
        Haupt.btn_Ok.PerformClick()
        ' This is the same button the filter and plan tests press to return to the plain table
        ' list. Each test therefore starts from that list and not from a filtered view or a plan.
        Haupt.Button_offenetische.PerformClick()
    End Sub

    ' Öffnet den Tisch über die Nummerneingabe des Hauptschirms. Jede Aktion läuft in einer Öffnung der
    ' Buchungsmaske (die Kasse öffnet sie nach dem Verschieben für den Zieltisch wieder); bleibt die Maske
    ' offen, wird der Tisch mit "Abbrechen" verlassen.
    Private Shared Sub ImTisch(tisch As Integer, ParamArray aktionen() As Action(Of frm_buchen))
        ' Holds only the first failure. The actions run inside Dialoge callbacks while the mask is
        ' open, so nothing they throw reaches the test directly; it is rethrown below once opening
        ' the table has returned.
        Dim fehler As Exception = Nothing
        ' One handler is registered per action, in the given order. ArtikelAufZielTischVerschieben
        ' passes two: the first for the source table and the second for the mask the register
        ' reopens for the target table.
        For Each aktion In aktionen
            ' A local copy bound to this iteration's action, so each closure calls its own action.
            Dim a = aktion
            Dialoge.Beantworte("frm_buchen", Sub(f)
                                                 Try
                                                     ' The handler receives the shown form as a plain
                                                     ' Form, so it is cast before the action gets it.
                                                     a(CType(f, frm_buchen))
                                                 Catch ex As Exception
                                                     ' Later actions still run after a failure, so the
                                                     ' remaining masks are also closed. Only the first
                                                     ' error is reported.
                                                     If fehler Is Nothing Then fehler = ex
                                                 End Try
                                                 ' If the action did not end the mask itself (for
                                                 ' example with FERTIG, or by moving to another
                                                 ' table), Abbrechen leaves the table. This way every
                                                 ' opening ends before the next step of the test.
                                                 If f.Visible Then Taste(f, "Abbrechen")
                                                 ' Close is the last resort when Abbrechen did not
                                                 ' hide the mask, so the test never waits on an open
                                                 ' mask.
                                                 If f.Visible Then f.Close()
                                             End Sub)
        Next
        ' Writing the number into the label stands in for typing it on the main screen. The
        ' handlers above must already be registered, because the mask opens inside the following
        ' click.
        Haupt.Label_Tischnummer.Text = tisch.ToString
        Haupt.btn_TischOeffnen.PerformClick()
        ' The wrapped exception marks that the failure came from inside the booking mask and not
        ' from the steps around it.
        If fehler IsNot Nothing Then Throw New Exception("in der Buchungsmaske", fehler)
    End Sub

    ' Drückt die sichtbare Taste mit dieser Beschriftung.
    Private Shared Sub Taste(f As Control, beschriftung As String)
        ' Only visible buttons whose text matches exactly count. A button with the same caption on
        ' a hidden page or panel is skipped, and the first match in depth-first order wins.
        Dim t = Alle(f).OfType(Of Button).FirstOrDefault(Function(x) x.Visible AndAlso x.Text = beschriftung)
        ' The message lists the captions of all visible buttons, separated by "|", so a missing
        ' key can be compared with what the mask actually shows.
        If t Is Nothing Then Throw New Exception("Taste '" & beschriftung & "' fehlt: " & String.Join("|", Alle(f).OfType(Of Button).Where(Function(x) x.Visible).Select(Function(x) x.Text)))
        t.PerformClick()
    End Sub

    ''' <summary>
    ''' Lazily yields every descendant of c, not c itself, each control followed by its own
    ''' children. Because it is re-enumerated on every use, it always reflects the current
    ''' visibility and layout.
    ''' </summary>
    Private Shared Function Alle(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Alle(x)))
    End Function

    ' "Preis ändern" gibt der zuletzt gebuchten Zeile den Preis von Hand.
    Private Shared Sub PreisAendern(f As Control, preis As String)
        ' The handler is registered before the key is pressed, because the price dialog opens
        ' inside that click. The price uses the de-DE format ("3,00") that Starte sets as the
        ' thread culture.
        Dialoge.Beantworte("frm_Preiseingabe", Sub(p)
                                                   CType(p, frm_Preiseingabe).textbox_preis.Text = preis
                                                   CType(p, frm_Preiseingabe).btn_ok.PerformClick()
                                               End Sub)
        Taste(f, "Preis ändern")
    End Sub

    ' Tippt an der Tastatur (Scanner) und schließt mit Enter ab.
    Private Shared Sub Tippe(f As Form, text As String)
        ' OnKeyPress and OnKeyUp are protected, so reflection calls them on the form itself. This
        ' raises the form's own key events without focus or a message loop, just as a scanner
        ' acting as a keyboard would.
        Dim art = BindingFlags.NonPublic Or BindingFlags.Instance
        For Each z In text
            ' Each character arrives as a separate key press, so the form assembles the code
            ' exactly as it would from a scanner.
            GetType(Control).GetMethod("OnKeyPress", art).Invoke(f, {New KeyPressEventArgs(z)})
        Next
        ' Only the Enter key-up ends the input. Without it the typed code stays pending and
        ' nothing is booked or logged in.
        GetType(Control).GetMethod("OnKeyUp", art).Invoke(f, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ' Klickt einen Tisch in der Tischliste des Hauptschirms an.
    Private Shared Sub TischKlick(tisch As Integer)
        ' At most ten attempts. A table on a later page is reached by paging forward, and one on
        ' an earlier page is reached after wrapping back to the first page. For example, a table
        ' on the third page starting from the first is clicked on the third attempt.
        For seite = 1 To 10
            ' The lookup runs again on each call, because paging replaces which buttons are
            ' visible. Table buttons are matched by their Name, which is the table number.
            Dim knopf = Function(name As String) Alle(Haupt).OfType(Of Button).FirstOrDefault(Function(x) x.Visible AndAlso x.Name = name)
            Dim t = knopf(tisch.ToString)
            ' The table is clicked as soon as it is visible on the current page.
            If t IsNot Nothing Then t.PerformClick() : Return
            ' weiterblättern, am Ende zurück zur ersten Seite
            If knopf(">>").Enabled Then knopf(">>").PerformClick() Else knopf("T1<<").PerformClick()
        Next
        ' Reached only when ten attempts have not shown the table, for example when a filter hides
        ' it.
        Throw New Exception("Tisch " & tisch & " nicht in der Tischliste")
    End Sub

    ' Legt auf Ebene 1 (Bereich 1, immer sichtbar) eine Artikeltaste an, wie der Tasteneditor es tut
    ' (mit unterart eine Sondertaste, Funktionsart 2; ihre "Artikelnummer" ist dann ihr Wert).
    Private Shared Sub ArtikelTaste(artikelnummer As String, beschriftung As String, Optional unterart As String = Nothing)
        ' The key definitions live in the data folder, so the register must be started before
        ' level 1 can be loaded.
        Kasse.Starte()
        LadeTouchscreenTasten(1)
        ' An existing key with the same caption is reused. This makes repeated calls such as
        ' ArtikelTaste("1", "Cola") in many tests overwrite one slot instead of filling the level.
        ' A result of 0 or -1 counts as not found.
        Dim n = Array.FindIndex(Touchtasten, Function(t) t.Beschriftung = beschriftung)
        ' New keys take the first empty caption from slot 10 onward, so the slots below 10 are
        ' never used. After TastenLeeren the first new key therefore lands on slot 10.
        If n < 1 Then n = Array.FindIndex(Touchtasten, 10, Function(t) t.Beschriftung = "")
        ' 0 makes an article key and 2 a special key. For a special key, FunktionsUnterArt names
        ' the function and Artikelnummer holds its value, for example the customer number for
        ' "Kunde mit Nummer".
        Touchtasten(n).FunktionsArt = If(unterart Is Nothing, 0, 2)
        If unterart IsNot Nothing Then Touchtasten(n).FunktionsUnterArt = unterart
        Touchtasten(n).Artikelnummer = artikelnummer : Touchtasten(n).Zielebene = -1
        Touchtasten(n).Beschriftung = beschriftung : Touchtasten(n).Visible = True : Touchtasten(n).Menge = 1
        ' The booking mask reads the saved keys when it opens, so a key added here shows up in the
        ' next opening of a table.
        SpeichereTouchscreenTasten(1)
    End Sub

    ' Entfernt die Tasten, die Tests auf Ebene 1 angelegt haben (ab Platz 10; der Bereich zeigt nur wenige davon).
    Private Shared Sub TastenLeeren()
        Kasse.Starte()
        LadeTouchscreenTasten(1)
        ' Slots 0 to 9 are left untouched. Clearing everything from slot 10 up makes the next
        ' ArtikelTaste calls fill the first visible positions of the area again.
        For n = 10 To Touchtasten.Length - 1
            Touchtasten(n).Beschriftung = "" : Touchtasten(n).Visible = False
        Next
        SpeichereTouchscreenTasten(1)
    End Sub

    ''' <summary>
    ''' Wraps Kasse.Abfrage for numeric checks. Both Nothing and DBNull give 0, so a SUM over no
    ''' matching rows compares equal to 0.0 in the asserts.
    ''' </summary>
    Private Shared Function Zahl(datei As String, sql As String, ParamArray werte() As Object) As Double
        Dim r = Kasse.Abfrage(datei, sql, werte)
        ' CDbl accepts whatever numeric type the provider returns, so the asserts can compare with
        ' Double literals.
        Return If(r Is Nothing OrElse IsDBNull(r), 0, CDbl(r))
    End Function

    ' Was der VPE-Ersatz seit "vorher" gedruckt hat (Druck_<Gerät>_<Zeit>.txt im Ordner VPE_Ausgabe), als Text.
    Private Shared Function Ausdrucke() As String()
        ' The snapshot is the full paths of the print files present now. A missing folder gives an
        ' empty snapshot, so everything printed later counts as new.
        Dim ordner = Path.Combine(Path.GetTempPath(), "VPE_Ausgabe")
        Return If(Directory.Exists(ordner), Directory.GetFiles(ordner, "Druck_*"), {})
    End Function

    Private Shared Function NeueAusdrucke(vorher As String(), Optional drucker As String = "") As String()
        ' A file counts as new when its path is not in the snapshot. With drucker "Kueche_" only
        ' files starting with Druck_Kueche_ match, and the default "" matches all printers.
        ' Sorting by path makes the order of several new prints fixed before their text is read.
        Return Ausdrucke().Except(vorher).Where(Function(d) Path.GetFileName(d).StartsWith("Druck_" & drucker)).OrderBy(Function(d) d).Select(Function(d) File.ReadAllText(d)).ToArray()
    End Function

    ' Legt einen Stammkunden mit aktiver Kundenkarte und Punktekonto an (wie frm_gast "speichern").
    Private Shared Sub Kunde(nummer As String, Optional guthaben As Double = 0)
        Kasse.Starte()
        ' The card number is "K" plus the number, which is what the tests type or scan (for
        ' example K4802). The 100 points reappear in the mask title as "Punkte: 100", and with ten
        ' points per euro, redeeming 50 points is worth 5 euros.
        KundenInfo = New KundenStructure With {.Kundennummer = nummer, .Vorname = "Erika", .Nachname = "Kunde" & nummer, .Kartennummer = "K" & nummer, .Kontostand = guthaben,
            .KarteAktiv = True, .PunkteSystemAktiv = True, .Punktestand = 100, .EinPunktProXEuro = 1, .EinEuroProXPunkte = 10}
        ' The customer is written from the global KundenInfo, so it has to be filled in first.
        AktualisiereKundeInDatenbank(nummer)
        ' Resetting the global keeps this customer from being attached to the next booking of any
        ' test.
        KundenInfo = Nothing
    End Sub

    ' Schließt das nächste Fenster dieses Namens. Ein Close, das in die DoEvents eines Form_Load fällt, verliert Mono
    ' (das Fenster bleibt offen, DialogResult None): dann wird im nächsten Tick nachgefasst.
    Private Shared Sub Schliesse(fenster As String, Optional gesehen As List(Of String) = Nothing)
        Dialoge.Beantworte(fenster, Sub(f)
                                        ' Every window actually handled is recorded, so a test can
                                        ' compare the names, in opening order, with what it
                                        ' expected.
                                        If gesehen IsNot Nothing Then gesehen.Add(f.Name)
                                        f.Close()
                                        ' The repeat registration passes no list, so a window that
                                        ' needs a second attempt is still recorded only once.
                                        If f.Visible AndAlso f.DialogResult = DialogResult.None Then Schliesse(fenster)
                                    End Sub)
    End Sub

    ' Hauptschirm: eine Taste des Funktionen-Menüs.
    Private Shared Sub Funktion(knopf As Button)
        ' The function keys sit in the Funktionen menu, which must be opened before one of them
        ' can be clicked.
        Haupt.Button_Funktionen.PerformClick()
        knopf.PerformClick()
    End Sub

    ' Der Start der Kasse (Sub main zeigt frm_hauptform) - anmelden und Tisch 1 öffnen.
    <Fact>
    Public Sub AnmeldenUndTisch1Oeffnen()
        Anmelden("100")
        ' After login the logout button shows the operator's name above "abmelden"; after logout
        ' it shows "bitte anmelden".
        Assert.Equal("Administrator" & vbNewLine & "abmelden", Haupt.Button_Abmelden.Text)
        Dim titel = ""
        ' The action only reads the title. The mask stays open, so ImTisch leaves the table with
        ' Abbrechen.
        ImTisch(1, Sub(f) titel = f.Text)
        ' The title shows table 1 as "1.0", the table followed by sub-table 0.
        Assert.Contains("Tisch: 1.0 | Benutzer: Administrator", titel)
        Haupt.Button_Abmelden.PerformClick()
        Assert.Equal(0, BedienerIndex)
        Assert.Equal("bitte anmelden", Haupt.Button_Abmelden.Text)
    End Sub

    ' Schnellanmeldung: eine Taste je Bediener ohne Managerrecht; ohne Tischanmeldung öffnet sie den Tisch mit der
    ' Nummer des Bedieners.
    <Fact>
    Public Sub SchnellanmeldungMitBedienerTaste()
        Anmelden()
        ' Closing asks for a code only when Beendenberechtigung is set (see
        ' BeendenNurMitBerechtigung). It is switched off for this one Close and restored right
        ' after.
        Dim beenden = Kasse.Einstellungen.Beendenberechtigung
        Kasse.Einstellungen.Beendenberechtigung = False
        ' Closing disposes the form. The next access through Haupt gets a new instance, whose load
        ' builds the main screen with the quick-login settings set below.
        Haupt.Close()
        Kasse.Einstellungen.Beendenberechtigung = beenden
        Kasse.Einstellungen.SchnelleBenutzerumschaltung = True : Kasse.Einstellungen.Tischanmeldungerforderlich = False
        Dim titel = ""
        Try
            ' The handler for the mask is registered after Show and before the operator key,
            ' because that key opens the table inside its click.
            Haupt.Show()
            Dialoge.Beantworte("frm_buchen", Sub(f)
                                                 titel = f.Text
                                                 Taste(f, "Abbrechen")
                                             End Sub)
            ' Fr. Maria Muster is operator 2 (code 111). Without table login her key opens table
            ' 2, which the title checked below confirms.
            Taste(Haupt, "Fr. Maria Muster")
        Finally
            ' The settings are restored even when the key is missing, so later tests get the
            ' normal login again.
            Kasse.Einstellungen.SchnelleBenutzerumschaltung = False : Kasse.Einstellungen.Tischanmeldungerforderlich = True
        End Try
        Assert.Contains("Tisch: 2.0 | Benutzer: Fr. Maria Muster", titel)
        ' The Administrator has manager rights, so no quick key is shown for him.
        Assert.False(Alle(Haupt).OfType(Of Button).Any(Function(b) b.Visible AndAlso b.Text = "Administrator"))
    End Sub

    ''' <summary>
    ''' Books one article by key and one by typed article number, then ends with FERTIG. The stored
    ''' rows, the table file and the table sum are checked.
    ''' </summary>
    <Fact>
    Public Sub ArtikelPerTasteUndPluBuchenUndFertig()
        ArtikelTaste("1", "Cola")
        Anmelden()
        ImTisch(61, Sub(f)
                        Taste(f, "Cola")
                        ' Typing 11 and Enter books article 11, the same way a scanner would.
                        Tippe(f, "11")
                        Taste(f, "FERTIG")
                    End Sub)
        Assert.Equal(1.0, Zahl("Protokoll.bfp", "SELECT SUM(Menge) FROM Protokoll WHERE Tisch = 61 AND PLU = '1'"))
        ' The Summe column for PLU 11 holds 14.9, so the 14.9 checked here is one booking of
        ' article 11 at 14.90.
        Assert.Equal(14.9, Zahl("Protokoll.bfp", "SELECT SUM(Summe) FROM Protokoll WHERE Tisch = 61 AND PLU = '11'"))
        ' FERTIG writes the table to Tische/<number>.bfpdat in the data folder.
        Assert.True(File.Exists(Kasse.Daten & "Tische" & Path.DirectorySeparatorChar & "61.bfpdat"))
        LadeTischDatenbank(61)
        ' 3.50 for the Cola plus 14.90 for article 11 gives the 18.40 expected as the table sum.
        Assert.Equal(18.4, Tischliste(61).Summe, 2)
    End Sub

    ''' <summary>
    ''' Article 10 is routed to a kitchen printer and a remote display. Two presses must produce
    ''' exactly one kitchen slip and a quantity of 2 on the remote display.
    ''' </summary>
    <Fact>
    Public Sub FertigDrucktKuechenbonUndSchreibtFerndisplay()
        ArtikelTaste("10", "Suppe")
        ' Bondrucker1 names the printer and Bondrucker2 the remote display the article goes to.
        ' Both are reset in the Finally block so other tests do not print.
        Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Bondrucker1 = ?, Bondrucker2 = ? WHERE Artikelnummer = '10'", "Kueche", "Ferndisplay 1")
        Dim alt = DruckerHardware(0)
        ' Printer slot 0 is set up under the name written to the article, so the kitchen slip goes
        ' to it and its output file starts with Druck_Kueche_.
        DruckerHardware(0).Druckername = "Kueche" : DruckerHardware(0).aktiv = True : DruckerHardware(0).Kopien = 1 : DruckerHardware(0).Skalierung = 100
        DruckerHardware(0).SchriftartGross = New Font("Verdana", 14, FontStyle.Bold) : DruckerHardware(0).SchriftartKlein = New Font("Verdana", 12)
        DruckerHardware(0).Tischnummer = True : DruckerHardware(0).ArtikelAnzahl = True
        ' Belegdruck is switched on only for this test; the Finally block turns it off again.
        Kasse.Einstellungen.Belegdruck = True
        Dim vorher = Ausdrucke()
        Try
            Anmelden()
            ImTisch(62, Sub(f)
                            Taste(f, "Suppe")
                            Taste(f, "Suppe")
                            Taste(f, "FERTIG")
                        End Sub)
        Finally
            Kasse.Einstellungen.Belegdruck = False
            DruckerHardware(0) = alt
            Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Bondrucker1 = '', Bondrucker2 = '' WHERE Artikelnummer = '10'")
        End Try
        ' Assert.Single requires exactly one new kitchen print, even though the soup was pressed
        ' twice.
        Dim bon = Assert.Single(NeueAusdrucke(vorher, "Kueche_"))
        Assert.Contains("Tisch: 62", bon)
        Assert.Contains("Gemüsesuppe", bon)
        ' Each press adds one to the remote display, so the quantity is 2.
        Assert.Equal(2.0, Zahl("Ferndisplay.bfp", "SELECT SUM(Menge) FROM Ferndisplay WHERE Tisch = 62 AND PLU = '10'"))
    End Sub

    ''' <summary>
    ''' Changes quantity with the number pad, reverses one unit, sets a manual price, and adds an
    ''' "ohne" modifier to the Schnitzel. The result is checked row by row in the log.
    ''' </summary>
    <Fact>
    Public Sub MengePreisStornoUndModifikator()
        ArtikelTaste("1", "Cola")
        ArtikelTaste("11", "Schnitzel")
        ' With Modifikator set, article 12 is offered in the modifier list. There it is booked as
        ' "ohne Apfelstrudel" with quantity -1.
        Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Modifikator = True WHERE Artikelnummer = '12'")
        Try
            Anmelden()
            ImTisch(63, Sub(f)
                            Taste(f, "Cola")
                            ' The number pad may already be visible from the mask's own state. It
                            ' is opened only if hidden and then returned to the state found.
                            Dim block = f.Panel_Ziffernblock.Visible
                            If Not block Then f.btn_zahlenblock.PerformClick()
                            f.btn_Plus1Stueck.PerformClick()
                            f.btn_Plus1Stueck.PerformClick()
                            If Not block Then f.btn_zahlenblock.PerformClick()
                            f.btn_storno.PerformClick()
                            ' The price applies to the Cola row. The log later shows Preis 3.0 for
                            ' PLU 1, and quantity 2 after the two +1 presses and the storno.
                            PreisAendern(f, "3,00")
                            Taste(f, "Schnitzel")
                            f.btn_modifizieren.PerformClick()
                            f.btn_ohne.PerformClick()
                            f.ListView_Modifikatoren.Items(0).Selected = True
                            ' Selecting an item raises no click, so the protected OnMouseClick of
                            ' the list view is called through reflection to book the selected
                            ' modifier.
                            GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ListView_Modifikatoren, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                            Taste(f, "FERTIG")
                        End Sub)
        Finally
            ' Reset so that article 12 is no longer offered as a modifier in other tests.
            Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Modifikator = False WHERE Artikelnummer = '12'")
        End Try
        Assert.Equal(2.0, Zahl("Protokoll.bfp", "SELECT Menge FROM Protokoll WHERE Tisch = 63 AND PLU = '1'"))
        Assert.Equal(3.0, Zahl("Protokoll.bfp", "SELECT Preis FROM Protokoll WHERE Tisch = 63 AND PLU = '1'"))
        Assert.Equal(-1.0, Zahl("Protokoll.bfp", "SELECT Menge FROM Protokoll WHERE Tisch = 63 AND PLU = '12'"))
        Assert.Equal("ohne Apfelstrudel", Kasse.Abfrage("Protokoll.bfp", "SELECT Bezeichnung FROM Protokoll WHERE Tisch = 63 AND PLU = '12'"))
    End Sub

    ''' <summary>
    ''' Moves one row to another table through "Tisch Splitten". The register then reopens the mask
    ''' for the target table, where the second action picks sub-table 1.
    ''' </summary>
    <Fact>
    Public Sub ArtikelAufZielTischVerschieben()
        ArtikelTaste("1", "Cola")
        ArtikelTaste("11", "Schnitzel")
        Anmelden()
        ImTisch(64, Sub(f)
                        Taste(f, "Cola")
                        Taste(f, "Schnitzel")
                        Taste(f, "FERTIG")
                    End Sub)
        Dim ziel = ""
        ImTisch(64, Sub(f)
                        Taste(f, "Tisch Splitten")
                        ' The third column of the split list holds the description, so the
                        ' Schnitzel row is found by its text.
                        Dim zeile = f.ListView_links.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text.Contains("Schnitzel"))
                        zeile.Selected = True
                        f.TextBox_MengeZielTisch.Text = "65"
                        f.btn_AufZielTischVerschieben.PerformClick()
                    End Sub, Sub(f)
                                 ' The second action runs in the mask reopened for table 65.
                                 ' btn_TischTeil1 chooses sub-table 1, so its title reads "65.1".
                                 f.btn_TischTeil1.PerformClick()
                                 ziel = f.Text
                             End Sub)
        Assert.Contains("Tisch: 65.1", ziel)
        LadeTischDatenbank(64)
        ' After the move only the Cola is left on table 64, so its sum is 3.50.
        Assert.Equal(3.5, Tischliste(64).Summe, 2)
        LadeTischInhalt(65, True)
        Dim verschoben = TischArtikelListe.First(Function(z) z.Artikelnummer = "11")
        ' The moved row keeps its article number and is stored under sub-table 1 of table 65.
        Assert.Equal(1, verschoben.Untertisch)
        LadeTischInhalt(64, True)
        Assert.DoesNotContain(TischArtikelListe, Function(z) z.Artikelnummer = "11")
    End Sub

    ''' <summary>
    ''' Hands table 66 over to another operator through "Alle Funktionen". Both the table entry and
    ''' the logged rows must name the new operator afterward.
    ''' </summary>
    <Fact>
    Public Sub TischAnAnderenBedienerUebergeben()
        ArtikelTaste("1", "Cola")
        Anmelden()
        ImTisch(66, Sub(f)
                        Taste(f, "Cola")
                        Taste(f, "Alle Funktionen")
                        ' The handler is registered before the key that opens frm_tischuebergabe.
                        ' The operator is chosen by the name in the list's second column.
                        Dialoge.Beantworte("frm_tischuebergabe", Sub(u)
                                                                     Dim t = CType(u, frm_tischuebergabe)
                                                                     t.listview_Benutzer.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "Hans Beispiel").Selected = True
                                                                     t.btn_buchen.PerformClick()
                                                                 End Sub)
                        Taste(f, "Tisch übergeben")
                    End Sub)
        LadeTischDatenbank(66)
        Assert.Equal("Hans Beispiel", Tischliste(66).BedienerName)
        ' The Cola booked before the handover is found under Hans Beispiel, so the logged row now
        ' names the new operator as well.
        Assert.Equal(1.0, Zahl("Protokoll.bfp", "SELECT SUM(Menge) FROM Protokoll WHERE Tisch = 66 AND Bediener = 'Hans Beispiel'"))
    End Sub

    ''' <summary>
    ''' Shows the article info of article 12, filters the allergen search by "Ei", and books article
    ''' 11 from the filtered list.
    ''' </summary>
    <Fact>
    Public Sub AllergikerSucheUndArtikelinfo()
        ArtikelTaste("12", "Strudel")
        Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET AllergeneInfo = ? WHERE Artikelnummer = '12'", "Ei, Milch oder Laktose")
        Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET AllergeneInfo = ? WHERE Artikelnummer = '10'", "Sellerie")
        ' The results are copied out of the mask inside the action, because the mask is gone once
        ' the action ends.
        Dim liste As String() = Nothing, leer As String() = Nothing
        Try
            Anmelden()
            ImTisch(67, Sub(f)
                            Taste(f, "Alle Funktionen")
                            Taste(f, "Artikelinfo")
                            Taste(f, "Strudel")
                            Taste(f, "Allergiker Artikelsuche")
                            ' Choosing "Ei" drops every article whose allergen text contains Ei.
                            ' That removes 12 ("Ei, Milch oder Laktose") and keeps 10 ("Sellerie")
                            ' and 11.
                            f.ComboBox_Allergen1.SelectedItem = "Ei"
                            liste = f.ListView_Allergiker.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
                            ' ein geleertes Feld statt "--" filtert ebenso nichts
                            f.ComboBox_Allergen1.SelectedItem = "--"
                            ' First "--" and then "Ei" again: setting the same item twice in a row
                            ' would not change the selection, so the list would not be filtered
                            ' anew. The emptied second field in between must filter just like
                            ' "--".
                            f.ComboBox_Allergen2.Text = ""
                            f.ComboBox_Allergen1.SelectedItem = "Ei"
                            leer = f.ListView_Allergiker.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
                            ' Books article 11 from the filtered list and then closes the list, so
                            ' the following FERTIG stores it.
                            f.ListView_Allergiker.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "11").Selected = True
                            f.btn_allergikerbuchen.PerformClick()
                            f.btn_allergikerabbrechen.PerformClick()
                            Taste(f, "FERTIG")
                        End Sub)
        Finally
            ' Both allergen texts are cleared so the filter results of other tests do not change.
            Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET AllergeneInfo = '' WHERE Artikelnummer = '12' OR Artikelnummer = '10'")
        End Try
        ' Dialoge.Meldungen holds the messages shown so far. The info on Apfelstrudel (article 12)
        ' must carry the allergen text written above.
        Assert.Contains(Dialoge.Meldungen, Function(m) m.StartsWith("Artikelinformation zu Apfelstrudel") AndAlso m.Contains("Allergene: Ei, Milch oder Laktose"))
        Assert.DoesNotContain("12", liste)
        Assert.Contains("11", liste)
        Assert.Contains("10", liste)
        ' The run with the emptied second field must give exactly the same list as the first run.
        Assert.Equal(liste, leer)
        Assert.Equal(1.0, Zahl("Protokoll.bfp", "SELECT SUM(Menge) FROM Protokoll WHERE Tisch = 67 AND PLU = '11'"))
    End Sub

    ''' <summary>
    ''' Attaches customer 4801 from the customer list, tops up the card, and redeems points. The
    ''' top-up and the redemption are checked as the KKSUM and KKPUNKT rows in the log.
    ''' </summary>
    <Fact>
    Public Sub KundeZuordnenKarteAufladenPunkteEinloesen()
        Kunde("4801")
        Anmelden()
        Dim titel = ""
        ImTisch(68, Sub(f)
                        Taste(f, "Alle Funktionen")
                        Dialoge.Beantworte("frm_gast", Sub(g)
                                                           Dim k = CType(g, frm_gast)
                                                           ' The first column of the customer list holds the
                                                           ' customer number.
                                                           k.ListView_Kunden.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "4801").Selected = True
                                                           k.btn_uebernehmen.PerformClick()
                                                       End Sub)
                        Taste(f, "Kundeninfo einfügen")
                        titel = f.Text
                        ' btn_Preis2 picks a preset amount for the top-up. The log expects 20.0 on
                        ' the KKSUM row.
                        Dialoge.Beantworte("frm_Preiseingabe", Sub(p) CType(p, frm_Preiseingabe).btn_Preis2.PerformClick())
                        Taste(f, "Kundenkarten aufladen")
                        ' Registered before "Punkte einlösen": the prompt that follows is answered
                        ' with 50. At ten points per euro (EinEuroProXPunkte = 10), 50 points give
                        ' the -5.0 expected on the KKPUNKT row.
                        Dialoge.Klicke("Button_OK", "50")
                        Taste(f, "Punkte einlösen")
                        Taste(f, "FERTIG")
                    End Sub)
        Assert.Contains("Stammgast: Erika Kunde4801", titel)
        Assert.Contains("Punkte: 100", titel)
        Assert.Equal(20.0, Zahl("Protokoll.bfp", "SELECT Summe FROM Protokoll WHERE Tisch = 68 AND PLU = 'KKSUM'"))
        Assert.Equal(-5.0, Zahl("Protokoll.bfp", "SELECT Summe FROM Protokoll WHERE Tisch = 68 AND PLU = 'KKPUNKT'"))
    End Sub

    ' Eine Kundenkarte ohne Preisebene, eingelesen nach einer Preisänderung von Hand: die Meldung sagt, die Preise
    ' bleiben unverändert, und der geänderte Preis bleibt.
    <Fact>
    Public Sub KundenkarteOhnePreisebeneLaesstGeaendertenPreis()
        Kunde("4804")
        ArtikelTaste("1", "Cola")
        Anmelden()
        Dim preis = 0.0
        ImTisch(86, Sub(f)
                        Taste(f, "Cola")
                        PreisAendern(f, "3,00")
                        Tippe(f, "K4804")
                        ' TischArtikelListe belongs to the open mask, so the price is read inside
                        ' the action. Index 1 is the first booked row.
                        preis = TischArtikelListe(1).Preis
                    End Sub)
        Assert.Contains(Dialoge.Meldungen, Function(m) m.Contains("Die Preise bleiben also unverändert"))
        Assert.Equal(3.0, preis, 2)
    End Sub

    ''' <summary>
    ''' A price level key changes the mask title and lowers the price of the next booking. Article
    ''' 11 at 14.90 with 10% off is 14.90 × 0.9 = 13.41, the price expected in the log.
    ''' </summary>
    <Fact>
    Public Sub PreisebeneTaste()
        Anmelden()
        Dim titel = ""
        ImTisch(70, Sub(f)
                        Taste(f, "Alle Funktionen")
                        Taste(f, "10% Rabatt")
                        titel = f.Text
                        Tippe(f, "11")
                        Taste(f, "FERTIG")
                    End Sub)
        Assert.Contains("Preisebene: 10% Rabatt", titel)
        Assert.Equal(13.41, Zahl("Protokoll.bfp", "SELECT Preis FROM Protokoll WHERE Tisch = 70 AND PLU = '11'"), 2)
    End Sub

    ''' <summary>
    ''' Prints an interim receipt for two Schnitzel. Exactly one new print must appear, showing 2 ×
    ''' 14,90 = 29,80.
    ''' </summary>
    <Fact>
    Public Sub ZwischenrechnungDrucken()
        ArtikelTaste("11", "Schnitzel")
        Anmelden()
        Dim vorher = Ausdrucke()
        ImTisch(71, Sub(f)
                        Taste(f, "Schnitzel")
                        Taste(f, "Schnitzel")
                        ' Registered before "Infobeleg", because the receipt first asks for the
                        ' payment type. Button1 takes the first choice.
                        Dialoge.Beantworte("frm_Zahlungsarten", Sub(z) CType(z, frm_Zahlungsarten).Button1.PerformClick())
                        Taste(f, "Infobeleg")
                        Taste(f, "FERTIG")
                    End Sub)
        Dim beleg = Assert.Single(NeueAusdrucke(vorher))
        Assert.Contains("Wiener Schnitzel", beleg)
        Assert.Contains("29,80", beleg)
    End Sub

    ' Filter der Tischliste: "alle belegten Tische zeigen" (Manager: alle belegten, sonst die eigenen) blendet freie Tische
    ' aus, "Stammgäste" zeigt nur die als Stammgast eingerichteten Tische.
    <Fact>
    Public Sub NurBelegteTischeUndStammgaesteAnzeigen()
        ArtikelTaste("1", "Cola")
        Anmelden()
        ImTisch(69, Sub(f)
                        Taste(f, "Cola")
                        Taste(f, "FERTIG")
                    End Sub)
        ' Clicks the filter and collects the numbers of all visible table buttons over up to ten
        ' pages. It stops as soon as ">>" is disabled, so a short list is read only once.
        Dim sichtbar = Function(filter As Button)
                           filter.PerformClick()
                           Dim tische As New List(Of Integer)
                           For seite = 1 To 10
                               ' Only table buttons have a numeric Name, so paging and other
                               ' buttons are left out.
                               tische.AddRange(Alle(Haupt).OfType(Of Button).Where(Function(b) b.Visible AndAlso IsNumeric(b.Name)).Select(Function(b) CInt(b.Name)))
                               Dim weiter = Alle(Haupt).OfType(Of Button).First(Function(b) b.Name = ">>")
                               If Not weiter.Enabled Then Exit For
                               weiter.PerformClick()
                           Next
                           Return tische
                       End Function
        ' The Administrator is a manager, so this filter shows all occupied tables and not only
        ' his own.
        Dim belegte = sichtbar(Haupt.Button_NurEigeneTischeAnzeigen)
        ' Table 60 is marked as a regular guest only for this filter and unmarked right after, so
        ' other tests see it unchanged.
        Kasse.Abfrage("Tische.bfp", "UPDATE Tische SET IstStammgast = True WHERE ID = 60")
        Dim stammgaeste = sichtbar(Haupt.Button_StammgaesteAnzeigen)
        Kasse.Abfrage("Tische.bfp", "UPDATE Tische SET IstStammgast = False WHERE ID = 60")
        ' Returns to the plain list so the next test does not start in the regular-guest view.
        Haupt.Button_offenetische.PerformClick()
        Assert.Contains(69, belegte)
        Assert.DoesNotContain(60, belegte)
        LadeTischDatenbank(0)
        ' LadeTischDatenbank(0) loads all tables, so every table the filter showed can be checked
        ' as occupied.
        Assert.All(belegte, Sub(t) Assert.True(Tischliste(t).belegt))
        Assert.Contains(60, stammgaeste)
        Assert.DoesNotContain(69, stammgaeste)
    End Sub

    ''' <summary>
    ''' Moves table 72 to the free table 73 and then to the now occupied 73. In the second move the
    ''' contents are added and the stored sums follow.
    ''' </summary>
    <Fact>
    Public Sub TischUmsetzenUeberFunktionen()
        ArtikelTaste("1", "Cola")
        Anmelden()
        ImTisch(72, Sub(f)
                        Taste(f, "Cola")
                        Taste(f, "FERTIG")
                    End Sub)
        ' After the function key the register waits for two table clicks: first the source, then
        ' the target.
        Funktion(Haupt.Button_Funktion_TischUmsetzen)
        TischKlick(72)
        TischKlick(73)
        LadeTischDatenbank(0)
        Assert.False(Tischliste(72).belegt)
        Assert.True(Tischliste(73).belegt)
        ' The whole Cola order moved, so table 73 holds 3.50.
        Assert.Equal(3.5, Tischliste(73).Summe, 2)
        LadeTischInhalt(73, True)
        Assert.Equal("Cola 0,5 l", TischArtikelListe(1).Bezeichnung)
        ' auf den nun belegten Tisch 73: die Artikel kommen dazu, die gespeicherten Summen folgen
        ImTisch(72, Sub(f)
                        Taste(f, "Cola")
                        Taste(f, "FERTIG")
                    End Sub)
        ' Moving onto an occupied table asks for the target seat. The handler is registered before
        ' the clicks and chooses sub-table 0.
        Dialoge.Beantworte("frm_ZielSitzPlatz", Sub(z) CType(z, frm_ZielSitzPlatz).btn_TischTeil0.PerformClick())
        Funktion(Haupt.Button_Funktion_TischUmsetzen)
        TischKlick(72)
        TischKlick(73)
        LadeTischDatenbank(0)
        ' The second Cola is added to the first: 3.50 + 3.50 = 7.00 on table 73, and table 72 is
        ' left at 0.
        Assert.Equal(7.0, Tischliste(73).Summe, 2)
        Assert.Equal(0.0, Tischliste(72).Summe, 2)
    End Sub

    ''' <summary>
    ''' Starts the interim receipt and the invoice from the table list instead of from the mask. The
    ''' receipt leaves table 74 occupied; the invoice for 75 clears it.
    ''' </summary>
    <Fact>
    Public Sub InfobelegUndRechnungAusDerTischliste()
        ArtikelTaste("11", "Schnitzel")
        Anmelden()
        For Each t In {74, 75}
            ImTisch(t, Sub(f)
                           Taste(f, "Schnitzel")
                           Taste(f, "FERTIG")
                       End Sub)
        Next
        Dim vorher = Ausdrucke()
        Funktion(Haupt.Button_Funktionen_Infobeleg)
        ' The payment dialog is closed without a choice; the interim receipt is still printed.
        Dialoge.Beantworte("frm_Zahlungsarten", Sub(z) z.Close())
        TischKlick(74)
        Assert.Contains("Wiener Schnitzel", Assert.Single(NeueAusdrucke(vorher)))
        LadeTischDatenbank(74)
        Assert.True(Tischliste(74).belegt)

        Funktion(Haupt.Button_Funktionen_Rechnung)
        ' Closing the payment dialog without a choice still ends in an invoice. The assert expects
        ' 14.9 in SummeBar for table 75, and the table is free afterward.
        Dialoge.Beantworte("frm_Zahlungsarten", Sub(z) z.Close())
        TischKlick(75)
        Assert.Equal(14.9, Zahl("Umsaetze.bfp", "SELECT SUM(SummeBar) FROM Rechnungen WHERE Tisch = 75"), 2)
        LadeTischDatenbank(75)
        Assert.False(Tischliste(75).belegt)
    End Sub

    ' Rechnung für den Tisch eines anderen Bedieners: "Nicht Ihr Tisch" mit Nein rechnet nicht ab.
    <Fact>
    Public Sub FremderTischNichtAbgerechnetBeiNein()
        ArtikelTaste("1", "Cola")
        ' Code 111 logs in Maria Muster, so table 85 belongs to her.
        Anmelden("111")
        ImTisch(85, Sub(f)
                        Taste(f, "Cola")
                        Taste(f, "FERTIG")
                    End Sub)
        ' Anmelden logs her out first, because an operator is still logged in.
        Anmelden()
        Funktion(Haupt.Button_Funktionen_Rechnung)
        ' Registered before the table click. The question about the other operator's table is
        ' answered with No.
        Dialoge.Klicke("Button_No")
        TischKlick(85)
        Funktion(Haupt.Button_Funktionen_Rechnung) ' die Kasse wartet danach weiter auf einen Tisch: wie der Bediener abbrechen
        Assert.Equal(0.0, Zahl("Umsaetze.bfp", "SELECT COUNT(*) FROM Rechnungen WHERE Tisch = 85"))
        LadeTischDatenbank(85)
        Assert.True(Tischliste(85).belegt)
    End Sub

    ''' <summary>
    ''' Opens the reprint and four reports through the menus, checking the order in which the
    ''' windows appear. Then starts and ends work-time tracking for operator 1.
    ''' </summary>
    <Fact>
    Public Sub NachdruckBerichteUndArbeitszeit()
        Anmelden()
        Dim geoeffnet As New List(Of String)
        ' Each window is closed as it appears and its name is recorded.
        For Each fenster In {"frm_rechnungsnachdruck", "frm_bedienerabrechnung", "frm_LagerStandListe", "frm_Lagerzugang"}
            Schliesse(fenster, geoeffnet)
        Next
        ' Der Tagesbericht fragt beim ersten Mal (TagesEnde "00:01") in seinem Load nach dem Ende des Buchungstags;
        ' erst danach wird er selbst geschlossen.
        Dim tagesende = Kasse.Einstellungen.TagesEnde
        If tagesende = "00:01" Then
            Dialoge.Beantworte("FRM_BuchungsTagBeginnt", Sub(b)
                                                             Schliesse("frm_tagesabschluss", geoeffnet)
                                                             CType(b, FRM_BuchungsTagBeginnt).btn_festlegen.PerformClick()
                                                         End Sub)
        Else
            Schliesse("frm_tagesabschluss", geoeffnet)
        End If
        Funktion(Haupt.Button_Funktionen_Nachdruck)
        ' Berichte must be opened again before each report, because the menu does not stay open
        ' after a choice.
        For Each knopf In {Haupt.Button_Berichte_Tagesbericht, Haupt.Button_Berichte_Mitarbeiterbericht, Haupt.Button_Berichte_Lagerstandliste, Haupt.Button_Berichte_Lagerzugang}
            Haupt.Button_Berichte.PerformClick()
            knopf.PerformClick()
        Next
        ' Restored after the reports, since choosing the start of the booking day may have changed
        ' TagesEnde.
        Kasse.Einstellungen.TagesEnde = tagesende
        Assert.Equal({"frm_rechnungsnachdruck", "frm_tagesabschluss", "frm_bedienerabrechnung", "frm_LagerStandListe", "frm_Lagerzugang"}, geoeffnet)

        Funktion(Haupt.Button_Funktionen_ArbeitszeiAnmelden)
        ' Starting work time writes one row with Angemeldet = 1 for operator 1.
        Assert.Equal(1.0, Zahl("Zeiterfassung.bfp", "SELECT COUNT(*) FROM Zeiterfassung WHERE BedienerNummer = 1 AND Angemeldet = 1"))
        Funktion(Haupt.Button_Funktionen_ArbeitszeitAbmelden)
        Assert.Equal(0.0, Zahl("Zeiterfassung.bfp", "SELECT COUNT(*) FROM Zeiterfassung WHERE BedienerNummer = 1 AND Angemeldet = 1"))
        ' Ending work time also logs the operator out of the register.
        Assert.Equal(0, BedienerIndex)
    End Sub

    ''' <summary>
    ''' With Beendenberechtigung set, quitting asks for a code. Maria's code (111) keeps the
    ''' register open; the Administrator's (100) closes it and stores the window width.
    ''' </summary>
    <Fact>
    Public Sub BeendenNurMitBerechtigung()
        Anmelden()
        ' h keeps this instance. Once it is disposed, Haupt would return a new form, and the check
        ' for disposal would look at the wrong one.
        Dim h = Haupt
        Dim beenden = Kasse.Einstellungen.Beendenberechtigung
        Kasse.Einstellungen.Beendenberechtigung = True
        Try
            ' Registered before the key. The code prompt is answered with 111, which is not
            ' allowed to quit, so the form stays visible.
            Dialoge.Klicke("Button_OK", "111")
            Funktion(Haupt.Button_Funktionen_Beenden)
            Assert.True(h.Visible)
            ' The width is changed before quitting, to check below that closing writes it to
            ' Fensterbreite.
            h.Width = 1100
            Dialoge.Klicke("Button_OK", "100")
            Funktion(Haupt.Button_Funktionen_Beenden)
            Assert.True(h.IsDisposed)
        Finally
            Kasse.Einstellungen.Beendenberechtigung = beenden
        End Try
        Assert.Equal(1100, Kasse.Einstellungen.Fensterbreite)
    End Sub

    ' Demomodus (kein Dongle): die 13. Buchung über eine Artikeltaste sperrt die Taste; ist es die erste Buchung seit dem
    ' Öffnen des Tisches, bleibt die Maske bedienbar und der Artikel gebucht.
    <Fact>
    Public Sub DemoSperrtTasteBeiDer13Buchung()
        ArtikelTaste("5", "Kaffee")
        Anmelden()
        Assert.True(DemoModus)
        Dim text = ""
        ImTisch(76, Sub(f)
                        ' At 12 the next press is the 13th booking, which locks the key.
                        DemoTastenZaehler = 12
                        ' The button is kept as a reference: after the press its caption changes,
                        ' so Taste would no longer find it by "Kaffee".
                        Dim knopf = Alle(f).OfType(Of Button).First(Function(b) b.Visible AndAlso b.Text = "Kaffee")
                        knopf.PerformClick()
                        text = knopf.Text
                        Taste(f, "FERTIG")
                    End Sub)
        Assert.Equal("DEMO deaktiviert", text)
        ' The lock happens on the first booking since opening the table, so the coffee is still
        ' stored.
        Assert.Equal("Kaffee", Kasse.Abfrage("Protokoll.bfp", "SELECT Bezeichnung FROM Protokoll WHERE Tisch = 76"))
    End Sub

    ' Schlüssel bzw. Scanner als Tastatur am Hauptschirm: der Code mit Enter meldet an, eine Kundenkarte zeigt den Kunden
    ' und öffnet mit "Sofortverkauf" den höchsten freien Tisch für ihn, der Abziehcode "OUT" meldet ab.
    <Fact>
    Public Sub SchluesselUndKundenkarteAmHauptschirm()
        Kunde("4802")
        ' The empty code leaves the register logged out, so the typed code below does the login.
        Anmelden("")
        Tippe(Haupt, "100")
        Assert.Equal(1, BedienerIndex)
        ' Cards start with "K" plus the customer number (see Kunde). While logged in, the card
        ' shows the customer panel.
        Tippe(Haupt, "K4802")
        Assert.True(Haupt.Panel_Kundenkarte.Visible)
        Assert.Equal("Erika Kunde4802", Haupt.lbl_KunuName.Text)
        ' The instant sale button names the table it will open ("Tisch N"). The number is taken
        ' from there instead of being assumed.
        Dim tisch = Global.System.Text.RegularExpressions.Regex.Match(Haupt.btn_KundenkarteSofortverkauf.Text, "Tisch (\d+)").Groups(1).Value
        Dim titel = ""
        Dialoge.Beantworte("frm_buchen", Sub(f)
                                             titel = f.Text
                                             Taste(f, "Abbrechen")
                                         End Sub)
        ' The handler registered above records the title and leaves the mask with Abbrechen.
        Haupt.btn_KundenkarteSofortverkauf.PerformClick()
        Assert.Contains("Tisch: " & tisch & ".0 |", titel)
        Assert.Contains("Stammgast: Erika Kunde4802", titel)
        Assert.False(Haupt.Panel_Kundenkarte.Visible)
        ' "OUT" is SchluesselAbziehcode(1), set in BisZumImport, and typing it logs out.
        Tippe(Haupt, "OUT")
        Assert.Equal(0, BedienerIndex)
    End Sub

    ' Abmelden nach jeder Buchung: "Tischwechsel" lässt den Bediener für den nächsten Tisch angemeldet, "Fertig" nicht.
    <Fact>
    Public Sub TischwechselBleibtAngemeldet()
        ArtikelTaste("1", "Cola")
        Kunde("4804")
        Dim abmelden = Kasse.Einstellungen.BenutzerAutomatischAbmelden
        Kasse.Einstellungen.BenutzerAutomatischAbmelden = True
        Try
            Anmelden()
            ImTisch(77, Sub(f)
                            Taste(f, "Cola")
                            Taste(f, "Alle Funktionen")
                            Taste(f, "Tischwechsel")
                        End Sub)
            Assert.Equal("Administrator" & vbNewLine & "abmelden", Haupt.Button_Abmelden.Text)
            ImTisch(77, Sub(f) Taste(f, "FERTIG"))
            Assert.Equal("bitte anmelden", Haupt.Button_Abmelden.Text)
            ' abgemeldet: eine Kundenkarte öffnet keinen Sofortverkauf mehr
            Tippe(Haupt, "K4804")
            Assert.False(Haupt.Panel_Kundenkarte.Visible)
        Finally
            Kasse.Einstellungen.BenutzerAutomatischAbmelden = abmelden
        End Try
        ' The Cola booked in the "Tischwechsel" opening is stored, so table 77 holds quantity 1.
        Assert.Equal(1.0, Zahl("Protokoll.bfp", "SELECT SUM(Menge) FROM Protokoll WHERE Tisch = 77"))
    End Sub

    ' Kundentasten: "Kunde mit Nummer" ordnet den Kunden zu, "Kundenkarten auszahlen" bucht das ganze Guthaben negativ,
    ' "Kundeninfo entfernen" löst den Kunden; "Stammgast eingeben" schreibt einen Namen an den Tisch.
    <Fact>
    Public Sub KundeMitNummerAuszahlenEntfernenUndStammgast()
        Kunde("4803", 25)
        ' Clearing the level first puts the special key on the first visible slot, where Taste can
        ' find it.
        TastenLeeren()
        ' For a special key the article number is its value: the customer number that "Kunde mit
        ' Nummer" attaches.
        ArtikelTaste("4803", "Kunde 4803", "Kunde mit Nummer")
        Anmelden()
        Dim mit = "", ohne = "", stammgast = ""
        ImTisch(78, Sub(f)
                        Taste(f, "Kunde 4803")
                        mit = f.Text
                        Taste(f, "Alle Funktionen")
                        ' Paying out books the whole 25 as a negative KKSUM row.
                        Taste(f, "Kundenkarten auszahlen")
                        Taste(f, "Kundeninfo entfernen")
                        ohne = f.Text
                        Taste(f, "FERTIG")
                    End Sub)
        ' The customer key is removed right after its use, so later openings of table 78 and other
        ' tests do not show it.
        TastenLeeren()
        ImTisch(78, Sub(f)
                        Taste(f, "Alle Funktionen")
                        ' Registered before the key. The name prompt of "Stammgast eingeben" is
                        ' answered with "Meier".
                        Dialoge.Klicke("Button_OK", "Meier")
                        Taste(f, "Stammgast eingeben")
                        Taste(f, "FERTIG")
                    End Sub)
        ' A third opening only reads the title, to check that the name was stored with the table.
        ImTisch(78, Sub(f) stammgast = f.Text)
        Assert.Contains("Stammgast: Erika Kunde4803", mit)
        Assert.DoesNotContain("Stammgast", ohne)
        Assert.Equal(-25.0, Zahl("Protokoll.bfp", "SELECT Summe FROM Protokoll WHERE Tisch = 78 AND PLU = 'KKSUM'"))
        Assert.Contains("Stammgast: Meier", stammgast)
    End Sub

    ' Grafischer Tischplan: die Plantaste zeigt den im Editor gespeicherten Plan, ein Klick auf den Tisch darin öffnet ihn,
    ' danach steht die Tischsumme am Plan.
    <Fact>
    Public Sub TischAmGrafischenPlanOeffnen()
        ArtikelTaste("1", "Cola")
        Anmelden()
        ' Slot 1 gets the table; any other plan elements left in memory are discarded by the
        ' ReDim.
        ReDim TischplanElemente(200)
        TischplanElemente(1) = New TischplanElementeStructure With {.Tischnummer = 79, .Tischname = "79", .links = 100, .oben = 150, .breite = 80, .hoehe = 80, .Aktiv = True}
        Using editor As New frm_GrafischerTischplan
            ' The plan is written as Tischplan1.bfpdat in the Touch folder and removed again in
            ' the Finally block.
            editor.TischplanElementeSpeichern(1)
        End Using
        Dim titel = "", summe As String() = Nothing
        Try
            Haupt.Button_Plan1.PerformClick()
            Dialoge.Beantworte("frm_buchen", Sub(f)
                                                 titel = f.Text
                                                 Taste(f, "Cola")
                                                 Taste(f, "FERTIG")
                                             End Sub)
            ' The main screen gets the click through its protected OnMouseDown. Point (120, 170)
            ' lies inside the table's rectangle: x from 100 to 180, y from 150 to 230.
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Haupt, {New MouseEventArgs(MouseButtons.Left, 1, 120, 170, 0)})
            ' The Cola booked in the mask appears as "3,50" among the visible labels of the plan.
            summe = Alle(Haupt).OfType(Of Label).Where(Function(l) l.Visible).Select(Function(l) l.Text).ToArray()
        Finally
            File.Delete(Kasse.Daten & "Touch" & Path.DirectorySeparatorChar & "Tischplan1.bfpdat")
            Haupt.Button_offenetische.PerformClick()
        End Try
        Assert.Contains("Tisch: 79.0", titel)
        Assert.Contains("3,50", summe)
    End Sub

    ' Funktionen "Backoffice" und "Betriebsübersicht" und das Kontextmenü der Tische nur mit Recht: ohne Recht ist die
    ' Taste gesperrt bzw. kommt eine Meldung, mit Sonderrecht 3 öffnet sie das Assistentenmenü, als Manager das Backoffice;
    ' ebenso die Tischeinrichtung und der Tischplaneditor.
    <Fact>
    Public Sub BackofficeAssistentUndTischeinrichtungNachRecht()
        Kasse.Starte()
        Dim anmeldung = Kasse.Einstellungen.Tischanmeldungerforderlich
        Kasse.Einstellungen.Tischanmeldungerforderlich = True
        Dim geoeffnet As New List(Of String)
        ' Older messages with the same beginning may remain from earlier tests, so only the
        ' increase is counted.
        Dim vorher = Dialoge.Meldungen.Where(Function(m) m.StartsWith("Sie haben keine Berechtigung um die Betriebs")).Count
        Try
            Anmelden("111")
            Assert.False(Haupt.Button_Funktionen_Backoffice.Enabled)
            Haupt.Button_Berichte.PerformClick()
            ' Without permission the overview shows a message instead of opening; this is the one
            ' message expected.
            Haupt.Button_Betriebsuebersicht.PerformClick()
            ' The right is changed only in memory for operator 2 (Maria Muster) and reset in the
            ' Finally block. Logging in again makes it apply.
            Bediener(2).Sonderberechtigung3 = True
            Anmelden("111")
            Schliesse("FRM_AssistentenMenue", geoeffnet)
            Funktion(Haupt.Button_Funktionen_Backoffice)
            Anmelden("100")
            For Each fenster In {"frm_backoffice", "frm_TischSetup", "frm_GrafischerTischplan"}
                Schliesse(fenster, geoeffnet)
            Next
            Funktion(Haupt.Button_Funktionen_Backoffice)
            ' The context-menu entries of the tables open table setup and the plan editor for the
            ' Administrator.
            Haupt.TischeBearbeitenToolStripMenuItem.PerformClick()
            Haupt.TischplanBearbeitenToolStripMenuItem.PerformClick()
        Finally
            Kasse.Einstellungen.Tischanmeldungerforderlich = anmeldung
            Bediener(2).Sonderberechtigung3 = False
        End Try
        Assert.Equal(vorher + 1, Dialoge.Meldungen.Where(Function(m) m.StartsWith("Sie haben keine Berechtigung um die Betriebs")).Count)
        Assert.Equal({"FRM_AssistentenMenue", "frm_backoffice", "frm_TischSetup", "frm_GrafischerTischplan"}, geoeffnet)
    End Sub

    ' Betriebsübersicht (Berichte): Umsatz der noch nicht abgeschlossenen Rechnungen und ihre Anzahl.
    <Fact>
    Public Sub BetriebsuebersichtZeigtOffenenUmsatz()
        ArtikelTaste("1", "Cola")
        Anmelden()
        ImTisch(80, Sub(f)
                        Taste(f, "Cola")
                        Taste(f, "FERTIG")
                    End Sub)
        Funktion(Haupt.Button_Funktionen_Rechnung)
        Dialoge.Beantworte("frm_Zahlungsarten", Sub(z) z.Close())
        TischKlick(80)
        Dim umsatz = Zahl("Umsaetze.bfp", "SELECT SUM(SummeBar + SummeUnBar) FROM Rechnungen WHERE TagabNr = 0")
        Dim anzahl = Zahl("Umsaetze.bfp", "SELECT COUNT(*) FROM Rechnungen WHERE TagabNr = 0")
        Dim summe = "", infos = ""
        Dialoge.Beantworte("FRM_BetriebsUebersicht", Sub(f)
                                                         Dim b = CType(f, FRM_BetriebsUebersicht)
                                                         summe = b.Label_Gesamtsumme.Text
                                                         infos = b.Label_Infos.Text
                                                         b.Button_Schliessen.PerformClick()
                                                     End Sub)
        Haupt.Button_Berichte.PerformClick()
        Haupt.Button_Betriebsuebersicht.PerformClick()
        ' Other tests' open invoices are also counted, so only the lower bound of 3.50 is fixed.
        Assert.True(umsatz >= 3.5)
        ' The overview shows the total with two decimals in the current culture, followed by " €".
        Assert.Equal(FormatNumber(umsatz, 2) & " €", summe)
        Assert.StartsWith(anzahl & vbNewLine, infos)
    End Sub

    ' Waagenartikel: die Taste fragt das Gewicht ab (FRM_Mengeneingabe) und bucht es als Menge; "Abbrechen" bucht nichts.
    <Fact>
    Public Sub WaagenartikelMitGewicht()
        ArtikelTaste("12", "Strudel")
        ' The unit is saved first so the Finally block can write it back as a parameter.
        Dim gebinde = Kasse.Abfrage("Artikel.bfp", "SELECT Gebinde FROM Artikel WHERE Artikelnummer = '12'")
        Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Waagenartikel = True, Gebinde = 'kg' WHERE Artikelnummer = '12'")
        Try
            Anmelden()
            ImTisch(81, Sub(f)
                            Dialoge.Beantworte("FRM_Mengeneingabe", Sub(m)
                                                                        Dim w = CType(m, FRM_Mengeneingabe)
                                                                        ' The buttons 0, comma, 2, 5 enter 0,25.
                                                                        For Each b In {w.btn_0, w.btn_komma, w.btn_2, w.btn_5} : b.PerformClick() : Next
                                                                        w.btn_ProzentOk.PerformClick()
                                                                    End Sub)
                            Taste(f, "Strudel")
                            Dialoge.Beantworte("FRM_Mengeneingabe", Sub(m) CType(m, FRM_Mengeneingabe).btn_abbrechen.PerformClick())
                            Taste(f, "Strudel")
                            Taste(f, "FERTIG")
                        End Sub)
        Finally
            Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Waagenartikel = False, Gebinde = ? WHERE Artikelnummer = '12'", gebinde)
        End Try
        Assert.Equal(0.25, Zahl("Protokoll.bfp", "SELECT SUM(Menge) FROM Protokoll WHERE Tisch = 81 AND PLU = '12'"))
    End Sub

    ' Modifizieren-Feld: die Gangtaste setzt den Gang der zuletzt gebuchten Position, "grafisch" hängt eine handschriftliche
    ' Notiz (Bild im Temp-Ordner) an.
    <Fact>
    Public Sub SpeisenfolgeUndHandschriftlicheNotiz()
        ArtikelTaste("11", "Schnitzel")
        Anmelden()
        ImTisch(82, Sub(f)
                        Taste(f, "Schnitzel")
                        f.btn_modifizieren.PerformClick()
                        ' Course 7 is Speisenfolgen(7), filled in BisZumImport from the list
                        ' starting with "". Index 1 is "", 2 is "kalte Vorspeise", and 7 is
                        ' "Hauptgericht".
                        f.btn_Speisenfolge7.PerformClick()
                        Dialoge.Beantworte("frm_Handschriftlich", Sub(h)
                                                                      Try
                                                                          CType(h, frm_Handschriftlich).btn_Speichern.PerformClick()
                                                                      Finally
                                                                          ' The note window is closed even if saving fails, so
                                                                          ' the mask can go on.
                                                                          If h.Visible Then h.Close()
                                                                      End Try
                                                                  End Sub)
                        f.btn_grafisch.PerformClick()
                        Taste(f, "FERTIG")
                    End Sub)
        LadeTischInhalt(82, True)
        Dim pos = TischArtikelListe.First(Function(z) z.Artikelnummer = "11")
        Assert.Equal("Hauptgericht", pos.Speisenfolge)
        ' The saved note is a .jpg in the data folder's Temp subfolder, named after the row's
        ' HandschriftlichBildName.
        Assert.True(File.Exists(Path.Combine(Kasse.Daten, "Temp", pos.HandschriftlichBildName & ".jpg")))
    End Sub

    ' Sondertasten: interne Belege aus- und einschalten, Zwischensumme auf der (virtuellen) Kundenanzeige, ein externes
    ' Programm mit Parameter starten, die Abrufliste des Küchendisplays öffnen.
    <Fact>
    Public Sub SondertastenBelegeKundenanzeigeProgramm()
        ' A new file name per run, so the file's existence proves that this run started the
        ' program.
        Dim datei = Path.Combine(Path.GetTempPath(), "extern_" & Guid.NewGuid.ToString("N"))
        ' Clearing the level puts the special keys on the first visible slots.
        TastenLeeren()
        ArtikelTaste("1", "Cola")
        ArtikelTaste("", "Belege aus", "Interne Belege ausschalten")
        ArtikelTaste("", "Belege ein", "Interne Belege einschalten")
        ArtikelTaste("", "LCD", "Zwischensumme (LCD)")
        ' The value holds the program path with its parameter in square brackets, here a touch on
        ' the file above.
        ArtikelTaste("/usr/bin/touch[" & datei & "]", "Programm", "Externe Software starten")
        Dim e = Kasse.Einstellungen
        Dim belegdruck As New List(Of Boolean), anzeige = "", geoeffnet As New List(Of String)
        e.KundenDisplayAktiv = True : e.KundenDisplayArt = 4
        Try
            Anmelden()
            ImTisch(83, Sub(f)
                            Taste(f, "Cola")
                            ' The setting is recorded right after each key. The assert expects
                            ' False after "Belege aus" and True after "Belege ein".
                            Taste(f, "Belege aus") : belegdruck.Add(e.Belegdruck)
                            Taste(f, "Belege ein") : belegdruck.Add(e.Belegdruck)
                            Taste(f, "LCD")
                            ' Both lines of the virtual display are joined with "|". The assert
                            ' expects the padded subtotal text and EUR 3,50 for the one Cola.
                            anzeige = QuavoTra.My.MyProject.Forms.FRM_VirtuelleKundenanzeige.Label_Zeile1.Text & "|" & QuavoTra.My.MyProject.Forms.FRM_VirtuelleKundenanzeige.Label_Zeile2.Text
                            Taste(f, "Programm")
                            ' Turns receipt printing off again for the rest of this opening.
                            Taste(f, "Belege aus")
                            Taste(f, "Alle Funktionen")
                            Schliesse("frm_Ferndisplay", geoeffnet)
                            Taste(f, "Ferndisplay Abruf")
                            Taste(f, "FERTIG")
                        End Sub)
        Finally
            e.KundenDisplayAktiv = False : e.KundenDisplayArt = 0 : e.Belegdruck = False
            QuavoTra.My.MyProject.Forms.FRM_VirtuelleKundenanzeige.Hide()
            ' The special keys are removed again so they take no visible slots in other tests.
            TastenLeeren()
        End Try
        Assert.Equal({False, True}, belegdruck)
        Assert.Equal("Zwischensumme       |EUR             3,50", anzeige)
        ' The program runs in its own process, so the file appears only some time after the key
        ' press; the test waits for it.
        Assert.True(Dialoge.WarteBis(Function() File.Exists(datei)))
        File.Delete(datei)
        Assert.Equal({"frm_Ferndisplay"}, geoeffnet)
    End Sub

    ' Fiskalmodul: ein Klick auf sein Symbol zeigt die Daten der TSE, "Kontrollbeleg" schaltet in Deutschland den QR-Druck
    ' auf den Rechnungen ein.
    <Fact>
    Public Sub FiskalmodulUndKontrollbelegDE()
        Anmelden()
        Dim e = Kasse.Einstellungen
        ' The four old settings are kept as Objects in one array and cast back in the Finally
        ' block.
        Dim alt = {e.EFSTA_Land, e.EFSTAD_KassennummerTL, e.EFSTAD_KassennummerTT, e.EFSTAD_DruckeQR}
        e.EFSTA_Land = 2 : e.EFSTAD_KassennummerTL = "TL1" : e.EFSTAD_KassennummerTT = "TT2" : e.EFSTAD_DruckeQR = False
        Try
            ' A PictureBox click is raised through its protected OnClick.
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Haupt.PictureBox_Fiskalmodul, {EventArgs.Empty})
            Assert.True(Haupt.Panel_Fiscal.Visible)
            Assert.Equal("Technische Sicherheitseinrichtung (TSE)", Haupt.Label_FiscalTitel.Text)
            ' The ID line joins the two numbers with "/", so TL1 and TT2 give "TL1/TT2".
            Assert.Equal("Kassen-ID: TL1/TT2", Haupt.Label_Fiscalzeile1.Text)
            Haupt.Button_Kontrollbeleg.PerformClick()
            Assert.True(e.EFSTAD_DruckeQR)
            Haupt.Button_FiscalSchliessen.PerformClick()
            Assert.False(Haupt.Panel_Fiscal.Visible)
        Finally
            e.EFSTA_Land = CInt(alt(0)) : e.EFSTAD_KassennummerTL = CStr(alt(1)) : e.EFSTAD_KassennummerTT = CStr(alt(2)) : e.EFSTAD_DruckeQR = CBool(alt(3))
        End Try
    End Sub

    ' Vorschau im Tasteneditor: die Buchungsmaske ohne Tisch mit den gespeicherten Tasten; eine Sondertaste schließt sie.
    <Fact>
    Public Sub TastenvorschauAusDemEditor()
        ArtikelTaste("1", "Cola")
        Dim tasten As String() = Nothing
        ' The editor runs modally, so all steps are registered in advance. Its handler registers
        ' the preview handler first, then presses Vorschau, then closes the editor, which ends
        ' ShowDialog.
        Dialoge.Beantworte("frm_FlexXTasten", Sub(t)
                                                  Dialoge.Beantworte("frm_buchen", Sub(f)
                                                                                       tasten = Alle(f).OfType(Of Button).Where(Function(b) b.Visible).Select(Function(b) b.Text).ToArray()
                                                                                       Taste(f, "FERTIG")
                                                                                       ' If FERTIG did not close the preview, tasten is
                                                                                       ' cleared so the assert fails, and the preview is
                                                                                       ' closed so the test ends.
                                                                                       If f.Visible Then tasten = Nothing : f.Close()
                                                                                   End Sub)
                                                  CType(t, frm_FlexXTasten).btn_vorschau.PerformClick()
                                                  t.Close()
                                              End Sub)
        QuavoTra.My.MyProject.Forms.frm_FlexXTasten.ShowDialog()
        Assert.Contains("Cola", tasten)
        ' No 0.bfpdat means the preview did not store anything under a table.
        Assert.False(File.Exists(Kasse.Daten & "Tische" & Path.DirectorySeparatorChar & "0.bfpdat"))
    End Sub

    ' Strichcodes mit Preis-, Gewichts- oder Mengenpräfix (13 Stellen: Präfix, Artikelnummer, Wert, Prüfziffer).
    <Fact>
    Public Sub StrichcodeMitPreisGewichtUndMenge()
        Kasse.Starte()
        Dim e = Kasse.Einstellungen
        Dim alt = {e.EANPreisPraefix, e.EANGewichtPraefix, e.EANMengePraefix}
        ' Three different prefixes, so each code has exactly one meaning. The old values are
        ' restored in the Finally block.
        e.EANPreisPraefix = "21" : e.EANGewichtPraefix = "22" : e.EANMengePraefix = "23"
        Try
            Anmelden()
            ImTisch(84, Sub(f)
                            ' Each code is typed like a scanner and ended with Enter, so each
                            ' books one row.
                            Tippe(f, "2100011012505")
                            Tippe(f, "2200012007505")
                            Tippe(f, "2300001000065")
                            Taste(f, "FERTIG")
                        End Sub)
        Finally
            e.EANPreisPraefix = alt(0) : e.EANGewichtPraefix = alt(1) : e.EANMengePraefix = alt(2)
        End Try
        Assert.Equal(12.5, Zahl("Protokoll.bfp", "SELECT Preis FROM Protokoll WHERE Tisch = 84 AND PLU = '11'"))
        Assert.Equal(0.75, Zahl("Protokoll.bfp", "SELECT Menge FROM Protokoll WHERE Tisch = 84 AND PLU = '12'"))
        Assert.Equal(6.0, Zahl("Protokoll.bfp", "SELECT Menge FROM Protokoll WHERE Tisch = 84 AND PLU = '1'"))
    End Sub
End Class
