Imports System.Net
Imports System.Text
Imports System.Threading
Imports QuavoTra

' Fiskaleinstellungen (EFSTA Österreich / TSE Deutschland) aus dem Backoffice, die ELSTER Meldung, und die Fenster der
' Lizenzmodul-Suche beim Start (PruefeDongle, wie Sub main sie aufruft): die Prüfung bleibt dabei in Kraft.
Public Class FormulareTests

    Private Shared ReadOnly EfstaNamen As String() = {"EFSTA_active", "EFSTA_Land", "EFSTA_IP", "EFSTA_Port", "EFSTA_Kassennummer",
        "EFSTA_QRCode", "EFSTAD_KassennummerTL", "EFSTAD_KassennummerTT", "EFSTAD_CompactBon", "EFSTA_StatusFensterAnzeigen"}

    ' Bedient das Backoffice wie BackofficeTests.ImBackoffice; vorher gelten die Einstellungen (Paare Name, Wert), danach
    ' die EFSTA-Einstellungen wieder wie vorher, auch in der gespeicherten Datei.
    Private Shared Sub ImBackoffice(klick As Action(Of frm_backoffice), fenster As String, aktion As Action(Of Form), ParamArray paare() As Object)
        Kasse.Starte()
        Dim alt = EfstaNamen.Select(Function(n) Kasse.Einstellungen(n)).ToArray()
        For i = 0 To paare.Length - 1 Step 2
            Kasse.Einstellungen(CStr(paare(i))) = paare(i + 1)
        Next
        Try
            BackofficeTests.ImBackoffice(klick, fenster, aktion)
        Finally
            For i = 0 To EfstaNamen.Length - 1
                Kasse.Einstellungen(EfstaNamen(i)) = alt(i)
            Next
            Kasse.Einstellungen.Save()
        End Try
    End Sub

    ' Der EFSTA-Ersatz auf 127.0.0.3:5618 (eine eigene Adresse, neben dem der Zahlungstests auf 127.0.0.1): antwortet
    ' auf /control/tse mit den TSE-Angaben.
    Private Shared Function TseDienst() As HttpListener
        Return KasseZahlungTests.EfrDienst(New List(Of String), Function(a) "<tseA><tse><Serial>TSE-4711</Serial><Expiry>2030-06-30</Expiry></tse></tseA>", "127.0.0.3")
    End Function

    ' Österreich: Adresse und Kassen-ID eintragen; "Prüfen" fragt das Register unter der eingetragenen Adresse (hier
    ' nicht erreichbar: Meldung, NOEFSTA); "Speichern" legt die Einstellungen ab und wählt mit dem Einschalten das Land.
    <Fact>
    Public Sub EfstaAT_PruefenOhneRegisterUndSpeichern()
        ImBackoffice(Sub(bo) bo.EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem.PerformClick(), "frm_EFSTAKonfig",
                     Sub(f)
                         Dim k = CType(f, frm_EFSTAKonfig)
                         Assert.Equal("127.0.0.9", k.TextBox_IP.Text)
                         k.TextBox_IP.Text = " 127.0.0.2 "
                         k.TextBox_Kassennummer.Text = "K7"
                         k.CheckBox_aktiv.Checked = True
                         k.CheckBox_QRCode.Checked = True
                         Dialoge.Meldungen.Clear()
                         k.btn_testen.PerformClick()
                         Assert.Equal("NOEFSTA", k.TextBox_Ausgabe.Text)
                         Assert.True(Dialoge.WarteBis(Function() Dialoge.Meldungen.Any(Function(m) m.Contains("IP '127.0.0.2' nicht erreicht"))))
                         k.btn_speichern.PerformClick()
                         Assert.False(k.Visible)
                         Assert.Equal("127.0.0.2", Kasse.Einstellungen.EFSTA_IP)
                         Assert.Equal("K7", Kasse.Einstellungen.EFSTA_Kassennummer)
                         Assert.True(Kasse.Einstellungen.EFSTA_active)
                         Assert.True(Kasse.Einstellungen.EFSTA_QRCode)
                         Assert.Equal(0, Kasse.Einstellungen.EFSTA_Land)
                     End Sub, "EFSTA_active", False, "EFSTA_Land", 2, "EFSTA_IP", "127.0.0.9")
    End Sub

    ' Deutschland: Adresse und Kassen-ID (TL/TT) eintragen; "TSE Status" zeigt die Antwort des Webservice unter der
    ' eingetragenen Adresse; "Speichern" legt die Einstellungen ab, Einschalten wählt Land 2.
    <Fact>
    Public Sub TseDE_StatusAbfragenUndSpeichern()
        Using dienst = TseDienst()
            ImBackoffice(Sub(bo) bo.TSEModulUndEFSTAKonfigurierenDToolStripMenuItem.PerformClick(), "frm_EFSTAKonfigD",
                         Sub(f)
                             Dim k = CType(f, frm_EFSTAKonfigD)
                             k.TextBox_IP.Text = "127.0.0.3"
                             k.TextBox_TL.Text = "K1"
                             k.TextBox_TT.Text = "T2"
                             k.CheckBox_aktiv.Checked = True
                             k.CheckBox_CompactBon.Checked = True
                             k.btn_testen.PerformClick()
                             Assert.Contains("<Serial>TSE-4711</Serial>", k.TextBox_Ausgabe.Text)
                             k.btn_speichern.PerformClick()
                             Assert.False(k.Visible)
                             Assert.Equal("127.0.0.3", Kasse.Einstellungen.EFSTA_IP)
                             Assert.Equal("K1", Kasse.Einstellungen.EFSTAD_KassennummerTL)
                             Assert.Equal("T2", Kasse.Einstellungen.EFSTAD_KassennummerTT)
                             Assert.True(Kasse.Einstellungen.EFSTAD_CompactBon)
                             Assert.True(Kasse.Einstellungen.EFSTA_active)
                             Assert.Equal(2, Kasse.Einstellungen.EFSTA_Land)
                         End Sub, "EFSTA_active", False, "EFSTA_Land", 0)
        End Using
    End Sub

    ' ELSTER Meldung (Backoffice, nur mit aktiver deutscher TSE): die Angaben des Betriebs, die Kassen-ID und die
    ' TSE-Angaben aus dem Webservice landen als Textdatei im Datenordner und werden angezeigt.
    <Fact>
    Public Sub ElsterMeldung_MitTseAngabenImDatenordner()
        Kasse.Starte()
        Dim datei = Kasse.Daten & "ELSTER_Meldung_K1_T3.txt"
        Dialoge.Meldungen.Clear()
        Using dienst = TseDienst()
            ImBackoffice(Sub(bo)
                             Assert.True(bo.DEELSTERMeldungToolStripMenuItem.Enabled)
                             bo.DEELSTERMeldungToolStripMenuItem.PerformClick()
                         End Sub, Nothing, Nothing, "EFSTA_active", True, "EFSTA_Land", 2, "EFSTA_IP", "127.0.0.3",
                         "EFSTAD_KassennummerTL", "K1", "EFSTAD_KassennummerTT", "T3")
        End Using
        Dim meldung = File.ReadAllText(datei)
        Assert.Contains("Beispiel Kassensysteme GmbH", meldung)
        Assert.Contains("Kassen-ID: K1_T3", meldung)
        Assert.Contains("TSE Seriennummer: TSE-4711", meldung)
        Assert.Contains("TSE Zertifikat gültig bis: 2030-06-30", meldung)
        Assert.True(Dialoge.WarteBis(Function() Dialoge.Meldungen.Any(Function(m) m.Contains("Gespeichert unter: " & datei))))
    End Sub

    ' Beim Start (noch kein Hauptfenster sichtbar; ein anderer Test kann eines offen gelassen haben) zeigt die Suche
    ' nach dem Lizenzmodul frm_DongleAbfrage mit ihrem Stand und schließt es wieder; ohne Lizenzmodul bleibt es beim
    ' Demomodus. Die Seriennummer hat eine gültige Prüfsumme (54321 Mod 12000 = 6321).
    <Fact>
    Public Sub DongleSuche_ZeigtFortschrittUndBleibtDemo()
        Kasse.Starte()
        Dim vorher = Programmseriennummer.Seriennummer
        Dim f = QuavoTra.My.MyProject.Forms
        Dim offen = New Form() {f.frm_hauptform, f.frm_HandelHauptschirm, f.frm_PDAUeberwachung, f.frm_kassenbuch, f.frm_Ferndisplay}.Where(Function(x) x.Visible).ToList
        offen.ForEach(Sub(x) x.Hide())
        Dim texte As New List(Of String)
        Dialoge.Beantworte("frm_DongleAbfrage", Sub(d) texte.Add(CType(d, frm_DongleAbfrage).lbl_ausgabe.Text))
        Try
            Programmseriennummer.Seriennummer = "12000-00054321-21"
            Assert.True(PruefeDongle())
        Finally
            Programmseriennummer.Seriennummer = vorher
            offen.ForEach(Sub(x) x.Show())
        End Try
        Assert.Equal({"Suche USB Lizenzmodul ..."}, texte)
        Assert.False(Application.OpenForms.OfType(Of frm_DongleAbfrage).Any(Function(d) d.Visible))
        Assert.Equal("Demoversion", Programmseriennummer.ZusatzinfoUeberLizenz)
    End Sub
End Class
