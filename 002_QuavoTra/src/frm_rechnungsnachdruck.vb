' Lets an operator pick an earlier invoice from a list and preview it, reprint it or email it
' again. ZeigeRechnungen loads the newest rows of the Rechnungen table into the list view.
' Selecting a row copies its values into the input fields, finds the payment type by name and
' builds a preview. Preview and print follow the same steps: match the payment type, write any
' printer and form overrides into the shared Zahlungsarten array, fill DruckDaten with the invoice
' header and its lines from Umsaetze, then call ErstelleRechnung. Because the overrides change
' shared state, LadeZahlungsarten reloads the payment types after a print and when the form
' closes; with Option Compare Text, every string "=" below ignores case, including payment type
' names.
Option Compare Text

Public Class frm_rechnungsnachdruck

    ''' <summary>
    ''' One report control serves the preview, the print and the email, so printing or emailing from
    ''' the preview works on whatever document ErstelleRechnung last built into it.
    ''' </summary>
    Dim Report As New IDEALSoftware.VpeProfessional.VpeControl
    ''' <summary>
    ''' Row limit for the TOP clause in ZeigeRechnungen: 3000 by default and 100000 for the "all"
    ''' view.
    ''' </summary>
    Dim MaxRechnungenZeigen As Long
    ''' <summary>
    ''' Payment type name of the current invoice; the selection handler, the print and the preview
    ''' all overwrite it.
    ''' </summary>
    Dim ZahlartString As String = ""
    ''' <summary>
    ''' Set just before the customer dialog opens; the next Activated event clears it once.
    ''' </summary>
    Dim RechnungsNummerNichtaktualisieren As Boolean = False

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the selected row into the edit fields, sets the payment type combos from the matching
    ''' Zahlungsarten entry and builds the preview right away. The SubItems indices used here must
    ''' follow the column order created in ZeigeRechnungen.
    ''' </summary>
    Private Sub listview_rechnungen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listview_rechnungen.SelectedIndexChanged
        Dim Marker As Integer
        Dim i As Integer
        Dim ZahlartIndex As Integer
        If listview_rechnungen.SelectedItems.Count > 0 Then


            Me.Cursor = Cursors.WaitCursor


            ' SelectedItems is in list order, so with several rows selected the one highest in the
            ' list is used.
            Marker = listview_rechnungen.SelectedItems(0).Index


            TextBox_Rechnungsnummer.Text = listview_rechnungen.Items(Marker).SubItems(0).Text 'Rennungsnummer
            btn_RechnungDrucken.Enabled = True

            ' Column 8 is the guest column; it seeds the customer number that is printed.
            TextBox_Kundennummer.Text = listview_rechnungen.Items(Marker).SubItems(8).Text

            ComboBox_bediener.Text = listview_rechnungen.Items(Marker).SubItems(4).Text
            ' Converts the hidden operator-number column into a combo index, so the combo's item
            ' order must match the operator numbers; this overrides the name set just above.
            ComboBox_bediener.SelectedIndex = listview_rechnungen.Items(Marker).SubItems(3).Text

            CheckBox_Duplikat.Enabled = True

            ' Only operators with the manager right can switch the duplicate mark off; everyone
            ' else keeps the state set at load, which is checked.
            If Bediener(BedienerIndex).ManagerRecht Then
                CheckBox_Duplikat.Enabled = True
            Else
                CheckBox_Duplikat.Enabled = False
            End If


            ' Column 7 holds the payment type name exactly as it was stored with the invoice.
            ZahlartString = listview_rechnungen.Items(Marker).SubItems(7).Text
            ' Replace turns every "#" into "*", not just the trailing one. The preview and the
            ' print reread column 7 and apply the same conversion.
            If ZahlartString.EndsWith("#") Then
                ZahlartString = ZahlartString.Replace("#", "*")
            End If
            ' An empty name or the no-print cash closing maps to the cash invoice type, e.g. ""
            ' becomes "BAR Rechnung", so that the lookup below can find a configured entry.
            If ZahlartString = "" Or ZahlartString = "Barabschluss ohne Druck" Then
                ZahlartString = "BAR Rechnung"
            End If

            ' Kartendaten is set only here from the info column; the print copies it into
            ' DruckDaten, so the print depends on this handler having run for the row.
            Kartendaten = frm_OffenePosten.ErmittleAllesAusserParagraph(listview_rechnungen.Items(Marker).SubItems(12).Text)

            ' The loop starts at 1, so index 0 stays as the result when no name matches, and entry
            ' 0 of Zahlungsarten is then used.
            ZahlartIndex = 0

            For i = 1 To MaxZahlungsartenAnzahl

                If Zahlungsarten(i).Bezeichnung = ZahlartString Then
                    ZahlartIndex = i
                    ' Prefilling the printer and form combos with the configured values means the
                    ' later overrides change nothing unless the operator edits these combos.
                    ComboBox_AlternativerDrucker.Text = Zahlungsarten(ZahlartIndex).Drucker
                    ComboBox_Formular.Text = Zahlungsarten(ZahlartIndex).Formular
                    ComboBox_Zahlart.Text = Zahlungsarten(ZahlartIndex).Bezeichnung

                    Exit For
                End If
            Next

            GeneriereRechnungsvorschau()

            ' With the active flag set and a country setting of 2, the customer number stays
            ' locked for reprints, the same rule as at load.
            If My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 2 Then
                TextBox_Kundennummer.Enabled = False

            Else
                TextBox_Kundennummer.Enabled = True

            End If


            Me.Cursor = Cursors.Default

        End If

    End Sub
    Private Sub frm_rechnungsnachdruck_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The flag only suppresses this handler once, on the activation that follows the customer
        ' dialog; past the reset the handler does nothing else.
        If RechnungsNummerNichtaktualisieren = True Then
            RechnungsNummerNichtaktualisieren = False
            Exit Sub
        End If

    End Sub
    Private Sub frm_rechnungsnachdruck_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Print and preview write combo overrides into the shared Zahlungsarten array; reloading
        ' restores the configured values for the rest of the program, and the duplicate flag is
        ' reset as well.
        LadeZahlungsarten() 'zur ursprünglichen Situation zurücksetzen
        Rechnungskopie = False
    End Sub
    Private Sub frm_rechnungsnachdruck_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode, so the help page opens at once instead.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Sets up the form: fiscal tag buffers, the invoice list and the selection combos. Printing
    ''' stays disabled until a row is picked.
    ''' </summary>
    Private Sub frm_rechnungsnachdruck_Load(sender As Object, e As EventArgs) Handles Me.Load
        btn_RechnungDrucken.Enabled = False

        'EFSTA Nachkorrektur Handling
        If My.Settings.EFSTA_active And My.Settings.EFSTA_Land = 2 Then


            ' Allocates elements 0 and 1, and for element 1 twelve label and twelve value slots (0
            ' to 11).
            EFSTA_D_TRA = New EFSTA_D_TRA_Structure(1) {}
            EFSTA_D_TRA(1).Tag_Label = New String(11) {}
            EFSTA_D_TRA(1).Tag_Value = New String(11) {}

            TextBox_Kundennummer.Enabled = False
        Else
            TextBox_Kundennummer.Enabled = True
        End If


        MaxRechnungenZeigen = 3000
        ' The list loads before the database combo is filled, so this first query uses whatever
        ' text the combo holds at that moment. If filling the combo changes its selected value,
        ' the SelectedValueChanged handler loads the list again with the chosen database.
        ZeigeRechnungen()


        ' Reprints are marked as duplicates by default; only managers can clear this mark, as
        ' checked just below.
        CheckBox_Duplikat.Checked = True
        If Bediener(BedienerIndex).ManagerRecht Then
            CheckBox_Duplikat.Enabled = True
        Else
            CheckBox_Duplikat.Enabled = False
        End If


        BefuelleComboMitUmsatzDatenbanken(ComboBox_Datenbank, False)

        BefuelleComboMitDruckern(ComboBox_AlternativerDrucker)
        ' Adds a pseudo printer entry for the PDF view; the print button turns it away and points
        ' the operator to the preview instead.
        ComboBox_AlternativerDrucker.Items.Add("FlexX PDF Ansicht")

        BefuelleComboMitFormularen(ComboBox_Formular)
        BefuelleComboMitZahlarten(ComboBox_Zahlart)

        ' With only one sales database there is nothing to choose, so the combo is locked.
        If ComboBox_Datenbank.Items.Count = 1 Then
            ComboBox_Datenbank.Enabled = False
        End If


        BefuelleComboMitBediener(ComboBox_bediener)


        ' Only managers may print under a different operator name.
        If Not Bediener(BedienerIndex).ManagerRecht Then
            ComboBox_bediener.Enabled = False
        Else
            ComboBox_bediener.Enabled = True
        End If


        TextBox_Rechnungsnummer.Text = ""
        TextBox_Rechnungsnummer.Focus()
    End Sub
    ''' <summary>
    ''' Reprints the invoice number in the text box on the real printer, writes a change-log entry,
    ''' restores the payment types and closes the form. A non-numeric number exits without a
    ''' message, and a number not in the list shows a hint and exits.
    ''' </summary>
    Private Sub btn_RechnungDrucken_Click(sender As Object, e As EventArgs) Handles btn_RechnungDrucken.Click
        Dim RechnungsNrOK As Boolean

        If Not IsNumeric(TextBox_Rechnungsnummer.Text) Then Exit Sub

        RechnungsNrOK = False

        For Zeile As Integer = 0 To listview_rechnungen.Items.Count - 1
            ' Selecting the matching row makes the later Marker lookup point to this invoice; if
            ' the row was not selected yet, the selection handler also runs and rebuilds the
            ' preview.
            If listview_rechnungen.Items.Item(Zeile).SubItems(0).Text = TextBox_Rechnungsnummer.Text Then
                RechnungsNrOK = True
                listview_rechnungen.Items(Zeile).Selected = True
                Exit For
            End If
        Next
        If Not RechnungsNrOK Then
            MessageboxSelf("Die Rechnung befindet sich nicht in der linken Auflistung. Bitte ändern Sie entsprechend die Anzahl der Rechnungen in Liste auf 1000 oder alle!", "Eingreifen erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The PDF view entry in this combo would replace the configured printer, so printing
        ' refuses it here.
        If ComboBox_AlternativerDrucker.Text = "FlexX PDF Ansicht" Then
            MessageboxSelf("Verwenden Sie die Option 'Rechnungsvorschau' und verwenden Sie das Drucksymbol oben in der Vorschau!", "Rechnungsvorschau erforderlich!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        Dim BonSuffix As String = ""
        Dim Marker As Integer
        Dim RechnungsNummer As Long = 0
        Dim ZahlartIndex As Integer
        Dim ArtikelCounter As Integer
        ZahlartString = ""
        Dim i As Integer
        Dim Verbindung As System.Data.OleDb.OleDbConnection
        Dim DBBefehl As System.Data.OleDb.OleDbCommand
        Dim DBLeser As System.Data.OleDb.OleDbDataReader
        Dim EfstaInfo As String


        ' Rechnungskopie is a shared flag that stays set during ErstelleRechnung and is reset
        ' after the print.
        If CheckBox_Duplikat.Checked Then
            Rechnungskopie = True
            BonSuffix = " 'DUPLIKAT' "
        Else
            Rechnungskopie = False
            BonSuffix = ""
        End If


        ' Cleared first so that a value from an earlier invoice is not printed when this row has
        ' none.
        EFSTA_TRAC_Link = ""
        EFSTA_TRAC_Code = ""
        EFSTA_TRAC_Label = ""

        If listview_rechnungen.SelectedItems.Count > 0 Then
            Marker = listview_rechnungen.SelectedItems(0).Index
            ZahlartString = listview_rechnungen.Items(Marker).SubItems(7).Text
            ' Column 16 is the checksum column of the list.
            EfstaInfo = listview_rechnungen.Items(Marker).SubItems(16).Text


            If EfstaInfo = "Sicherheitseinrichtung ausgefallen" Then
                EFSTA_TRAC_Link = EfstaInfo
                EFSTA_TRAC_Label = "http://www." & EfstaInfo
                EFSTA_TRAC_Code = "http://www." & EfstaInfo

            Else
                If Trim(EfstaInfo) = "" Then
                    'keine Aenderung
                Else

                    EFSTA_TRAC_Link = EfstaInfo
                    EFSTA_TRAC_Label = "http://www." & EfstaInfo
                    EFSTA_TRAC_Code = "http://www." & EfstaInfo
                End If

            End If

        End If

        ' Same conversion of the payment type name as in the selection handler, so that both find
        ' the same Zahlungsarten entry.
        If ZahlartString.EndsWith("#") Then
            ZahlartString = ZahlartString.Replace("#", "*")
        End If
        ' Same fallback as in the selection handler, after the same "#" conversion.
        If ZahlartString = "" Or ZahlartString = "Barabschluss ohne Druck" Then
            ZahlartString = "BAR Rechnung"
        End If

        ZahlartIndex = 0

        ' Index 0 stays in use if no configured name matches.
        For i = 1 To MaxZahlungsartenAnzahl

            If Zahlungsarten(i).Bezeichnung = ZahlartString Then
                ZahlartIndex = i
                Exit For
            End If
        Next


        ' Overwrites the shared entry itself, not a copy; LadeZahlungsarten at the end of this
        ' method and at closing puts the configured values back.
        If ComboBox_AlternativerDrucker.Text <> "" Then
            'Überschreiben zum Test möglich!
            Zahlungsarten(ZahlartIndex).Drucker = ComboBox_AlternativerDrucker.Text
        End If


        If ComboBox_Formular.Text <> "" Then
            'Überschreiben zum Test möglich!
            Zahlungsarten(ZahlartIndex).Formular = ComboBox_Formular.Text
        End If


        ' Continues when either a form or a printer is set; when both are empty the method only
        ' shows the configuration error and goes on to the reset at the end.
        If Zahlungsarten(ZahlartIndex).Formular <> "" Or Zahlungsarten(ZahlartIndex).Drucker <> "" Then

            With DruckDaten
                ' The selected row supplies the header data. Without a selection, placeholders are
                ' used: a booking number of fourteen zeros, the current time, table 0 and no
                ' amounts.
                If listview_rechnungen.SelectedItems.Count > 0 Then
                    .Bedienername = ComboBox_bediener.Text
                    .Bedienernummer = ComboBox_bediener.SelectedIndex
                    .Bonnummer = listview_rechnungen.Items(Marker).SubItems(6).Text
                    ' Column 5 was written with Date.ToString in the current culture, so parsing
                    ' in the same culture reads it back.
                    .Datum = Date.Parse(listview_rechnungen.Items(Marker).SubItems(5).Text)
                    .Kundennummer = TextBox_Kundennummer.Text
                    .PunkteAlt = 0
                    .PunkteNeu = 0
                    .Rechnungsnummer = CLng(TextBox_Rechnungsnummer.Text)
                    .RechnungsPrefix = Zahlungsarten(ZahlartIndex).Prefix
                    .Tischnummer = CInt(listview_rechnungen.Items(Marker).SubItems(1).Text)
                    .Zahlart = "" 'reservieren
                    .Zusatztextunten = Zahlungsarten(ZahlartIndex).BeschriftungAmBon
                    .BarTeilbetrag = 0 'wird reserviert
                    .Trinkgeld = 0
                    ' Columns 10 and 11 hold FormatNumber text with two decimals and group
                    ' separators; CDbl reads it back in the current culture, e.g. "1.234,50" in a
                    ' German culture gives 1234.5.
                    .Gegeben = CDbl(listview_rechnungen.Items(Marker).SubItems(10).Text)
                    .Rueckgeld = CDbl(listview_rechnungen.Items(Marker).SubItems(11).Text)

                    .KartenDatenBankomatKredit = Kartendaten
                    .Ausgabenummer = 0


                    .Sitzplatz = 0
                Else 'workaround fuer zimmerrechnung
                    .Bedienername = ComboBox_bediener.Text
                    .Bedienernummer = ComboBox_bediener.SelectedIndex
                    .Bonnummer = "00000000000000"
                    .Datum = Now
                    .Kundennummer = TextBox_Kundennummer.Text
                    .PunkteAlt = 0
                    .PunkteNeu = 0
                    .Rechnungsnummer = CLng(TextBox_Rechnungsnummer.Text)
                    .RechnungsPrefix = Zahlungsarten(ZahlartIndex).Prefix
                    .Tischnummer = 0
                    .Zahlart = "" 'reservieren
                    .Zusatztextunten = Zahlungsarten(ZahlartIndex).BeschriftungAmBon
                    .BarTeilbetrag = 0 'wird reserviert
                    .Trinkgeld = 0
                    .Gegeben = 0
                    .Rueckgeld = 0
                    .KartenDatenBankomatKredit = ""
                    .Ausgabenummer = 0
                    .Sitzplatz = 0


                End If

                ' Slots 0 to 1000; filling starts at 1, so at most 1000 article lines fit and slot
                ' 0 is left unused.
                ReDim .DruckArtikel(1000)

                ArtikelCounter = 1

                Verbindung = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & IO.Path.Combine(FlexX_Datenverzeichnis, ComboBox_Datenbank.Text) & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
                DBBefehl = New System.Data.OleDb.OleDbCommand
                DBBefehl.Connection = Verbindung
                ' OleDb binds "?" by position; the name given to AddWithValue is only a label.
                DBBefehl.CommandText = "SELECT * FROM Umsaetze WHERE Rechnungsnummer=?"
                DBBefehl.Parameters.AddWithValue("Rechnungsnummer", CLng(TextBox_Rechnungsnummer.Text))
                Verbindung.Open()
                DBLeser = DBBefehl.ExecuteReader
                While DBLeser.Read
                    ' RechnungsNummer keeps its starting value 0 when the query returns no rows,
                    ' which the check after the loop treats as an unknown invoice.
                    RechnungsNummer = DBLeser.Item("Rechnungsnummer")
                    .DruckArtikel(ArtikelCounter).Artikelbezeichnung = DBLeser.Item("Bezeichnung")


                    ' Blank article names are printed as "-" so that the line is not empty.
                    If Trim(.DruckArtikel(ArtikelCounter).Artikelbezeichnung) = "" Then .DruckArtikel(ArtikelCounter).Artikelbezeichnung = "-"
                    .DruckArtikel(ArtikelCounter).Artikelnummer = DBLeser.Item("PLU")
                    .DruckArtikel(ArtikelCounter).Menge = DBLeser.Item("Menge")

                    .DruckArtikel(ArtikelCounter).Preis = DBLeser.Item("Verkaufspreis")
                    .DruckArtikel(ArtikelCounter).Steuer = DBLeser.Item("Steuer")

                    .DruckArtikel(ArtikelCounter).Zusatztext = ""
                    ' Both IDs are the running line number, 1 for the first article, 2 for the
                    ' second, and so on.
                    .DruckArtikel(ArtikelCounter).InterneSubID = ArtikelCounter
                    .DruckArtikel(ArtikelCounter).InterneID = ArtikelCounter
                    .DruckArtikel(ArtikelCounter).Untertisch = 0
                    ArtikelCounter = ArtikelCounter + 1

                End While
                DBLeser.Close()
                Verbindung.Close()


                ' An unknown invoice restores the payment types and the duplicate flag but keeps
                ' the form open, so another number can be tried.
                If RechnungsNummer = 0 Then
                    MessageboxSelf("Rechnung " & TextBox_Rechnungsnummer.Text & " wurde im System nicht gefunden!", "Ungülige Rechnungsnummer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    LadeZahlungsarten() 'zur ursprünglichen Situation zurücksetzen
                    Rechnungskopie = False
                    Exit Sub
                Else
                    ' A reprint is logged with the booking number and invoice number of the row.
                    SchreibeAenderungsProtokollEintrag(1, 0, BedienerIndex, 0, "Nachdruck Rechnung " & TextBox_Rechnungsnummer.Text, listview_rechnungen.Items(Marker).SubItems(6).Text, CLng(TextBox_Rechnungsnummer.Text))
                End If

                ' GlobalerZahlungsartIndex, IstInNachdruck and NachdruckInfo are shared values set
                ' just before ErstelleRechnung; the two reprint values are cleared again right
                ' after the call.
                GlobalerZahlungsartIndex = ZahlartIndex

                IstInNachdruck = True
                NachdruckInfo = frm_OffenePosten.ErmittleAllesAusserParagraph(listview_rechnungen.Items(Marker).SubItems(12).Text)


                ErstelleRechnung(Report, TempPanel, Zahlungsarten(ZahlartIndex).Formular, False, Zahlungsarten(ZahlartIndex).Drucker, DruckDaten)

                IstInNachdruck = False
                NachdruckInfo = ""

                ' Extra copies are requested only for payment types set to more than one copy.
                If Zahlungsarten(ZahlartIndex).Exemplare > 1 Then
                    Report.DevCopies = Zahlungsarten(ZahlartIndex).Exemplare
                End If

                ' This branch is reached only when the printer combo was empty and the payment
                ' type itself is configured for the PDF view, since the check near the top rejects
                ' that entry in the combo. The PDF goes to the PDF folder, named after the station
                ' ID plus "temp.pdf".
                If Zahlungsarten(ZahlartIndex).Drucker = "FlexX PDF Ansicht" Then
                    Report.WriteDoc(IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", My.Settings.Stationskennung & "temp.pdf"))
                    ZeigePDF(IO.Path.Combine(FlexX_Datenverzeichnis, "PDF", My.Settings.Stationskennung & "temp.pdf"), Report)
                Else
                    Report.PrintDoc(False)      'VPE Report Drucken
                End If

            End With


        Else
            MessageboxSelf("Bitte definieren Sie den Zieldrucker und Formular für diese Zahlungsart (Backoffice - Zahlungsarten)", "Kein Drucker/Formular definiert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Runs after both a print and the configuration error, so the overrides never stay in the
        ' shared array.
        LadeZahlungsarten() 'zur ursprünglichen Situation zurücksetzen

        Rechnungskopie = False
        Me.Close()

    End Sub
    ''' <summary>
    ''' Passes the current customer number to the guest dialog through a global and reads the chosen
    ''' number back, then clears the global so other callers do not see it.
    ''' </summary>
    Private Sub btn_sucheKundennummer_Click(sender As Object, e As EventArgs) Handles btn_sucheKundennummer.Click
        GlobalKundennummer = TextBox_Kundennummer.Text
        GlobalKundenname = ""
        ' Keeps the Activated handler from acting on the activation that follows the dialog.
        RechnungsNummerNichtaktualisieren = True
        frm_gast.ShowDialog()
        TextBox_Kundennummer.Text = GlobalKundennummer
        GlobalKundennummer = ""
        Warte(0.2)
    End Sub
    ''' <summary>
    ''' Rebuilds the invoice list: up to MaxRechnungenZeigen invoices, highest invoice number first.
    ''' The form is disabled and the list hidden while loading, so no clicks arrive while the rows
    ''' are half built.
    ''' </summary>
    Sub ZeigeRechnungen()
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        listview_rechnungen.Visible = False
        listview_rechnungen.SuspendLayout()
        Application.DoEvents()

        With listview_rechnungen
            ' Clear removes the columns as well as the rows. The order in which the columns are
            ' added here sets the SubItems indices that the other methods read, e.g. 7 for the
            ' payment type, 12 for the info and 16 for the checksum.
            .Clear()
            .Columns.Add("RecNr.", 70, HorizontalAlignment.Center)
            .Columns.Add("Tisch", 50, HorizontalAlignment.Center)
            .Columns.Add("Summe", 70, HorizontalAlignment.Right)
            ' A column width of 0 hides the operator number while keeping it for the selection
            ' handler.
            .Columns.Add("BedNr", 0, HorizontalAlignment.Left) 'bleibt auf 0 als "Hidden" column
            .Columns.Add("Mitarbeiter", 120, HorizontalAlignment.Left)
            .Columns.Add("Datum", 120, HorizontalAlignment.Left)
            .Columns.Add("Buchungsnummer", 120, HorizontalAlignment.Left)
            .Columns.Add("Zahlart", 120, HorizontalAlignment.Left)
            .Columns.Add("Gast", 120, HorizontalAlignment.Left)
            .Columns.Add("Station", 120, HorizontalAlignment.Left)
            .Columns.Add("Gegeben", 60, HorizontalAlignment.Left)
            .Columns.Add("Rückgeld", 60, HorizontalAlignment.Left)
            .Columns.Add("Info", 120, HorizontalAlignment.Left)
            .Columns.Add("Bar", 60, HorizontalAlignment.Left)
            .Columns.Add("UnBar", 60, HorizontalAlignment.Left)
            .Columns.Add("Tagab", 60, HorizontalAlignment.Left)
            .Columns.Add("Pruefsumme", 120, HorizontalAlignment.Left)
        End With

        listview_rechnungen.Items.Clear()


        Dim Verbindung As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & ComboBox_Datenbank.Text & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim DBBefehl As New System.Data.OleDb.OleDbCommand
        DBBefehl.Connection = Verbindung
        ' The limit goes straight into the SQL text; it is a Long that the form itself sets.
        DBBefehl.CommandText = "SELECT TOP " & MaxRechnungenZeigen.ToString & " * FROM Rechnungen ORDER by Rechnungsnummer DESC"
        Verbindung.Open()
        Dim DBLeser As OleDb.OleDbDataReader = DBBefehl.ExecuteReader
        Dim Counter As Long = 0

        While DBLeser.Read
            Dim NeueZeile As ListViewItem
            NeueZeile = listview_rechnungen.Items.Add(DBLeser("Rechnungsnummer").ToString)
            NeueZeile.UseItemStyleForSubItems = False


            NeueZeile.SubItems.Add(DBLeser("Tisch").ToString)

            ' The total column is cash plus non-cash with two decimals, e.g. 12.5 and 7.3 give
            ' 19.80 in the current culture's format.
            NeueZeile.SubItems.Add(FormatNumber(DBLeser("SummeBar") + DBLeser("SummeUnBar"), 2))
            NeueZeile.SubItems.Add(DBLeser("Bedienernummer").ToString)
            NeueZeile.SubItems.Add(DBLeser("BedienerName")) '5
            NeueZeile.SubItems.Add(DBLeser("Datum").ToString)
            NeueZeile.SubItems.Add(DBLeser("Buchungsnummer").ToString)
            NeueZeile.SubItems.Add(DBLeser("Zahlart").ToString)
            NeueZeile.SubItems.Add(DBLeser("Gast").ToString)
            NeueZeile.SubItems.Add(DBLeser("Kassenstation").ToString)
            NeueZeile.SubItems.Add(FormatNumber(DBLeser("Gegeben"), 2))

            NeueZeile.SubItems.Add(FormatNumber(DBLeser("Rueckgeld"), 2))
            NeueZeile.SubItems.Add(DBLeser("Info_memo").ToString)

            NeueZeile.SubItems.Add(FormatNumber(DBLeser("Summebar"), 2))
            NeueZeile.SubItems.Add(FormatNumber(DBLeser("Summeunbar"), 2))
            NeueZeile.SubItems.Add(DBLeser("TagabNr").ToString)
            NeueZeile.SubItems.Add(DBLeser("Pruefsumme").ToString)


            Counter += 1


        End While
        DBLeser.Close()
        Verbindung.Close()

        ' Layout resumes only after all rows are added, so the list is drawn once instead of once
        ' per row.
        listview_rechnungen.ResumeLayout()
        listview_rechnungen.Visible = True

        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub btn_tastatur_Click(sender As Object, e As EventArgs)
        ZeigeOnScreenTastatur()
    End Sub
    ''' <summary>
    ''' Builds the selected invoice into the preview panel, using the same steps as the print. It
    ''' does not log, print, restore the payment types or close the form; FormClosing does the
    ''' restore. Called by row selection, the duplicate check box and the refresh button.
    ''' </summary>
    Private Sub GeneriereRechnungsvorschau()
        Dim RechnungsNrOK As Boolean

        If Not IsNumeric(TextBox_Rechnungsnummer.Text) Then Exit Sub

        RechnungsNrOK = False

        ' If the matching row is already selected, setting Selected does not raise a new selection
        ' event; otherwise the selection handler runs and builds this preview once more.
        For Zeile As Integer = 0 To listview_rechnungen.Items.Count - 1
            If listview_rechnungen.Items.Item(Zeile).SubItems(0).Text = TextBox_Rechnungsnummer.Text Then
                RechnungsNrOK = True
                listview_rechnungen.Items(Zeile).Selected = True
                Exit For
            End If
        Next
        If Not RechnungsNrOK Then
            MessageboxSelf("Die Rechnung befindet sich nicht in der linken Auflistung. Bitte ändern Sie entsprechend die Anzahl der Rechnungen in Liste mit Hilfe des Listensymbols auf alle!", "Eingreifen erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim BonSuffix As String = ""
        Dim Marker As Integer
        Dim RechnungsNummer As Long = 0
        Dim ZahlartIndex As Integer
        Dim ArtikelCounter As Integer
        ZahlartString = ""
        Dim i As Integer
        Dim Verbindung As System.Data.OleDb.OleDbConnection
        Dim DBBefehl As System.Data.OleDb.OleDbCommand
        Dim DBLeser As System.Data.OleDb.OleDbDataReader
        Dim EfstaInfo As String


        ' The duplicate flag is read when the preview is built, so a click on the check box
        ' rebuilds the preview to show the change.
        If CheckBox_Duplikat.Checked Then
            Rechnungskopie = True
            BonSuffix = " 'DUPLIKAT' "
        Else
            Rechnungskopie = False
            BonSuffix = ""
        End If


        EFSTA_TRAC_Link = ""
        EFSTA_TRAC_Code = ""
        EFSTA_TRAC_Label = ""


        If listview_rechnungen.SelectedItems.Count > 0 Then
            Marker = listview_rechnungen.SelectedItems(0).Index
            ZahlartString = listview_rechnungen.Items(Marker).SubItems(7).Text
            EfstaInfo = listview_rechnungen.Items(Marker).SubItems(16).Text


            If EfstaInfo = "Sicherheitseinrichtung ausgefallen" Then
                EFSTA_TRAC_Link = EfstaInfo
                EFSTA_TRAC_Label = "http://www." & EfstaInfo
                EFSTA_TRAC_Code = "http://www." & EfstaInfo

            Else
                If Trim(EfstaInfo) = "" Then
                    'keine Aenderung
                Else

                    EFSTA_TRAC_Link = EfstaInfo
                    EFSTA_TRAC_Label = "http://www." & EfstaInfo
                    EFSTA_TRAC_Code = "http://www." & EfstaInfo
                End If

            End If


        End If

        ' Keeps the payment type lookup the same as in the print, so that preview and print use
        ' the same form.
        If ZahlartString.EndsWith("#") Then
            ZahlartString = ZahlartString.Replace("#", "*")
        End If
        If ZahlartString = "" Or ZahlartString = "Barabschluss ohne Druck" Then
            ZahlartString = "BAR Rechnung"
        End If

        ZahlartIndex = 0

        For i = 1 To MaxZahlungsartenAnzahl

            If Zahlungsarten(i).Bezeichnung = ZahlartString Then
                ZahlartIndex = i
                Exit For
            End If
        Next


        ' Overrides go into the shared array here too and stay there until the form closes.
        If ComboBox_AlternativerDrucker.Text <> "" Then
            'Überschreiben zum Test möglich!
            Zahlungsarten(ZahlartIndex).Drucker = ComboBox_AlternativerDrucker.Text
        End If


        If ComboBox_Formular.Text <> "" Then
            'Überschreiben zum Test möglich!
            Zahlungsarten(ZahlartIndex).Formular = ComboBox_Formular.Text
        End If


        If Zahlungsarten(ZahlartIndex).Formular <> "" Or Zahlungsarten(ZahlartIndex).Drucker <> "" Then

            With DruckDaten
                If listview_rechnungen.SelectedItems.Count > 0 Then
                    .Bedienername = ComboBox_bediener.Text
                    .Bedienernummer = ComboBox_bediener.SelectedIndex
                    .Bonnummer = listview_rechnungen.Items(Marker).SubItems(6).Text
                    .Datum = Date.Parse(listview_rechnungen.Items(Marker).SubItems(5).Text)
                    .Kundennummer = TextBox_Kundennummer.Text
                    .PunkteAlt = 0
                    .PunkteNeu = 0
                    .Rechnungsnummer = CLng(TextBox_Rechnungsnummer.Text)
                    .RechnungsPrefix = Zahlungsarten(ZahlartIndex).Prefix
                    .Tischnummer = CInt(listview_rechnungen.Items(Marker).SubItems(1).Text)
                    .Zahlart = "" 'reservieren
                    .Zusatztextunten = Zahlungsarten(ZahlartIndex).BeschriftungAmBon
                    .BarTeilbetrag = 0 'wird reserviert
                    .Trinkgeld = 0
                    .Gegeben = CDbl(listview_rechnungen.Items(Marker).SubItems(10).Text)
                    .Rueckgeld = CDbl(listview_rechnungen.Items(Marker).SubItems(11).Text)

                    .KartenDatenBankomatKredit = Kartendaten
                    .Ausgabenummer = 0

                    .Sitzplatz = 0
                Else 'workaround fuer zimmerrechnung
                    .Bedienername = ComboBox_bediener.Text
                    .Bedienernummer = ComboBox_bediener.SelectedIndex
                    .Bonnummer = "00000000000000"
                    .Datum = Now
                    .Kundennummer = TextBox_Kundennummer.Text
                    .PunkteAlt = 0
                    .PunkteNeu = 0
                    .Rechnungsnummer = CLng(TextBox_Rechnungsnummer.Text)
                    .RechnungsPrefix = Zahlungsarten(ZahlartIndex).Prefix
                    .Tischnummer = 0
                    .Zahlart = "" 'reservieren
                    .Zusatztextunten = Zahlungsarten(ZahlartIndex).BeschriftungAmBon
                    .BarTeilbetrag = 0 'wird reserviert
                    .Trinkgeld = 0
                    .Gegeben = 0
                    .Rueckgeld = 0
                    .KartenDatenBankomatKredit = ""
                    .Ausgabenummer = 0

                    .Sitzplatz = 0
                End If


                ' Same capacity as the print: at most 1000 lines, starting at slot 1.
                ReDim .DruckArtikel(1000)

                ArtikelCounter = 1

                Verbindung = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & IO.Path.Combine(FlexX_Datenverzeichnis, ComboBox_Datenbank.Text) & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
                DBBefehl = New System.Data.OleDb.OleDbCommand
                DBBefehl.Connection = Verbindung
                DBBefehl.CommandText = "SELECT * FROM Umsaetze WHERE Rechnungsnummer=?"
                DBBefehl.Parameters.AddWithValue("Rechnungsnummer", CLng(TextBox_Rechnungsnummer.Text))
                Verbindung.Open()
                DBLeser = DBBefehl.ExecuteReader
                While DBLeser.Read
                    RechnungsNummer = DBLeser.Item("Rechnungsnummer")
                    .DruckArtikel(ArtikelCounter).Artikelbezeichnung = DBLeser.Item("Bezeichnung")


                    If Trim(.DruckArtikel(ArtikelCounter).Artikelbezeichnung) = "" Then .DruckArtikel(ArtikelCounter).Artikelbezeichnung = "-"
                    .DruckArtikel(ArtikelCounter).Artikelnummer = DBLeser.Item("PLU")
                    .DruckArtikel(ArtikelCounter).Menge = DBLeser.Item("Menge")

                    .DruckArtikel(ArtikelCounter).Preis = DBLeser.Item("Verkaufspreis")
                    .DruckArtikel(ArtikelCounter).Steuer = DBLeser.Item("Steuer")

                    .DruckArtikel(ArtikelCounter).Zusatztext = ""
                    .DruckArtikel(ArtikelCounter).InterneSubID = ArtikelCounter
                    .DruckArtikel(ArtikelCounter).InterneID = ArtikelCounter
                    .DruckArtikel(ArtikelCounter).Untertisch = 0
                    ArtikelCounter = ArtikelCounter + 1

                End While
                DBLeser.Close()
                Verbindung.Close()
                ' On an unknown invoice only the duplicate flag is reset; the overrides stay until
                ' closing.
                If RechnungsNummer = 0 Then
                    MessageboxSelf("Rechnung " & TextBox_Rechnungsnummer.Text & " wurde im System nicht gefunden!", "Ungülige Rechnungsnummer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Rechnungskopie = False
                    Exit Sub
                End If

                GlobalerZahlungsartIndex = ZahlartIndex

                IstInNachdruck = True
                NachdruckInfo = frm_OffenePosten.ErmittleAllesAusserParagraph(listview_rechnungen.Items(Marker).SubItems(12).Text)

                ' Cleared before the build so that a room booking number stored earlier in
                ' DruckDaten does not show up on this preview.
                DruckDaten.ZimmerBuchungsNummer = ""

                ' The fourth argument is True here and False in the print, and the output goes to
                ' the visible preview panel rather than TempPanel.
                ErstelleRechnung(Report, Panel_Rechnungsvorschau, Zahlungsarten(ZahlartIndex).Formular, True, Zahlungsarten(ZahlartIndex).Drucker, DruckDaten)
                IstInNachdruck = False
                NachdruckInfo = ""


            End With


        Else
            MessageboxSelf("Bitte definieren Sie den Zieldrucker und Formular für diese Zahlungsart (Backoffice - Zahlungsarten)", "Kein Drucker/Formular definiert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub
    Private Sub ComboBox_Zahlart_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Zahlart.SelectedIndexChanged


    End Sub
    Private Sub ComboBox_Datenbank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Datenbank.SelectedIndexChanged

    End Sub
    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        ' Prints the list as it is currently loaded, so a larger or smaller limit changes what is
        ' printed.
        DruckeListeA4Universal(listview_rechnungen, "Rechnungsnachdruck Liste", "", 0.02, 8)
    End Sub
    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "CSV files (*.CSV)|*.csv"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The file is opened with its associated program only when the export reports success.
            If ExportListViewToCSV(saveFileDialog1.FileName, listview_rechnungen) Then
                System.Diagnostics.Process.Start(saveFileDialog1.FileName)
            End If
        End If
    End Sub
    Private Sub PictureBox_Aktualisieren_Click(sender As Object, e As EventArgs) Handles PictureBox_Aktualisieren.Click
        ' Back to the default limit of the 3000 newest invoices.
        MaxRechnungenZeigen = 3000
        ZeigeRechnungen()
    End Sub
    Private Sub PictureBox_Alle_Click(sender As Object, e As EventArgs) Handles PictureBox_Alle.Click
        ' Raises the limit to 100000, so invoices beyond the default list can be found.
        MaxRechnungenZeigen = 100000
        ZeigeRechnungen()
    End Sub
    Private Sub ComboBox_Datenbank_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles ComboBox_Datenbank.SelectionChangeCommitted
    End Sub
    Private Sub ComboBox_Datenbank_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBox_Datenbank.SelectedValueChanged
        ' Choosing another sales database reloads the list from it with the default limit.
        MaxRechnungenZeigen = 3000
        ZeigeRechnungen()
    End Sub
    Private Sub TextBox_Rechnungsnummer_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Rechnungsnummer.TextChanged

    End Sub
    ''' <summary>
    ''' Emails the invoice currently built in the report, so a preview has to exist first. Without
    ''' an address, or when sending fails, the invoice goes to the default printer instead.
    ''' </summary>
    Private Sub Button_Emailversand_Click(sender As Object, e As EventArgs) Handles Button_Emailversand.Click
        If Not Panel_Rechnungsvorschau.Visible Or Not Report.IsOpen Then Exit Sub
        If Not My.Settings.EmailAktiv Then
            MessageboxSelf("Email Versand wurde nicht konfiguriert?", "Konfiguration erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The customer's email address is the default recipient; the dialog below can change
        ' recipient, subject and message through the globals.
        GlobalEmailEmpfaenger = KundenInfo.Email
        GlobalEmailBetreff = "Ihre Rechnung " & DruckDaten.Rechnungsnummer.ToString & " vom " & Now.ToString
        GlobalEmailNachricht = "Anbei Ihre Rechnung Nr. " & DruckDaten.Rechnungsnummer.ToString & vbCrLf & vbCrLf & RTFTexteFuerRechnungen(0) & vbCrLf & vbCrLf & RTFTexteFuerRechnungen(1)
        FRM_EmailNachrichtEingeben.ShowDialog()
        ' Line breaks turn into HTML breaks, so the message is sent as HTML text.
        GlobalEmailNachricht = Replace(GlobalEmailNachricht, vbCrLf, "<br>")
        GlobalEmailEmpfaenger = EntferneSonderzeichen(GlobalEmailEmpfaenger)
        ' An address counts as usable only when it is non-empty and contains "@".
        If GlobalEmailEmpfaenger <> "" And InStr(GlobalEmailEmpfaenger, "@") <> 0 Then
            Emailversand(Report, GlobalEmailEmpfaenger, False, "", "", GlobalEmailBetreff, GlobalEmailNachricht, "RechnungNr" & DruckDaten.Rechnungsnummer.ToString)
            If EmailFehlermeldung <> "" Then
                MessageboxSelf(EmailFehlermeldung & vbCrLf & "Die Rechnung wird daher auf dem Standard-Drucker ausgegeben!", "Email-Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Report.PrintDoc(False)      'VPE Report Drucken
            Else
                ' Only a successful send is logged, with the recipient in the entry text.
                SchreibeAenderungsProtokollEintrag(1, 0, BedienerIndex, 0, "Email Rechnungskopie " & TextBox_Rechnungsnummer.Text & " an " & GlobalEmailEmpfaenger, TextBox_Rechnungsnummer.Text, CLng(TextBox_Rechnungsnummer.Text))
            End If
        Else
            MessageboxSelf("Sie haben keine Email-Adresse angegeben. Die Rechnung wird daher auf dem Standard-Drucker ausgegeben!", "Email-Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Report.PrintDoc(False)      'VPE Report Drucken
        End If

    End Sub
    Private Sub CheckBox_Duplikat_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Duplikat.CheckedChanged

    End Sub
    Private Sub CheckBox_Duplikat_Click(sender As Object, e As EventArgs) Handles CheckBox_Duplikat.Click
        ' Rebuilds the preview so that the duplicate mark follows the new check box state.
        GeneriereRechnungsvorschau()
    End Sub
    Private Sub Button_Aktualisieren_Click(sender As Object, e As EventArgs) Handles Button_Aktualisieren.Click
        ' Rebuilds the preview after the printer, form or customer fields are changed.
        GeneriereRechnungsvorschau()
    End Sub
End Class
