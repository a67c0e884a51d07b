' Builds a sales report for one article group from a password-protected Jet sales database, shows
' it in an embedded VPE preview, and lets the user print it, save it as PDF or mail it. Load fills
' the operator, printer, database, day-closing and group lists. Picking a day closing copies its
' start and end into the two date pickers, while leaving a picker clears that choice.
' GeneriereArtikelgruppenbericht reads the matching rows into the shared Umsatzauswertung array,
' sums totals and a per-rate tax breakdown in SteuersatzSammlung, merges identical articles and
' writes everything into the form's single Report control. The print, PDF and mail handlers only
' act on a document that generation has left open. Option Compare Text makes every string = and <>
' in this file case-insensitive, including the article merge and the "add printer ..." check.
Option Compare Text
Imports Bytescout.BarCode
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.OleDb
Imports IDEALSoftware.VpeProfessional
Imports System.Math
Public Class frm_Artikelgruppenbericht

    ''' <summary>
    ''' One preview control per form instance, reused on every run; generation closes and reopens
    ''' its document instead of creating a new control, and the print, PDF and mail buttons read
    ''' whatever document it currently holds.
    ''' </summary>
    Private Report As VpeControl = New VpeControl()

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Close()
    End Sub

    ''' <summary>
    ''' Fills the list boxes before any report can be built. The day-closing list is always read
    ''' from Umsaetze.bfp here, even if another database is chosen later through the archive menu.
    ''' </summary>
    Private Sub frm_Artikelgruppenbericht_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        mdl_AllgemeineFunktionen.BefuelleComboMitBediener(ComboBox_Mitarbeiter)      'Bedienerliste in das Kombyfeld ComboBox_Mitarbeiter einlesen
        mdl_AllgemeineFunktionen.BefuelleComboMitDruckern(ComboBox_drucker)          'Druckerliste in das Kombyfeld ComboBox_Drucker einlesen
        mdl_AllgemeineFunktionen.BefuelleComboMitUmsatzDatenbanken(ComboBox_Datenbank, False)
        ComboBox_Datenbank.Text = "Umsaetze.bfp"
        mdl_AllgemeineFunktionen.BefuelleComboMitTagesabschluessen(ComboBox_Tagab, "Umsaetze.bfp", False, False)
        mdl_AllgemeineFunktionen.BefuelleComboMitArtikelgruppen(ComboBox_Artikelgruppe)
        ComboBox_drucker.Text = My.Settings.TagAbDrucker                             'als Standard den letzten, ausgewählten Drucker voreinstellen

        ' Round-trips through a short date string to drop the time part, so the default range
        ' covers the whole current day from 00:00:00 to 23:59:59.
        DateTimePicker_von.Value = Date.Parse(Now.ToShortDateString & " 00:00:00")
        DateTimePicker_bis.Value = Date.Parse(Now.ToShortDateString & " 23:59:59")

    End Sub

    ''' <summary>
    ''' Takes the start and end time out of the selected day-closing entry. The text after the first
    ''' "| " must begin with two fixed-width 19-character timestamps such as "dd.MM.yyyy HH:mm:ss",
    ''' separated by exactly three characters: characters 1–19 are the start and 23–41 the end.
    ''' </summary>
    Private Sub ComboBox_Tagab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Tagab.SelectedIndexChanged
        Dim Vergleich1 As String = ComboBox_Tagab.Text
        ' InStr is 1-based, so keeping Length - Pos - 1 characters from the right drops everything
        ' up to and including the "| " separator.
        Dim PosBindestrich As Integer = InStr(Vergleich1, "| ", CompareMethod.Text)
        Vergleich1 = Strings.Right(Vergleich1, Vergleich1.Length - PosBindestrich - 1)
        DateTimePicker_von.Value = Date.Parse(Strings.Left(Vergleich1, 19))
        DateTimePicker_bis.Value = Date.Parse(Mid(Vergleich1, 23, 19))
    End Sub

    ''' <summary>
    ''' Produces the whole report in one pass. It locks the form, computes margins, opens a fresh
    ''' VPE document and writes the header. It then queries the sales rows, accumulates totals and
    ''' tax buckets, merges duplicate articles, and writes item lines, totals, the tax breakdown and
    ''' the footer before showing the preview. Vertical layout is tracked by hand in YPosition, with
    ''' manual page breaks.
    ''' </summary>
    Sub GeneriereArtikelgruppenbericht()
        Me.Cursor = Cursors.WaitCursor                                             'eine Sanduhr statt des üblichen Mauscursors anzeigen lassen während des Druckvorganges
        Me.Enabled = False                                                         'für die Benutzereingabe sperren

        ' Widens the chosen range by one second on each side before it goes into the inclusive
        ' BETWEEN filter, so a picker set to 00:00:00 starts the query at 23:59:59 of the day
        ' before.
        Dim DateFrom As Date = DateTimePicker_von.Value.AddSeconds(-1D)             'das Beginndatum vom Benutzereingabefeld in eine Variable übertragen
        Dim DateTo As Date = DateTimePicker_bis.Value.AddSeconds(1D)                'das Endedatum vom Benutzereingabefeld in eine Variable übertrage

        ' Layout defaults in the report's coordinate units: text starts at x 2 and separator lines
        ' end at x 19 unless the printer table below shifts them.
        Dim LinkerRandAbschnitt As Double = 2
        Dim RechterRand As Double = 19
        Dim YPosition As Double = 2

        ' Scans the 256-entry printer hardware table for the selected printer and adds that
        ' printer's report x-offset to both margins. For example, an offset of 0.5 moves the left
        ' edge to 2.5 and the right edge to 19.5. Only the first matching name is used; without a
        ' match the defaults stay.
        For i = 0 To 255                                                           'alle Druckerhardwaredaten durchlaufen
            If DruckerHardware(i).Druckername = ComboBox_drucker.Text Then
                LinkerRandAbschnitt = LinkerRandAbschnitt + DruckerHardware(i).XOffsetBerichte
                RechterRand = RechterRand + DruckerHardware(i).XOffsetBerichte
                Exit For
            End If
        Next                                                                       'Ende For i = 0 to 255

        ' Any document from a previous run is closed before the control is reconfigured, so each
        ' run starts from an empty document.
        If Report.IsOpen Then Report.CloseDoc()

        ' Places the preview inside the panel with a small inset; the 4-unit size reduction
        ' together with Left/Top = 1 keeps it within the panel's bounds.
        Panel_vorschau.Controls.Add(Report)                                         'Report in Frame (=Panel) von diesem Formular einfügen, 
        Report.Width = Panel_vorschau.Width - 4                                     ' sonst "verschwindet" es hinter dem anderen Panel
        Report.Height = Panel_vorschau.Height - 4
        Report.ExternalWindow = False                                               'internes Fenster
        Report.Left = 1
        Report.Top = 1
        Report.Rulers = False                                                       'kein Rand links und oben anzeigen
        Report.ToolBar = True                                                       'Symbolleiste anzeigen
        Report.tbClose = False                                                      'Symbolleiste "Dokument schließen" ausblenden
        Report.tbGrid = False                                                       'Raster-Funktion ausblenden
        Report.tbOpen = False                                                       'Symbolleiste "Datei öffnen" ausblenden
        Report.tbPrintSetup = True                                                  'Symbolleiste "Seiteneinrichtung" einblenden
        Report.tbPrint = False                                                      'Symbolleiste "Drucken" ausblenden
        Report.tbScale = True                                                       'Zoom-Symbolleiste einblenden
        Report.tbSave = True                                                        'Symbolleiste "Speichern unter" einblenden
        Report.tbMail = False                                                       'Symbolleiste "Email" ausblenden
        Report.tbHelp = False                                                       'Symbolleiste "Hilfe" ausblenden
        Report.tbNavigate = False                                                   'Symbolleiste "Navigation" ausblenden
        Report.tbAbout = False                                                      'Symbolleiste "Info" ausblenden
        Report.StatusBar = True                                                     'Statusleiste einblenden
        Report.PageScroller = True
        Report.GridVisible = False                                                  'Raster operativ nicht sichtbar
        Report.BorderStyle = BorderStyle.None                                       'Standard ist BorderStyle.FixedSingle
        Report.Text = "Artikelgruppenbericht_QuavoTra"                             'Dateiname der resultierenden PDF-Datei

        ' This guard only fires if the CloseDoc above did not leave the control closed. It logs
        ' the case, restores cursors and input, and abandons the run without opening a second
        ' document.
        If Report.IsOpen = True Then                                                'wenn durch zu schnelles Klicken hintereinander, ein weiteres Dokument geöffnet werden soll
            ErrorLog(" VPE Dokument noch offen Tagab (Doppelklick)", False)         ' weil dieses noch nicht geschlossen ist
            MsgBox("Debug-Info: zu schnell hintereinander, vpe dokument noch offen") 'dann momentane Operation abbrechen
            frm_belegsuche.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Exit Sub
        End If

        Report.OpenDoc()
        Report.SaveFileName = "Artikelgruppenbericht_QuavoTra.pdf"                                       'Dateiname des Reportes mit Extension .pdf
        Report.DevCopies = 1                                                        'Anzahl der Kopien
        YPosition = 1.5
        Report.PageFormat = PageFormat.A4                                          'Papiergröße einstellen A4
        Report.StatusText = "A4"
        ' The page size is left to the printer driver, and PerformAutoScale then fits the preview
        ' to the control.
        Report.PrintOptions = PrintOptions.NoAutoPageDims                         'PrintOption.NoAutoPageDims bestimmt, dass für den Druck vom Betriebssystem formatiert wird und die Berechnung der Seitengröße durch die VPE unterdrückt wird
        Report.PerformAutoScale()
        Report.Device = ComboBox_drucker.Text                                       'Drucker auswählen
        Report.SetPrintOffset(0, 0)                                                 'keinen Druck-Offset einstellen
        Report.PenSize = 0.0                                                        'Dicke der Linien mit 0 angeben sorgt für die dünnste, gerade noch auf dem Drucker auflösbare Linienstärke

        ' The logo is kept as a file in the data directory. The first run writes it out of the
        ' embedded resources, and later runs reuse the file on disk; the picture is drawn only if
        ' writing succeeded.
        Dim Logodatei As String = Path.Combine(FlexX_Datenverzeichnis, "xXlogo.jpg")

        If Not File.Exists(Logodatei) Then
            File.WriteAllBytes(Logodatei, My.Resources.xXlogo)
        End If

        If File.Exists(Logodatei) Then
            ' WriteBox and Picture take left, top, right and bottom coordinates; VFREE lets the
            ' bottom follow the content, and nHeight then returns the height actually used, which
            ' is how YPosition moves down line by line.
            Report.Picture(17, YPosition, 19, VpeControl.VFREE, Logodatei)     'Bild hinzufügen
        End If

        Report.SetFont("Arial", 16)                                                 'Textausgabe: welche Schriftart (Font) mit welcher Höhe (gemessen in mm) soll verwendet werden
        Report.TextBold = True                                                      'Fettdruck aktivieren
        Report.TextItalic = False                                                   'Kursivdruck deaktivieren
        Report.TextAlignment = TextAlignment.Left
        Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, "Artikelgruppenbericht '" & ComboBox_Artikelgruppe.Text & "'")
        ' Moves below the title by its rendered height plus a 0.4 gap, then switches to the
        ' 10-point body font used for the header fields.
        YPosition = YPosition + Report.nHeight + 0.4                                     ' ein Absatz nach unten
        Report.SetFont("Arial", 10)                                                       'Arial-Größe 10
        Report.TextBold = False                                                     'Fettdruck deaktivieren
        Report.TextItalic = False                                                   'Kursivdruck deaktivieren
        ' The header shows the day-closing label when one is selected and the manual from/to range
        ' otherwise. Leaving either date picker clears the day closing, so edited dates are what
        ' gets printed.
        If ComboBox_Tagab.Text <> "" Then
            Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, "Tagesabschluss:")         'Tagesabschluss auf den Beleg drucken
            Report.WriteBox(LinkerRandAbschnitt + 3, YPosition, 19, VpeControl.VFREE, ComboBox_Tagab.Text)         'Datum des Tagesabschlusses
            YPosition = YPosition + Report.nHeight
        Else
            Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, "Auswertung von:")         'Ausgabe des Datums wann wir auswerten wollen - von
            Report.WriteBox(LinkerRandAbschnitt + 3, YPosition, 19, VpeControl.VFREE, DateTimePicker_von.Value.ToString("dd.MM.yyyy  HH:mm:ss"))         'Ausgabe des Datums wann wir auswerten wollen - von
            YPosition = YPosition + Report.nHeight
            Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, "Auswertung bis:")         'Ausgabe des Datums wann wir auswerten wollen - bis
            Report.WriteBox(LinkerRandAbschnitt + 3, YPosition, 19, VpeControl.VFREE, DateTimePicker_bis.Value.ToString("dd.MM.yyyy  HH:mm:ss"))         'Ausgabe des Datums wann wir auswerten wollen - bis
            YPosition = YPosition + Report.nHeight
        End If
        Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, "Gedruckt am:")         'Druckdatum
        Report.WriteBox(LinkerRandAbschnitt + 3, YPosition, 19, VpeControl.VFREE, Now.ToString("dd.MM.yyyy  HH:mm:ss"))         'Druckdatum
        YPosition = YPosition + Report.nHeight
        Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, "Stationskennung:")                 'zeige die Stationsnummer an
        Report.WriteBox(LinkerRandAbschnitt + 3, YPosition, 19, VpeControl.VFREE, My.Settings.Stationskennung)         'zeige die Stationsnummer an
        YPosition = YPosition + Report.nHeight
        Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, "Währung:")                 'zeige die Währung an
        Report.WriteBox(LinkerRandAbschnitt + 3, YPosition, 19, VpeControl.VFREE, My.Settings.Waehrungskuerzel)         'zeige die Währung an
        YPosition = YPosition + Report.nHeight
        Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, "Mitarbeiter:")                 'zeige die Bediener Nummer an
        Report.WriteBox(LinkerRandAbschnitt + 3, YPosition, 19, VpeControl.VFREE, ComboBox_Mitarbeiter.Text)         'zeige die Bediener Nummer an
        ' An extra gap of 1 separates the header block from the item table.
        YPosition = YPosition + Report.nHeight + 1

        ' Running totals over every fetched row before merging. "Ist" sums use the actual
        ' Verkaufspreis and "soll" sums use Normalpreis, each multiplied by Menge. The net values
        ' strip tax out of the gross price rather than adding it on.
        Dim NettoGesamtEK As Double = 0.0
        Dim NettoGesamt As Double = 0.0
        Dim NichtGerunden_BruttoGesamt As Double = 0.0
        Dim NichtGerunden_NettoGesamt As Double = 0.0
        Dim BrutttosollGesamt As Double = 0.0
        Dim Artikelanzahl_gesamt As Double = 0.0


        ' The database path is the data directory string directly followed by the chosen file
        ' name, so the directory value has to end with a path separator for the path to resolve.
        Dim Datenbindung As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & ComboBox_Datenbank.Text & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim Befehl_Mysql As New OleDbCommand                                  'OleDbCommand Objekt wird erstellt, Variablendeklaration

        Dim Gruppen As String = ComboBox_Artikelgruppe.Text                        'Artikelgruppe ermitteln
        Dim Bedienerdaten As String = ""
        ' An empty choice or "alle Mitarbeiter" means no operator filter. Otherwise the compared
        ' Bedienernummer is the combo's SelectedIndex, not its text, so the operator list order
        ' has to line up with the stored operator numbers.
        If ComboBox_Mitarbeiter.Text <> "" And ComboBox_Mitarbeiter.Text <> "alle Mitarbeiter" Then            'Wenn ein Bediener ausgewählt wurde, dann nach dem auswerten
            Dim Bediener = ComboBox_Mitarbeiter.SelectedIndex.ToString                                                               'sage der SQL Datenbankabfrage falls erforderlich, den gewählten Bediener
            Bedienerdaten = " AND Bedienernummer = " & Bediener
        End If

        ' The group is bound as a positional OleDb parameter, while the operator filter and the
        ' date range are written into the SQL text, with dates as Jet #yyyy-MM-dd HH:mm:ss#
        ' literals. The ORDER BY left-pads numeric PLUs with zeros to 100 characters so they sort
        ' by value: "7" becomes 99 zeros followed by 7 and lands before "12". Non-numeric PLUs
        ' sort as plain text.
        Dim sqlMitBedienerAuswerten As String = "SELECT * " _
                                  & "FROM Umsaetze " _
                                  & "WHERE Artikelgruppe = ?" & Bedienerdaten _
                                  & " AND Datum BETWEEN #" & DateFrom.ToString("yyyy-MM-dd HH:mm:ss") & "# AND #" & DateTo.ToString("yyyy-MM-dd HH:mm:ss") & "# ORDER BY IIF(ISNUMERIC(PLU),STRING(100 - LEN(PLU),'0') + PLU,PLU)" 'Artikelgruppe (optional mit Bedienernummer) auswerten, DateTime format: yyyy-MM-dd HH:mm:ss

        With Befehl_Mysql                                                                     'die Datenbankverbindung mit dem Befehl verknüpfen und die Abfrage ausführen
            .Connection = Datenbindung
            .CommandText = sqlMitBedienerAuswerten
            .Parameters.AddWithValue("@Artikelgruppe", Gruppen)
        End With

        Datenbindung.Open()                                                                   'Datenbankverbindung öffnen
        Dim Ergebnistabelle As OleDbDataReader = Befehl_Mysql.ExecuteReader()                    'das Ergebnis der Abfrage in eine Variable übertragen

        Dim GefundenerArtikel As Integer = 1
        Dim IndexEndeUmsatzauswertung As Integer
        ' Both shared arrays are re-created empty on each run. Rows are stored from index 1, so at
        ' most 2,000,000 rows fit; index 0 stays unused. The tax array has slots 1 to 100.
        ReDim Umsatzauswertung(2000000)                                                   'weil der Index mit 1 und nicht mit 0 beginnt
        ReDim SteuersatzSammlung(100)
        Dim UmsatzartikelGefunden As Boolean = False

        ' Copies each row into the next array slot and adds it to every running total. Worked
        ' example: Verkaufspreis 12, Menge 2, Steuer 20 gives gross 24, net 24 / 120 × 100 = 20,
        ' and tax 24 / 120 × 20 = 4.
        While Ergebnistabelle.Read                                                            'alle Tabellenergebnisse übertragen
            Umsatzauswertung(GefundenerArtikel).Menge = Ergebnistabelle.Item("Menge")                       'die technische Menge übertragen
            Umsatzauswertung(GefundenerArtikel).Einkaufspreis = Ergebnistabelle.Item("Einkaufspreis")       'den Einkaufspreis übertragen
            Umsatzauswertung(GefundenerArtikel).Verkaufspreis = Ergebnistabelle.Item("Verkaufspreis")       'den Verkaufspreis übertragen
            Umsatzauswertung(GefundenerArtikel).Normalpreis = Ergebnistabelle.Item("Normalpreis")           'den Normalpreis übertragen
            Umsatzauswertung(GefundenerArtikel).Steuer = Ergebnistabelle.Item("steuer")                     'die Steuerhöhe übertragen
            Umsatzauswertung(GefundenerArtikel).Artikelbezeichnung = Ergebnistabelle.Item("Bezeichnung").ToString()           'die Artikelbezeichnung übertragen
            Umsatzauswertung(GefundenerArtikel).Artikelnummer = Ergebnistabelle.Item("plu").ToString()       'den PLU / Strichcode übertragen
            Umsatzauswertung(GefundenerArtikel).Artikelgruppe = Ergebnistabelle.Item("artikelgruppe").ToString() 'die Artikelgruppe übertragen

            Artikelanzahl_gesamt = Artikelanzahl_gesamt + Umsatzauswertung(GefundenerArtikel).Menge
            NettoGesamt = NettoGesamt + (Umsatzauswertung(GefundenerArtikel).Verkaufspreis * Umsatzauswertung(GefundenerArtikel).Menge / (100.0 + Umsatzauswertung(GefundenerArtikel).Steuer)) * 100.0
            NichtGerunden_NettoGesamt = NichtGerunden_NettoGesamt + (Umsatzauswertung(GefundenerArtikel).Normalpreis * Umsatzauswertung(GefundenerArtikel).Menge / (100.0 + Umsatzauswertung(GefundenerArtikel).Steuer)) * 100.0
            NichtGerunden_BruttoGesamt = NichtGerunden_BruttoGesamt + (Umsatzauswertung(GefundenerArtikel).Verkaufspreis * Umsatzauswertung(GefundenerArtikel).Menge)
            BrutttosollGesamt = BrutttosollGesamt + (Umsatzauswertung(GefundenerArtikel).Normalpreis * Umsatzauswertung(GefundenerArtikel).Menge)
            NettoGesamtEK = NettoGesamtEK + (Umsatzauswertung(GefundenerArtikel).Einkaufspreis * Umsatzauswertung(GefundenerArtikel).Menge)

            ' Tax buckets are matched by exact rate. A slot counts as occupied once its
            ' Bezeichnung is non-empty, which the "#" marker below ensures. The first pass adds
            ' the row to an existing bucket for the same rate.
            UmsatzartikelGefunden = False
            For j = 1 To SteuersatzSammlung.Count - 1                                                           'Schleife über die gesammelten Steuersätze
                If SteuersatzSammlung(j).SteuersatzProzent = Umsatzauswertung(GefundenerArtikel).Steuer And SteuersatzSammlung(j).Bezeichnung <> "" Then
                    UmsatzartikelGefunden = True
                    SteuersatzSammlung(j).Netto += (Umsatzauswertung(GefundenerArtikel).Verkaufspreis * Umsatzauswertung(GefundenerArtikel).Menge / (100.0 + Umsatzauswertung(GefundenerArtikel).Steuer)) * 100.0
                    SteuersatzSammlung(j).Brutto += (Umsatzauswertung(GefundenerArtikel).Verkaufspreis * Umsatzauswertung(GefundenerArtikel).Menge)
                    SteuersatzSammlung(j).Steuerhoehe += ((Umsatzauswertung(GefundenerArtikel).Verkaufspreis * Umsatzauswertung(GefundenerArtikel).Menge) / (100.0 + Umsatzauswertung(GefundenerArtikel).Steuer)) * Umsatzauswertung(GefundenerArtikel).Steuer
                    Exit For
                End If
            Next

            ' With no bucket for this rate, the first empty slot is claimed and seeded with this
            ' row's net, gross and tax. If all 100 slots already hold other rates, the row adds
            ' nothing to the breakdown, although it is still in the grand totals.
            If UmsatzartikelGefunden = False Then
                For j = 1 To SteuersatzSammlung.Count - 1                                                           'Schleife über die gesammelten Steuersätze
                    If SteuersatzSammlung(j).Bezeichnung = "" Then                                                  'wenn wir einen leeren Eintrag gefunden haben, dann diesen nehmen
                        SteuersatzSammlung(j).Bezeichnung = "#"                                             'die Bezeichnung setzen
                        SteuersatzSammlung(j).Netto = (Umsatzauswertung(GefundenerArtikel).Verkaufspreis * Umsatzauswertung(GefundenerArtikel).Menge / (100.0 + Umsatzauswertung(GefundenerArtikel).Steuer)) * 100.0
                        SteuersatzSammlung(j).Brutto = (Umsatzauswertung(GefundenerArtikel).Verkaufspreis * Umsatzauswertung(GefundenerArtikel).Menge)
                        SteuersatzSammlung(j).Steuerhoehe = ((Umsatzauswertung(GefundenerArtikel).Verkaufspreis * Umsatzauswertung(GefundenerArtikel).Menge) / (100.0 + Umsatzauswertung(GefundenerArtikel).Steuer)) * Umsatzauswertung(GefundenerArtikel).Steuer
                        SteuersatzSammlung(j).SteuersatzProzent = Umsatzauswertung(GefundenerArtikel).Steuer
                        Exit For
                    End If
                Next
            End If                                                                                                        ' ende die Steueraufstellung füllen

            GefundenerArtikel = GefundenerArtikel + 1
        End While

        ' GefundenerArtikel points one past the last stored row, so the last used index is one
        ' less; with no rows it is 0 and the loops below do not run.
        IndexEndeUmsatzauswertung = GefundenerArtikel - 1                                                   'der Counter erinnert sich an den letzten Umsatzeintrag
        Ergebnistabelle.Close()                                                               'SQL-Datenbank und Verbindung schließen
        Datenbindung.Close()


        ' Folds later rows into the first row that has the same PLU, description, selling price
        ' and tax rate, adding its quantity and setting the later row to 0. For example, three
        ' matching rows with 1, 2 and 3 pieces leave 6 on the first and 0 on the others. Rows with
        ' 0 quantity are skipped when printing. The grand totals were already summed before this
        ' step and are not affected.
        For i = 1 To IndexEndeUmsatzauswertung                                                              'alle Einträge mit denselben Artikelnummern zusammenfassen
            For j = i + 1 To IndexEndeUmsatzauswertung
                If Umsatzauswertung(i).Artikelnummer = Umsatzauswertung(j).Artikelnummer Then
                    If Umsatzauswertung(i).Artikelbezeichnung = Umsatzauswertung(j).Artikelbezeichnung And Umsatzauswertung(i).Verkaufspreis = Umsatzauswertung(j).Verkaufspreis And Umsatzauswertung(i).Steuer = Umsatzauswertung(j).Steuer Then
                        Umsatzauswertung(i).Menge += Umsatzauswertung(j).Menge
                        Umsatzauswertung(j).Menge = 0.0
                    End If
                End If
            Next
        Next

        'Report schreiben
        Report.TextBold = True
        Report.TextAlignment = TextAlignment.Left
        ' The right-aligned columns all start at the left margin and differ only in their right
        ' edge (13, 15, 17, 19), so each figure ends flush at its own column boundary.
        Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, "Artikelnummer")
        Report.WriteBox(LinkerRandAbschnitt + 3, YPosition, 19, VpeControl.VFREE, "Artikelbezeichnung")
        Report.TextAlignment = TextAlignment.Right
        Report.WriteBox(LinkerRandAbschnitt, YPosition, 13, VpeControl.VFREE, "Menge")
        Report.WriteBox(LinkerRandAbschnitt, YPosition, 15, VpeControl.VFREE, "Einzel")
        Report.WriteBox(LinkerRandAbschnitt, YPosition, 17, VpeControl.VFREE, "Gesamt")
        Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, "MWST")
        YPosition = YPosition + Report.nHeight
        YPosition = YPosition + 0.1
        ' A separator line spans the full width between the margins, with a 0.1 gap above and
        ' below.
        Report.Line(LinkerRandAbschnitt, YPosition, RechterRand, YPosition)
        YPosition = YPosition + 0.1
        Report.TextBold = False
        ' Prints only rows whose quantity is non-zero after merging; the line total is recomputed
        ' as price × merged quantity. The numbers are written right-aligned first, then PLU and
        ' description left-aligned; the description box ends at 12.5 so it does not run into the
        ' quantity column. A new page starts after any row that ends below 25.
        For i = 1 To IndexEndeUmsatzauswertung
            If Umsatzauswertung(i).Menge <> 0 Then
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(LinkerRandAbschnitt, YPosition, 13, VpeControl.VFREE, FormatNumber(Umsatzauswertung(i).Menge, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
                Report.WriteBox(LinkerRandAbschnitt, YPosition, 15, VpeControl.VFREE, FormatNumber(Umsatzauswertung(i).Verkaufspreis, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
                Report.WriteBox(LinkerRandAbschnitt, YPosition, 17, VpeControl.VFREE, FormatNumber(Umsatzauswertung(i).Verkaufspreis * Umsatzauswertung(i).Menge, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
                Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, FormatNumber(Umsatzauswertung(i).Steuer, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "%")
                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(LinkerRandAbschnitt, YPosition, 19, VpeControl.VFREE, Umsatzauswertung(i).Artikelnummer)
                Report.WriteBox(LinkerRandAbschnitt + 3, YPosition, 12.5, VpeControl.VFREE, Umsatzauswertung(i).Artikelbezeichnung)
                YPosition = YPosition + Report.nHeight
                If YPosition > 25 Then
                    YPosition = 1.5
                    Report.PageBreak()
                End If
            End If
        Next
        YPosition = YPosition + 0.1
        Report.Line(LinkerRandAbschnitt, YPosition, RechterRand, YPosition)
        YPosition = YPosition + 0.1

        ' From here on the checks use 26 instead of 25 before each totals line, and every break
        ' restarts at 1.5, so each totals line lands either on the current page or at the top of a
        ' new one.
        If YPosition > 26 Then
            YPosition = 1.5
            Report.PageBreak()
        End If

        ' Leaves a gap of one line height plus 1 between the table and the totals block.
        YPosition = YPosition + Report.nHeight + 1
        If YPosition > 26 Then
            YPosition = 1.5
            Report.PageBreak()
        End If

        Report.SetFont("Arial", 10)                                                       'Arial-Größe 10
        Report.TextBold = False                                                     'Fettdruck deaktivieren
        Report.TextItalic = False                                                   'Kursivdruck deaktivieren
        Report.TextAlignment = TextAlignment.Left
        ' Label and value of each totals line share the same full-width box; left alignment puts
        ' the label at the left edge and right alignment puts the amount at the right margin.
        Report.WriteBox(LinkerRandAbschnitt, YPosition, RechterRand, VpeControl.VFREE, "Brutto VK ist:")
        Report.TextAlignment = TextAlignment.Right

        ' Actual gross, from the selling prices actually charged.
        Report.WriteBox(LinkerRandAbschnitt, YPosition, RechterRand, VpeControl.VFREE, FormatNumber(NichtGerunden_BruttoGesamt, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
        YPosition = YPosition + Report.nHeight

        If YPosition > 26 Then
            YPosition = 1.5
            Report.PageBreak()
        End If
        Report.TextAlignment = TextAlignment.Left
        Report.WriteBox(LinkerRandAbschnitt, YPosition, RechterRand, VpeControl.VFREE, "Brutto VK soll")
        Report.TextAlignment = TextAlignment.Right
        ' Target gross, from Normalpreis × quantity; comparing it with the line above shows how
        ' far the charged prices differ from the normal prices.
        Report.WriteBox(LinkerRandAbschnitt, YPosition, RechterRand, VpeControl.VFREE, FormatNumber(BrutttosollGesamt, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
        YPosition = YPosition + Report.nHeight

        If YPosition > 26 Then
            YPosition = 1.5
            Report.PageBreak()
        End If
        Report.TextAlignment = TextAlignment.Left
        Report.WriteBox(LinkerRandAbschnitt, YPosition, RechterRand, VpeControl.VFREE, "Netto VK ist:")
        Report.TextAlignment = TextAlignment.Right
        Report.WriteBox(LinkerRandAbschnitt, YPosition, RechterRand, VpeControl.VFREE, FormatNumber(NettoGesamt, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
        YPosition = YPosition + Report.nHeight

        If YPosition > 26 Then
            YPosition = 1.5
            Report.PageBreak()
        End If

        Report.TextAlignment = TextAlignment.Left
        Report.WriteBox(LinkerRandAbschnitt, YPosition, RechterRand, VpeControl.VFREE, "Netto VK soll")
        Report.TextAlignment = TextAlignment.Right
        Report.WriteBox(LinkerRandAbschnitt + 3, YPosition, RechterRand, VpeControl.VFREE, FormatNumber(NichtGerunden_NettoGesamt, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
        YPosition = YPosition + Report.nHeight

        If YPosition > 26 Then
            YPosition = 0.5
            Report.PageBreak()
        End If
        Report.TextAlignment = TextAlignment.Left
        Report.WriteBox(LinkerRandAbschnitt, YPosition, RechterRand, VpeControl.VFREE, "Netto EK:")
        Report.TextAlignment = TextAlignment.Right
        ' Purchase total is Einkaufspreis × quantity with no tax taken out, unlike the sales net
        ' figures.
        Report.WriteBox(LinkerRandAbschnitt, YPosition, RechterRand, VpeControl.VFREE, FormatNumber(NettoGesamtEK, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
        YPosition = YPosition + Report.nHeight + 0.5


        If YPosition > 26 Then
            YPosition = 1.5
            Report.PageBreak()
        End If

        ' One line per occupied tax bucket in slot order, which is the order in which each rate
        ' first appeared in the sorted rows. It shows the tax amount, net and gross for that rate.
        ' The labels sit at fixed x positions 8.5 and 14.5 and do not move with the printer
        ' offset.
        For i = 1 To SteuersatzSammlung.Count - 1                                                           'Schleife über die gesammelten Steuersätze
            If SteuersatzSammlung(i).Bezeichnung <> "" Then
                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(LinkerRandAbschnitt, YPosition, RechterRand, VpeControl.VFREE, "MWST " & FormatNumber(SteuersatzSammlung(i).SteuersatzProzent, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "%:")
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(LinkerRandAbschnitt, YPosition, 6.5, VpeControl.VFREE, FormatNumber(SteuersatzSammlung(i).Steuerhoehe, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(8.5, YPosition, RechterRand, VpeControl.VFREE, "Netto " & FormatNumber(SteuersatzSammlung(i).SteuersatzProzent, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "%:")
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(LinkerRandAbschnitt, YPosition, 12.5, VpeControl.VFREE, FormatNumber(SteuersatzSammlung(i).Netto, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
                Report.TextAlignment = TextAlignment.Left
                Report.WriteBox(14.5, YPosition, RechterRand, VpeControl.VFREE, "Brutto " & FormatNumber(SteuersatzSammlung(i).SteuersatzProzent, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "%:")
                Report.TextAlignment = TextAlignment.Right
                Report.WriteBox(13, YPosition, RechterRand, VpeControl.VFREE, FormatNumber(SteuersatzSammlung(i).Brutto, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
                YPosition = YPosition + Report.nHeight
                If YPosition > 26 Then
                    YPosition = 1.5
                    Report.PageBreak()
                End If
            End If
        Next

        ' The footer is printed only when, after a blank line, there is still room above 26. It is
        ' then pinned at 25.5 near the page bottom rather than directly below the content.
        YPosition = YPosition + 1                                                                       'vor der Fusszeile eine Leerzeile einfügen

        If YPosition < 26 Then
            YPosition = 25.5
            Report.TextBold = False
            Report.SetFont("Arial", 8)
            Report.TextAlignment = TextAlignment.Center
            Report.WriteBox(LinkerRandAbschnitt, YPosition, RechterRand, VpeControl.VFREE, "TorleVia FlexX Pro ©" & Now.Year.ToString & " torlevia.at Software OG")                 'Fußzeile hinzufügen
        End If

        ' The page height is taken from the final position plus 1, so the page ends just below the
        ' last written element (26.5 when the footer was drawn).
        Report.PageHeight = YPosition + 1.0                                         'Seitenhöhe festlegen
        Report.Preview()                                                            'Vorschau anzeigen
        ' Input is re-enabled only at the normal end and in the open-document guard; the form
        ' stays locked if an exception occurs anywhere between.
        Me.Cursor = Cursors.Default                                                'Mauszeiger wieder zurücksetzen = Pfeilspitze
        Me.Enabled = True                                                           'für die Benutzereingabe freigeben
    End Sub

    ''' <summary>
    ''' A report without an article group is refused, since the query filters on that group.
    ''' </summary>
    Private Sub btn_erstellen_Click(sender As Object, e As EventArgs) Handles btn_erstellen.Click
        If ComboBox_Artikelgruppe.Text = "" Then
            MessageboxSelf("Bitte eine Artikelgruppe wählen!", "Artikelgruppe wählen", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        GeneriereArtikelgruppenbericht()
    End Sub

    ''' <summary>
    ''' Sends the previewed document straight to the printer selected in the combo, with no print
    ''' dialog, after checking that the printer is installed. The device is set again here because
    ''' the selection may have changed since the report was built.
    ''' </summary>
    Private Sub btn_drucken_Click(sender As Object, e As EventArgs) Handles btn_drucken.Click
        If Report.IsOpen = False Then Exit Sub                                      'falls kein Dokument offen ist, sondern der Drucker abgebrochen wurde, nichts machen
        If PrinterExists(ComboBox_drucker.Text) = False Then
            MessageboxSelf("Der gewählte Drucker '" & ComboBox_drucker.Text & "' existiert nicht. Bitte wählen Sie zuerst einen Drucker aus der Liste, welcher auf Ihrem Computer installiert ist!", "Drucker '" & ComboBox_drucker.Text & "' nicht gefunden", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Else
            Report.Device = ComboBox_drucker.Text
            Report.PrintDoc(False)                                                  'Report.PrintDoc(true) würde den Einstellungsdialog anzeigen
        End If
    End Sub

    ''' <summary>
    ''' Writes the open document to the fixed PDF\temp.pdf path in the data directory, overwriting
    ''' the previous file, and opens that file for viewing.
    ''' </summary>
    Private Sub btn_pdf_Click(sender As Object, e As EventArgs) Handles btn_pdf.Click
        If Report.IsOpen = False Then Exit Sub                                      'falls kein Dokument offen ist, sondern der Drucker abgebrochen wurde, nichts machen
        Report.WriteDoc(Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"))    'speichere mir dieses als temporäre PDF Datei ab
        ZeigePDF(Path.Combine(FlexX_Datenverzeichnis, "PDF", "temp.pdf"), Report)    'zeige mir den Report
    End Sub

    ''' <summary>
    ''' The "add printer ..." entry opens the printer dialog, reloads the list and clears the
    ''' selection instead of choosing that entry. Any other choice is stored in the TagAbDrucker
    ''' setting, which Load uses as the default printer next time.
    ''' </summary>
    Private Sub ComboBox_drucker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_drucker.SelectedIndexChanged
        If ComboBox_drucker.Text = "add printer ..." Then 'wenn wir einen neuen Drucker hinzufügen wollen
            frm_drucker.ShowDialog()
            BefuelleComboMitDruckern(ComboBox_drucker)
            ComboBox_drucker.Text = ""
        Else
            My.Settings.TagAbDrucker = ComboBox_drucker.Text
        End If
    End Sub

    ''' <summary>
    ''' Handles both pickers: once the user leaves either date field, the day-closing choice is
    ''' cleared, so the header and the query reflect the hand-edited range.
    ''' </summary>
    Private Sub DateTimePicker_von_LostFocus(sender As Object, e As EventArgs) Handles DateTimePicker_bis.LostFocus, DateTimePicker_von.LostFocus
        ComboBox_Tagab.Text = ""
    End Sub

    ''' <summary>
    ''' Shows the otherwise hidden database chooser, which lets the report read an archived sales
    ''' database instead of Umsaetze.bfp.
    ''' </summary>
    Private Sub ArchivoptionenAktivierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivoptionenAktivierenToolStripMenuItem.Click
        Label_Archiv.Visible = True
        ComboBox_Datenbank.Visible = True
    End Sub

    ''' <summary>
    ''' Mails the current report as a PDF attachment. It needs a visible preview, an open document
    ''' and e-mail enabled in the settings. The recipient box is prefilled with the last recipient,
    ''' and an empty entry cancels.
    ''' </summary>
    Private Sub Button_Emailversand_Click(sender As Object, e As EventArgs) Handles Button_Emailversand.Click
        If Panel_vorschau.Visible = False Then Exit Sub                             'Wenn noch kein PDF geöffnet ist, dann machen wir auch nichts.
        If Report.IsOpen = False Then Exit Sub                                 'Und nochmals ein check auf Nummer sicher, falls zwischenzeitlich ein anderer Vorgang die Datei geschlossen haben sollte.

        If My.Settings.EmailAktiv = False Then
            MessageboxSelf("Email Versand wurde nicht konfiguriert?", "Konfiguration erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        Dim Email As String = My.Settings.LetzterEmailEmpfaenger
        Email = InputboxSelf("Bitte Empfänger Email-Adresse eingeben:", "PDF per Email versenden", Email, False) ' Dialog, Fenstertitel, Standard-Eingabetext,
        If Email = "" Then Exit Sub                                                 'Wenn der Benutzer in der Inputbox abbricht, nichts machen

        ' Only a rough check: the address must contain an "@" and a "."; anything else is left to
        ' the mail sending.
        If Email = "" Or (InStr(Email, "@", CompareMethod.Text) = 0) Or (InStr(Email, ".", CompareMethod.Text) = 0) Then
            MessageboxSelf("Email-Adresse ungültig!", "Email-Adresse ungültig!", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Attachments are passed as an array, with the single PDF in slot 1. If writing the file
        ' failed, the slot stays empty and the mail is sent without an attachment.
        Dim Datei(10) As String                                                     'ein leeres, mehrelementiges Array anlegen
        ' The PDF is named after today's short date, with "/" replaced by "-" so the date is valid
        ' in a file name; a second run on the same day overwrites the earlier file.
        Dim TempVerzeichnis As String = Path.Combine(My.Settings.FlexX_Datenverzeichnis, "Temp", "Artikelgruppenbericht_" & FormatDateTime(Now, DateFormat.ShortDate).Replace("/", "-") & ".pdf")
        Report.WriteDoc(TempVerzeichnis)                                    'PDF nochmals in das temporäre Verzeichnis schreiben. Damit haben wir immer die aktuelle Version
        If File.Exists(TempVerzeichnis) Then
            Datei(1) = TempVerzeichnis
        End If
        NeueEmailSenden(Email, "", "", "TorleVia FlexX PRO - Artikelgruppenbericht " & FormatDateTime(Now, DateFormat.LongDate) & " " & My.Settings.EmailBetreffZusatz _
                          , "TorleVia FlexX PRO - Artikelgruppenbericht " & FormatDateTime(Now, DateFormat.LongDate) & vbCrLf & My.Settings.EmailTextZusatz, Datei)

        ' The recipient is remembered only after the send call returns, so it becomes the default
        ' the next time the dialog opens.
        My.Settings.LetzterEmailEmpfaenger = Email
    End Sub

End Class
