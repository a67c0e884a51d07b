Imports System.Drawing
Imports QuavoTra

' Artikelstamm (frm_Artikelstamm, Backoffice → btn_Artikelstamm): die Regeln hinter den Eingabefeldern, Haken und Menüs.
' Jeder Test öffnet das Fenster wie das Backoffice und bedient es wie ein Benutzer (Text setzen, PerformClick; Click,
' GotFocus und LostFocus über OnXxx, Activated von Hand: Xvfb ohne Fenstermanager sendet es nicht). Neues Anlegen,
' Speichern und Löschen prüft BackofficeTests.Artikelstamm_neuer_Artikel_speichern_und_loeschen.
Public Class ArtikelstammTests
    Implements IDisposable

    ' Zwei Testartikel: 8871 ein Speisenartikel ohne Bondrucker, 8872 ein Modifikator; 8870..8874 räumt Dispose weg.
    Public Sub New()
        Kasse.Starte()
        LadeArtikelDatenbank(0, "")
        Dim frei = MaxArtikelAnzahlLoaded
        Artikelliste(frei) = New ArtikelStructure With {.Artikelnummer = "8871", .Artikelbezeichnung = "Testschnitzel", .Artikelgruppe = "Speisen", .Preis1 = 12, .Steuer1 = 10}
        Artikelliste(frei + 1) = New ArtikelStructure With {.Artikelnummer = "8872", .Artikelbezeichnung = "Testsauce", .Artikelgruppe = "Speisen", .Modifikator = True}
        AktualisiereArtikelInDatenbank(frei)
        AktualisiereArtikelInDatenbank(frei + 1)
        LadeArtikelDatenbank(0, "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each nr In {"8870", "8871", "8872", "8873", "8874"}
            LoescheArtikelAusDerDatenbank(nr)
        Next
        LadeArtikelDatenbank(0, "")
    End Sub

    ' Öffnet das Artikelstamm aus dem Backoffice (als Bediener mit Managerrecht) und bedient es hinter Dialoges Tick.
    Private Shared Sub ImArtikelstamm(aktion As Action(Of frm_Artikelstamm))
        Dim fehler As Exception = Nothing, gesehen = False
        Hinter("frm_Artikelstamm", Sub(f)
                                       gesehen = True
                                       Try
                                           Ereignis(f, "OnActivated")
                                           aktion(CType(f, frm_Artikelstamm))
                                       Catch ex As Exception
                                           fehler = ex
                                       End Try
                                       f.Close()
                                   End Sub)
        Dim bedienerVorher = BedienerIndex
        BedienerIndex = Array.FindIndex(Bediener, Function(b) b.ManagerRecht)
        ' jedes Mal ein frisches Fenster (wie nach Load/Activated beim erneuten Öffnen unter Windows)
        QuavoTra.My.MyProject.Forms.frm_Artikelstamm = Nothing
        Dim bo = QuavoTra.My.MyProject.Forms.frm_backoffice
        bo.Show()
        Try
            bo.btn_Artikelstamm.PerformClick()
        Finally
            bo.Close()
            BedienerIndex = bedienerVorher
        End Try
        If fehler IsNot Nothing Then Throw New Exception(fehler.ToString)
        Assert.True(gesehen, "frm_Artikelstamm wurde nicht geöffnet")
    End Sub

    ' Bedient das nächste modale Fenster dieses Namens hinter Dialoges Tick (dort tickt der Zeitgeber unter Mono nicht
    ' wieder, Meldungen der Bedienung blieben sonst offen).
    Private Shared Sub Hinter(fenster As String, aktion As Action(Of Form))
        Dialoge.Beantworte(fenster, Sub(f) f.BeginInvoke(New MethodInvoker(Sub() aktion(f))))
    End Sub

    Private Shared Sub Ereignis(c As Control, methode As String)
        c.GetType().GetMethod(methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Sub Waehle(a As frm_Artikelstamm, nr As String)
        a.listview_Artikel.SelectedItems.Clear()
        a.listview_Artikel.Items.Cast(Of ListViewItem).First(Function(z) z.SubItems(1).Text = nr).Selected = True
    End Sub

    Private Shared Function Feld(nr As String, spalte As String) As Object
        Return Kasse.Abfrage("Artikel.bfp", "SELECT " & spalte & " FROM Artikel WHERE Artikelnummer=?", nr)
    End Function

    ' Spanne = Nettopreis (Preis 1 ohne Steuer) - EK, in Prozent des EK; sie folgt EK, Preis 1 und Steuersatz.
    <Fact>
    Public Sub Spanne_folgt_EK_Preis_und_Steuer()
        ImArtikelstamm(
            Sub(a)
                Waehle(a, "8871")
                Assert.False(a.TextBox_spanne.Visible)
                a.TextBox_EK.Text = "5"
                Assert.True(a.TextBox_spanne.Visible)
                Assert.Equal("Spanne: 5,91 (118%)", a.TextBox_spanne.Text)
                Assert.Equal(Color.YellowGreen, a.TextBox_spanne.BackColor)
                a.TextBox_Preis1.Text = "6,6"
                Assert.Equal("Spanne: 1,00 (20%)", a.TextBox_spanne.Text)
                Assert.Equal(Color.White, a.TextBox_spanne.BackColor)
                a.ComboBox_Steuer1.SelectedItem = "20,00"
                Assert.Equal("Spanne: 0,50 (10%)", a.TextBox_spanne.Text)
                a.TextBox_EK.Text = "6"
                Assert.Equal("Spanne: -0,50 (-8%)", a.TextBox_spanne.Text)
                Assert.Equal(Color.OrangeRed, a.TextBox_spanne.BackColor)
            End Sub)
    End Sub

    ' Nummer +/- und Duplizieren suchen die nächste freie Nummer (nur für noch nicht gespeicherte Artikel);
    ' eine vergebene Nummer wird rot markiert und beim Verlassen des Felds abgelehnt.
    <Fact>
    Public Sub Artikelnummer_plus_minus_duplizieren_und_vergebene_abgelehnt()
        ImArtikelstamm(
            Sub(a)
                Waehle(a, "8871")
                Ereignis(a.PictureBox_ArtNrPlus, "OnClick")
                Assert.Equal("8871", a.TextBox_Artikelnummer.Text)
                Ereignis(a.PictureBox_ArtNrDuplizieren, "OnClick")
                Assert.True(a.TextBox_Artikelnummer.Enabled)
                Assert.Equal("8873", a.TextBox_Artikelnummer.Text)
                Assert.Equal("Testschnitzel", a.TextBox_Artikelbezeichnung.Text)
                Ereignis(a.PictureBox_ArtNrPlus, "OnClick")
                Assert.Equal("8874", a.TextBox_Artikelnummer.Text)
                Ereignis(a.PictureBox_ArtNrMinus, "OnClick")
                Ereignis(a.PictureBox_ArtNrMinus, "OnClick")
                Assert.Equal("8870", a.TextBox_Artikelnummer.Text)
                ' erst ablehnen lassen, dann prüfen: eine vergebene Nummer im Feld brächte beim Schließen eine Meldung
                a.TextBox_Artikelnummer.Text = "8871"
                Dim markiert = a.TextBox_Artikelnummer.BackColor
                Ereignis(a.TextBox_Artikelnummer, "OnLostFocus")
                Assert.Equal("", a.TextBox_Artikelnummer.Text)
                Assert.Equal(Color.OrangeRed, markiert)
                Assert.Contains("Die Artikelnummer 8871 ist bereits vergeben!", Dialoge.Meldungen)
                a.TextBox_Artikelnummer.Text = "8873"
                a.btn_speichern.PerformClick()
            End Sub)
        Assert.Equal("Testschnitzel", Feld("8873", "Artikelbezeichnung"))
        Assert.Equal(12.0, CDbl(Feld("8871", "Preis1")))
    End Sub

    ' Gutschein: Artikelgruppe Gutschein mit 0 % Steuer; "freier Preis" und "kein Rabatt" schließen einander aus.
    <Fact>
    Public Sub Gutschein_und_freier_Preis_setzen_abhaengige_Felder()
        ImArtikelstamm(
            Sub(a)
                Waehle(a, "8871")
                Ereignis(a.CheckBox_Gutschein, "OnClick")
                Assert.True(a.CheckBox_Gutschein.Checked)
                Assert.Equal("Gutschein", a.ComboBox_Artikelgruppe.Text)
                Assert.Equal("0,00", a.ComboBox_Steuer1.Text)
                a.CheckBox_KeinRabatt.Checked = True
                Ereignis(a.CheckBox_VariablerVerkaufspreis, "OnClick")
                Assert.True(a.CheckBox_VariablerVerkaufspreis.Checked)
                Assert.False(a.CheckBox_KeinRabatt.Checked)
                Ereignis(a.CheckBox_KeinRabatt, "OnClick")
                Assert.False(a.CheckBox_VariablerVerkaufspreis.Checked)
                Ereignis(a.CheckBox_Waagenartikel, "OnClick")
            End Sub)
        ' die Artikelart (hier Waagenartikel) wird sofort gespeichert, mit den Feldern davor
        Assert.True(CBool(Feld("8871", "Waagenartikel")))
        Assert.Equal("Gutschein", Feld("8871", "Artikelgruppe"))
    End Sub

    ' Ein Artikel ohne Bondrucker übernimmt beim Gruppenwechsel den der Gruppe, ein eigener bleibt;
    ' "2. Bondrucker für alle" schreibt ihn nach Rückfrage in jeden Artikel.
    <Fact>
    Public Sub Bondrucker_aus_Artikelgruppe_und_zweiter_Bondrucker_fuer_alle()
        Dim g = Array.FindIndex(Artikelgruppen, Function(x) x.Name = "Getränke")
        Dim gruppeVorher = Artikelgruppen(g).Bondrucker
        Dim vorher = Enumerable.Range(1, MaxArtikelAnzahlLoaded - 1).Select(Function(k) Artikelliste(k)).ToList()
        Artikelgruppen(g).Bondrucker = "Schank Test"
        Try
            ImArtikelstamm(
                Sub(a)
                    Waehle(a, "8871")
                    a.ComboBox_Artikelgruppe.SelectedItem = "Getränke"
                    Assert.Equal("Schank Test", a.ComboBox_Bondrucker1.Text)
                    a.ComboBox_Bondrucker1.Text = "Küche Test"
                    a.ComboBox_Artikelgruppe.SelectedItem = "Speisen"
                    Assert.Equal("Küche Test", a.ComboBox_Bondrucker1.Text)
                    a.ComboBox_Bondrucker2.Text = "Bar Test"
                    ' Ja auf die Rückfrage (bliebe die Antwort übrig, schlösse sie die nächste Meldung mit OK)
                    Dialoge.Beantworte("FRM_Messagebox", Sub(m)
                                                             Dim mb = CType(m, FRM_Messagebox)
                                                             Call If(mb.Button_Yes.Visible, mb.Button_Yes, mb.Button_OK).PerformClick()
                                                         End Sub)
                    a.btn_Druckerzuweisung2.PerformClick()
                    Assert.Equal("8871", a.TextBox_Artikelnummer.Text)
                End Sub)
            Assert.Equal(Kasse.Abfrage("Artikel.bfp", "SELECT COUNT(*) FROM Artikel"), Kasse.Abfrage("Artikel.bfp", "SELECT COUNT(*) FROM Artikel WHERE Bondrucker2=?", "Bar Test"))
            Assert.Equal("Küche Test", Feld("8871", "Bondrucker1"))
        Finally
            Artikelgruppen(g).Bondrucker = gruppeVorher
            For Each v In vorher
                Kasse.Abfrage("Artikel.bfp", "UPDATE Artikel SET Bondrucker2=? WHERE Artikelnummer=?", v.Bondrucker2 & "", v.Artikelnummer)
            Next
        End Try
    End Sub

    ' Allergene und optionale Folgeartikel (Modifikatoren) werden durch Antippen in der Liste hinzugefügt oder
    ' entfernt; "keine" schließt die anderen Allergene aus. Ein neuer Modifikator erscheint sofort in der Liste.
    <Fact>
    Public Sub Allergene_und_Modifikatoren_umschalten()
        ImArtikelstamm(
            Sub(a)
                Waehle(a, "8871")
                Ereignis(a.TextBox_Allergene, "OnGotFocus")
                Assert.True(a.Panel_Alergene.Visible)
                Dim tippe = Sub(l As ListView, text As String) l.Items.Cast(Of ListViewItem).First(Function(z) z.Text = text).Selected = True
                For Each al In {"Ei", "Soja", "Senf", "Soja"}
                    tippe(a.ListView_Allergene, al)
                Next
                Assert.Equal("Ei, Senf", a.TextBox_Allergene.Text)
                tippe(a.ListView_Allergene, "keine")
                Assert.Equal("keine", a.TextBox_Allergene.Text)
                tippe(a.ListView_Allergene, "Fisch")
                Assert.Equal("Fisch", a.TextBox_Allergene.Text)
                a.btn_AllergeneSchliessen.PerformClick()
                Assert.False(a.Panel_Alergene.Visible)
                Ereignis(a.Button_AllergeneAendern, "OnClick")
                Assert.True(a.Panel_Alergene.Visible)
                a.TextBox_Allergene.Text = "Fisch,, Senf ,"
                Ereignis(a.TextBox_Allergene, "OnLostFocus")
                Assert.Equal("Fisch, Senf", a.TextBox_Allergene.Text)

                Ereignis(a.TextBox_FolgeartikelOpt, "OnGotFocus")
                Assert.True(a.Panel_Modifikatoren.Visible)
                For i = 1 To 3
                    tippe(a.ListView_Modifikatoren, "8872")
                    Assert.Equal(If(i = 2, "", "8872"), a.TextBox_FolgeartikelOpt.Text)
                Next
                Ereignis(a.CheckBox_Modifikator, "OnClick")
                Assert.Contains(a.ListView_Modifikatoren.Items.Cast(Of ListViewItem), Function(z) z.Text = "8871")
                a.Button2.PerformClick()
                Assert.False(a.Panel_Modifikatoren.Visible)
                a.btn_speichern.PerformClick()
            End Sub)
        Assert.Equal("Fisch, Senf", Feld("8871", "AllergeneInfo"))
        Assert.Equal("8872", Feld("8871", "FolgeartikelOpt"))
        Assert.True(CBool(Feld("8871", "Modifikator")))
    End Sub

    ' Fixe Folgeartikel behalten beim Verlassen nur vorhandene Artikel; Lieferant und Gebinde verlieren Sonderzeichen.
    <Fact>
    Public Sub Folgeartikel_Lieferant_und_Gebinde_werden_bereinigt()
        ImArtikelstamm(
            Sub(a)
                Waehle(a, "8871")
                a.TextBox_Folgeartikel.Text = "8872,,99999,' 1,"
                Ereignis(a.TextBox_Folgeartikel, "OnLostFocus")
                Assert.Equal("8872,1", a.TextBox_Folgeartikel.Text)
                a.ComboBox_Lieferant.Text = "Brau'erei #1"
                Ereignis(a.ComboBox_Lieferant, "OnLostFocus")
                a.ComboBox_Gebinde.Text = "Kiste|24"
                Ereignis(a.ComboBox_Gebinde, "OnLostFocus")
                a.btn_speichern.PerformClick()
            End Sub)
        Assert.Equal("8872,1", Feld("8871", "Folgeartikel"))
        Assert.Equal("Brauerei 1", Feld("8871", "Lieferant"))
        Assert.Equal("Kiste24", Feld("8871", "Gebinde"))
    End Sub

    ' Aktualisieren speichert und bleibt beim Artikel; Listendruck (Ansicht und komplett), Export und Etikett
    ' schreiben ihre Ausgabe (Liste.pdf im PDF-Ordner, die CSV-Datei, die Etikettenvorschau in VPE_Ausgabe).
    <Fact>
    Public Sub Aktualisieren_Listen_Export_und_Etiketten()
        Dim liste = Path.Combine(Kasse.Daten, "PDF", "Liste.pdf")
        Dim csv = Path.Combine(Kasse.Daten, "Temp", "Artikel_" & Guid.NewGuid.ToString("N") & ".csv")
        Dim latin1 = System.Text.Encoding.GetEncoding(28591)
        Dim etikett = "", komplett = False
        Dim druckerVorher = Kasse.Einstellungen.Etikettendrucker
        Try
            ImArtikelstamm(
                Sub(a)
                    ' ein neuer Artikel (Kopie 8873): nach dem Speichern steht er in der Liste weiter vorne
                    Waehle(a, "8872")
                    Ereignis(a.PictureBox_ArtNrDuplizieren, "OnClick")
                    a.TextBox_Artikelbezeichnung.Text = "Testsauce scharf"
                    a.Button_Aktualisieren.PerformClick()
                    Assert.Equal("8873", a.TextBox_Artikelnummer.Text)
                    Assert.Equal("8873", a.listview_Artikel.SelectedItems(0).SubItems(1).Text)
                    Assert.Equal("Testsauce scharf", Feld("8873", "Artikelbezeichnung"))

                    File.Delete(liste)
                    a.ToolStripMenuItem16.PerformClick()
                    Assert.Contains("(Testsauce scharf)", File.ReadAllText(liste, latin1))

                    File.Delete(liste)
                    Hinter("frm_Artikelliste", Sub(l)
                                                   CType(l, frm_Artikelliste).btn_drucken.PerformClick()
                                                   komplett = File.ReadAllText(liste, latin1).Contains("(Testsauce scharf)")
                                                   l.Close()
                                               End Sub)
                    a.ArtikellisteKomplettDruckenToolStripMenuItem.PerformClick()
                    Assert.True(komplett)

                    ' der Speichern-Dialog von Mono (CommonDialog+DialogForm): Dateiname eintragen, "Save"
                    Dialoge.Beantworte("DialogForm", Sub(d)
                                                         d.Controls.OfType(Of ComboBox).First(Function(c) c.Text.EndsWith(".csv")).Text = csv
                                                         d.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                                                     End Sub)
                    a.ArtikellisteKomplettExportierenToolStripMenuItem1.PerformClick()
                    Assert.Contains("Testsauce scharf", File.ReadAllText(csv))

                    Hinter("frm_Artikeletiketten", Sub(e)
                                                       Dim et = CType(e, frm_Artikeletiketten)
                                                       et.ComboBox_formulartyp.Text = "Etikettenformular 1"
                                                       et.ComboBox_drucker.Text = "Etikettendrucker Test"
                                                       etikett = File.ReadAllText(Path.Combine(Path.GetTempPath, "VPE_Ausgabe", "Etikette.pdf"), latin1)
                                                       e.Close()
                                                   End Sub)
                    a.EtikettenDruckenToolStripMenuItem.PerformClick()
                End Sub)
            Assert.Contains("([Barcode Code128: 8873])", etikett)
            Assert.Contains("(Testsauce scharf)", etikett)
        Finally
            Kasse.Einstellungen.Etikettendrucker = druckerVorher
        End Try
    End Sub

    ' Die Menüknöpfe zeigen ihren Bereich (Lager und Gastroshop speichern vorher den Artikel); der Shop-Text verliert
    ' Sonderzeichen, behält seine Zeilen und zeigt die noch freien Zeichen.
    <Fact>
    Public Sub Menue_Bereiche_und_Shoptext()
        ImArtikelstamm(
            Sub(a)
                Waehle(a, "8871")
                a.TextBox_Preis1.Text = "13"
                a.Button_MenueLager.PerformClick()
                Assert.True(a.Panel_Lager.Visible)
                Assert.False(a.Panel_Preise.Visible)
                Assert.Equal(13.0, CDbl(Feld("8871", "Preis1")))
                a.Button_MenueGastroshop.PerformClick()
                Assert.True(a.Panel_Gastroshop.Visible)
                a.TextBox_Webtext.Text = "Mit ""Pommes""" & vbCrLf & "und|Salat"
                Ereignis(a.TextBox_Webtext, "OnLostFocus")
                Assert.Equal("Mit Pommes" & vbCrLf & "undSalat", a.TextBox_Webtext.Text)
                Assert.EndsWith("(" & (a.TextBox_Webtext.MaxLength - 20) & " Zeichen)", a.Label31.Text)
                a.Button_MenueSonstiges.PerformClick()
                Assert.True(a.Panel_Sonstiges.Visible)
                a.Button_MenuePreise.PerformClick()
                Assert.True(a.Panel_Preise.Visible)
                Assert.False(a.Panel_Sonstiges.Visible)
            End Sub)
    End Sub

    ' "Bild ändern" über dem Platzhalterbild (Gastroshop): die im Öffnen-Dialog gewählte JPEG-Datei wird als
    ' Produktfotos/<Artikelnummer>.jpg gespeichert und gezeigt, ohne Fehler beim Neuzeichnen hinter dem Dialog
    ' (ohne Handler zeigte Mono dafür sein Fehlerfenster, und der Test hinge).
    <Fact>
    Public Sub Bild_aendern_speichert_Produktfoto()
        Dim bild = Path.Combine(Kasse.Daten, "Temp", "Testfoto.jpg")
        Dim foto = Path.Combine(Kasse.Daten, "Produktfotos", "8871.jpg")
        Using b As New Bitmap(40, 30)
            b.Save(bild, Imaging.ImageFormat.Jpeg)
        End Using
        Dim fehler As Exception = Nothing
        Dim merke As Threading.ThreadExceptionEventHandler = Sub(s, e) fehler = If(fehler, e.Exception)
        AddHandler Application.ThreadException, merke
        Try
            ImArtikelstamm(
                Sub(a)
                    Waehle(a, "8871")
                    a.Button_MenueGastroshop.PerformClick()
                    Assert.NotNull(a.PictureBox_Produktfoto.Image)
                    Dialoge.Beantworte("DialogForm", Sub(d)
                                                         d.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = bild
                                                         CType(d.AcceptButton, Button).PerformClick()
                                                     End Sub)
                    a.btn_bildaendern.PerformClick()
                    Assert.Equal(40, a.PictureBox_Produktfoto.Image.Width)
                End Sub)
        Finally
            RemoveHandler Application.ThreadException, merke
        End Try
        Assert.True(fehler Is Nothing, fehler?.ToString)
        Assert.True(File.Exists(foto))
        File.Delete(foto)
    End Sub

    ' Preisplanung: der Artikel wird vor dem Öffnen gespeichert (der geplante Preis 4 zählt), danach neu geladen,
    ' ohne die alten Felder über den übernommenen Preis zu schreiben.
    <Fact>
    Public Sub Preisplanung_uebernimmt_geplanten_Preis_des_Artikels()
        ImArtikelstamm(
            Sub(a)
                Waehle(a, "8871")
                a.TextBox_Preis4.Text = "9,9"
                a.ComboBox_Steuer4.Text = "10,00"
                Hinter("frm_Preisplanung", Sub(p)
                                               Dialoge.Klicke("Button_Yes")
                                               CType(p, frm_Preisplanung).Button_NormalpreisKopieren.PerformClick()
                                               p.Close()
                                           End Sub)
                Ereignis(a.PictureBox_PreisPlanung, "OnClick")
                Assert.Equal("9,900", a.TextBox_Preis1.Text)
            End Sub)
        Assert.Equal(9.9, CDbl(Feld("8871", "Preis1")))
    End Sub
End Class
