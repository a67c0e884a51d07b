' Imports customer records from a delimited text file into the customer database. The test import
' reads the file twice. The first pass detects the delimiter and counts rows and columns. The
' second pass splits each line into dArray, where row 1 holds the header, and shows a pipe-joined
' preview. The user then maps header columns to database field names in Zuordnung, whose index
' runs parallel to dArray's columns. The import copies rows 2 onward into the shared KundenInfo
' and writes each one, so the test import must run before mapping or importing. Option Compare
' Text makes every string comparison here case-insensitive, including the mapping names and the
' header matching.
Option Compare Text

Imports System.ComponentModel

Public Class frm_Kundenimport

    ''' <summary>
    ''' Number of lines read, including the header line; the record count shown is one less.
    ''' </summary>
    Private dTotalRows As Long = 0
    ''' <summary>
    ''' The largest field count found on any line, and the upper bound for the column index in
    ''' dArray and Zuordnung.
    ''' </summary>
    Private dTotalColumns As Long = 0
    ''' <summary>
    ''' Used 1-based as (row, column); index 0 of each dimension stays unused. Before a test import,
    ''' dTotalColumns is 0, so every loop over columns is skipped.
    ''' </summary>
    Private dArray(1, 1) As String
    ''' <summary>
    ''' Holds the database field name assigned to each column; an empty entry means the column is
    ''' not imported.
    ''' </summary>
    Private Zuordnung(1) As String
    ''' <summary>
    ''' Header text of the column chosen in ListBox2. Columns are matched by this text, so columns
    ''' with the same header share one mapping.
    ''' </summary>
    Private AktuellGewaehlterImportDatensatz As String = ""
    Private Stoppen As Boolean = False

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

    Private Sub btn_Testimport_Click(sender As Object, e As EventArgs) Handles btn_Testimport.Click
        '--Variablen
        Dim Datei, Zeile, Zeichen As String
        Dim i As Long
        Dim Ergebnis_Zeile As Long = 0
        Dim Ergebnis_Spalte As Long = 0
        'Export

        Dim Exportzeile As String = ""
        Dim TrennZeichen As String = ""
        Dim Headerzeile As String = ""

        Dim AnzahlKommas As Integer = 0
        Dim AnzahlSemikolons As Integer = 0
        Dim AnzahlTabulatoren As Integer = 0

        'Array

        Dim Start1 As Long = 1
        Dim Ende1 As Long = 1
        Dim Laenge1 As Long = 0
        Dim ZeilenLaenge As Long = 0

        Dim Testzeile As String = ""

        Dim AnzahlGaenseZeichen As Long = 0

        If IO.File.Exists(TextBox_CSVDatei.Text) = False Then
            MsgBox("Datei existiert nicht")
            Exit Sub
        End If

        ListBox1.Items.Clear()
        ComboBox_Datensatz.Text = ""

        '-- Datei
        Datei = ""
        Datei = TextBox_CSVDatei.Text
        ' File number 1 is used by all passes; each pass closes it before the next one reopens it.
        FileOpen(1, Datei, OpenMode.Input)

        'Header laden mit csv-Export Erkennung
        If Not EOF(1) Then Headerzeile = LineInput(1)
        FileClose(1)

        'csv-Export Erkennung
        If InStr(Headerzeile, "ÿþI") <> 0 Then MsgBox("Kopieren Sie den Inhalt der CSV-Datei in eine neue leere Textdatei um die unsichbare Kodierung (Steuerzeichen 'ÿþI') am Anfang der Datei zu entfernen!", vbInformation, "Export Datei modifizieren") : Exit Sub

        'Trennzeichen erkennen
        For i = 1 To Headerzeile.Length
            Testzeile = Mid(Headerzeile, i, 1)
            Select Case Testzeile
                Case ","
                    AnzahlKommas += 1
                Case ";"
                    AnzahlSemikolons += 1
                Case vbTab
                    AnzahlTabulatoren += 1
                Case Else
                    'Nix
            End Select
        Next

        ' A delimiter wins only with a strict majority over the other two combined. For the header
        ' "a,b;c", the 1 comma is not more than 1 semicolon, so the choice falls through to tab,
        ' as it also does for a header without any delimiter.
        If AnzahlKommas > AnzahlSemikolons + AnzahlTabulatoren Then
            TrennZeichen = ","
            lbl_Trennzeichen.Text = "Trennzeichen der CSV-Datei: Komma"
        ElseIf AnzahlSemikolons > AnzahlKommas + AnzahlTabulatoren Then
            TrennZeichen = ";"
            lbl_Trennzeichen.Text = "Trennzeichen der CSV-Datei: Semikolon"
        Else
            TrennZeichen = vbTab
            lbl_Trennzeichen.Text = "Trennzeichen der CSV-Datei: Tabulator"
        End If

        'Anzahl Zeie und Spalten feststellen
        Try
            Datei = TextBox_CSVDatei.Text
            FileOpen(1, Datei, OpenMode.Input)
            dTotalColumns = 0

            While Not EOF(1)

                'Einlesen
                Zeile = LineInput(1)

                ' Per-line quote state: an odd count means inside a quoted field. -1 marks a
                ' quoted field that has just closed, until its delimiter is reached.
                AnzahlGaenseZeichen = 0

                Ergebnis_Zeile += 1
                ' Takes the previous line's count before it is reset; the last line is folded in
                ' after the loop.
                dTotalColumns = Math.Max(dTotalColumns, Ergebnis_Spalte)
                Ergebnis_Spalte = 0

                ZeilenLaenge = Len(Zeile)

                For i = 1 To ZeilenLaenge
                    Zeichen = Mid(Zeile, i, 1)

                    'Anführungszeichenzählen
                    If Zeichen = Chr(34) Then
                        AnzahlGaenseZeichen += 1
                        ' Tests whether the count is even (2*Int(n/2) = n), meaning a quote just
                        ' closed.
                        If AnzahlGaenseZeichen = 2 * Int(AnzahlGaenseZeichen / 2) Then
                            ' Zeichen now holds two characters, so the unquoted-delimiter test
                            ' below cannot match on this step. For "a;b";c, the quote at position
                            ' 5 closes column 1, the ';' at position 6 is skipped and resets the
                            ' state, and 'c' ends column 2.
                            Zeichen = Mid(Zeile, i, 2)
                            If Zeichen = Chr(34) & TrennZeichen Then
                                Ergebnis_Spalte += 1
                                AnzahlGaenseZeichen = -1
                            End If
                        End If
                    End If

                    'Zählen Textfeldende mit Semikolon
                    If AnzahlGaenseZeichen = 0 And Zeichen = TrennZeichen Then
                        Ergebnis_Spalte += 1
                    End If

                    'Zählen Textfeldende ohne Semikolon
                    If i = ZeilenLaenge Then
                        Ergebnis_Spalte += 1
                    End If

                    If AnzahlGaenseZeichen = -1 And Zeichen = TrennZeichen Then
                        AnzahlGaenseZeichen = 0
                    End If

                Next

            End While

            'Rückgaben
            dTotalRows = Ergebnis_Zeile
            ' The column count is the highest of all lines read, and it sizes dArray and Zuordnung
            ' for all rows.
            dTotalColumns = Math.Max(dTotalColumns, Ergebnis_Spalte)
            lbl_zeilen.Text = "Anzahl Datensätze: " & (dTotalRows - 1).ToString
            lbl_spalten.Text = "Anzahl Spalten: " & dTotalColumns.ToString
            ' ReDim without Preserve discards earlier contents, so choosing a new file clears all
            ' column mappings.
            ReDim dArray(dTotalRows, dTotalColumns)
            ReDim Zuordnung(dTotalColumns)
            FileClose(1)

            'Daten auslesen
            Ergebnis_Zeile = 0

            FileOpen(1, Datei, OpenMode.Input)

            While Not EOF(1)
                Exportzeile = ""
                Ergebnis_Zeile += 1

                ' Start1 is the first character of the current field; each field end moves it past
                ' the delimiter.
                Start1 = 1
                Ende1 = 1
                Laenge1 = 0

                'Datei einlesen

                Ergebnis_Spalte = 0

                Zeile = LineInput(1)

                AnzahlGaenseZeichen = 0

                ZeilenLaenge = Len(Zeile)

                For i = 1 To ZeilenLaenge
                    Zeichen = Mid(Zeile, i, 1)

                    'Anzahlanführungszeichen
                    If Zeichen = Chr(34) Then
                        AnzahlGaenseZeichen += 1

                        'feststellen des ersten Anführungszeichens
                        If AnzahlGaenseZeichen = 1 Then
                            Start1 = i + 1
                        End If

                        'Zählen Textfeldende mit Semikolon

                        If AnzahlGaenseZeichen = 2 * Int(AnzahlGaenseZeichen / 2) Then
                            Zeichen = Mid(Zeile, i, 2)
                            If Zeichen = Chr(34) & TrennZeichen Then
                                ' The length excludes the closing quote: for "a;b";c, Start1 = 2
                                ' and i = 5 give "a;b". Start1 then jumps past both the quote and
                                ' the delimiter.
                                Ende1 = i
                                Laenge1 = Ende1 - Start1
                                Ergebnis_Spalte += 1
                                dArray(Ergebnis_Zeile, Ergebnis_Spalte) = Mid(Zeile, Start1, Laenge1)
                                Exportzeile += dArray(Ergebnis_Zeile, Ergebnis_Spalte) & "|"
                                AnzahlGaenseZeichen = -1
                                Start1 = i + 2
                            End If
                        End If
                    End If

                    'Zählen Textfeldende mit Semikolon

                    If AnzahlGaenseZeichen = 0 And Zeichen = TrennZeichen Then
                        ' For an unquoted field, "ab;c" gives i = 3, Start1 = 1 and length 2. An
                        ' empty field such as ";;" gives length 0 and stores "".
                        Ende1 = i
                        Laenge1 = Ende1 - Start1
                        Ergebnis_Spalte += 1
                        If Laenge1 < 1 Then
                            dArray(Ergebnis_Zeile, Ergebnis_Spalte) = ""
                            'wenn leeren Datensatz, dann leeres Feld anfügen
                            Exportzeile += dArray(Ergebnis_Zeile, Ergebnis_Spalte) & "|"
                        Else
                            dArray(Ergebnis_Zeile, Ergebnis_Spalte) = Mid(Zeile, Start1, Laenge1)
                            Exportzeile += dArray(Ergebnis_Zeile, Ergebnis_Spalte) & "|"
                        End If
                        Start1 = i + 1
                    End If

                    'Zählen Textfeldende ohne Semikolon

                    If i = ZeilenLaenge Then
                        Ende1 = i
                        ' The +1 includes the last character. For "a;", position 2 ends "a" above
                        ' and then gives length 0 here, so a second empty field is stored.
                        Laenge1 = Ende1 - Start1 + 1
                        Ergebnis_Spalte += 1
                        If Laenge1 < 1 Then
                            dArray(Ergebnis_Zeile, Ergebnis_Spalte) = ""
                            'wenn leeren Datensatz, dann leeres Feld anfügen
                            Exportzeile += dArray(Ergebnis_Zeile, Ergebnis_Spalte)
                        Else
                            dArray(Ergebnis_Zeile, Ergebnis_Spalte) = Mid(Zeile, Start1, Laenge1)
                            Exportzeile += dArray(Ergebnis_Zeile, Ergebnis_Spalte)
                        End If
                        Start1 = i + 1
                    End If

                    If AnzahlGaenseZeichen = -1 And Zeichen = TrennZeichen Then AnzahlGaenseZeichen = 0
                    ' Every stored cell is trimmed and loses its apostrophes and double quotes. This runs on each
                    ' character, so it always applies to the field being built.
                    dArray(Ergebnis_Zeile, Ergebnis_Spalte) = Trim(dArray(Ergebnis_Zeile, Ergebnis_Spalte))
                    dArray(Ergebnis_Zeile, Ergebnis_Spalte) = Replace(Replace(dArray(Ergebnis_Zeile, Ergebnis_Spalte), "'", ""), Chr(34), "")

                Next
                ' The header line is previewed too, as fields joined with "|".
                ListBox1.Items.Add(Exportzeile)

            End While

            FileClose(1)

        Catch
            ' Any error in either pass lands here. The arrays keep whatever was filled, and the
            ' header view below is still refreshed.
            MsgBox("Unbekannter Importfehler - höchstwahrscheinlich ein falsches Format oder unerlaubte Zeichen!")
            FileClose(1)
        End Try

        ZeigeHeader()

    End Sub

    Private Sub btn_CSVDateiAuswaehlen_Click(sender As Object, e As EventArgs) Handles btn_CSVDateiAuswaehlen.Click

        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        TextBox_CSVDatei.Text = OpenFileDialog1.FileName
        ' The chosen file name is saved and processed. The existence check in
        ' btn_Testimport_Click rejects names that are not files.
        My.Settings.ImportDatei = TextBox_CSVDatei.Text
        My.Settings.Save()
        ' Runs the test import on the chosen file right away.
        btn_Testimport.PerformClick()

    End Sub

    Private Sub frm_Kundenimport_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form from entering its help mode; help is shown through ZeigeHilfe
        ' for this form's name instead.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Cursor = Cursors.Default
    End Sub

    Private Sub frm_Artikelimport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Restores the last chosen path without reading the file; the test import must still be
        ' run.
        TextBox_CSVDatei.Text = My.Settings.ImportDatei
    End Sub

    ''' <summary>
    ''' Rebuilds the two parallel lists, one row per column: ListBox2 shows the header text and
    ''' ListBox3 the mapping. Appending "" turns an unset cell into an empty string.
    ''' </summary>
    Sub ZeigeHeader()

        ListBox2.Items.Clear()
        ListBox3.Items.Clear()

        For x As Integer = 1 To dTotalColumns
            ListBox2.Items.Add(dArray(1, x) & "")
            ListBox3.Items.Add("- " & Zuordnung(x))
        Next

    End Sub

    Private Sub btn_entfernen_Click(sender As Object, e As EventArgs) Handles btn_entfernen.Click

        ' Clears the mapping of every column whose header matches the selection.
        For x As Long = 1 To dTotalColumns
            If dArray(1, CInt(x)) = AktuellGewaehlterImportDatensatz Then
                Zuordnung(CInt(x)) = ""
            End If
        Next
        ZeigeHeader()
    End Sub

    Private Sub btn_zuordnen_Click(sender As Object, e As EventArgs) Handles btn_zuordnen.Click


        ' Assigns the combo text to every column whose header matches the selection.
        For x As Long = 1 To dTotalColumns
            If dArray(1, CInt(x)) = AktuellGewaehlterImportDatensatz Then
                Zuordnung(CInt(x)) = ComboBox_Datensatz.Text
            End If
        Next
        ZeigeHeader()

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        If ListBox2.SelectedItems.Count > 0 Then
            AktuellGewaehlterImportDatensatz = ListBox2.SelectedItems(0).ToString
            lbl_zuordnung.Text = "Datenbankfeld zu Importdatensatz " & AktuellGewaehlterImportDatensatz & ":"
            ComboBox_Datensatz.Text = ""
            ' If several columns share the header, the combo shows the last one's mapping.
            For x As Long = 1 To dTotalColumns
                If dArray(1, CInt(x)) = AktuellGewaehlterImportDatensatz Then
                    ComboBox_Datensatz.Text = Zuordnung(CInt(x))
                End If
            Next

        End If

    End Sub

    Private Sub ComboBox_Datensatz_KeyUp(sender As Object, e As KeyEventArgs) Handles ComboBox_Datensatz.KeyUp
        ' Clears the text on every key release, so a field name can only be set by choosing it
        ' from the list.
        ComboBox_Datensatz.Text = ""
    End Sub

    Private Sub btn_import_Click(sender As Object, e As EventArgs) Handles btn_import.Click

        Dim Eingabe As String = ""
        Dim Antwort As DialogResult
        Dim Pflichtfelder As Boolean = False
        Dim KundenNummer As Long

        '--Header prüfen auf Pflichtfelder
        For i As Integer = 1 To dTotalColumns
            If Zuordnung(i) = "Firma" Or Zuordnung(i) = "Vorname" Or Zuordnung(i) = "Nachname" Then Pflichtfelder = True
        Next

        If Pflichtfelder = False Then MessageboxSelf("Sie müssen mindestens Firma, Vorname oder Nachname als Importdatensätze angeben!", "Datensätze fehlen", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

        '--Datensätze löschen
        If CheckBox_anfuegen.Checked = False Then

            Antwort = MessageboxSelf("Möchten Sie wirklich alle vorhandenen Kundendaten mit den importierten Kundendaten überschreiben?", "Kundendaten überschreiben", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            If Antwort = DialogResult.No Then Exit Sub

            Eingabe = InputboxSelf("Geben Sie als Sicherheitsbestätigung den Code '124578' ein!", "Sicherheitsabfrage Kundendaten überschreiben", "", False)

            ' Any other input cancels before anything is deleted.
            If Eingabe <> "124578" Then Exit Sub
        End If

        If CheckBox_anfuegen.Checked = False Then
            LoescheAlleKundenAusDatenbank()
            LadeKundenDatenbank("", "", "")
            KundenNummer = 1
        Else
            LadeKundenDatenbank("", "", "")
            ' When appending, numbering continues after MaxKundenAnzahl as read by the reload just
            ' before.
            KundenNummer = MaxKundenAnzahl + 1
        End If


        ProgressBar1.Visible = True
        btn_stopp.Visible = True
        lbl_status.Visible = True
        ' Value runs from 2 to dTotalRows, so it stays within Minimum and Maximum. A file with
        ' only a header imports nothing.
        ProgressBar1.Maximum = CInt(dTotalRows)
        ProgressBar1.Minimum = 1
        Stoppen = False

        '---Datensätze im Array prüfen
        For x As Integer = 2 To dTotalRows

            ' Checked once per row. DoEvents below lets the stop click be processed, and rows
            ' already written are kept.
            If Stoppen = True Then Exit For

            For y As Integer = 1 To dTotalColumns

                'Daten-Infobereich
                lbl_status.Text = "Datensatz " & (x - 1).ToString & " von " & (dTotalRows - 1).ToString
                ProgressBar1.Value = x
                Application.DoEvents()

                ' Unmapped columns and unknown names fall through without effect.
                Select Case Zuordnung(y)

                    Case "Kundennummer"
                        KundenInfo.Kundennummer = dArray(x, y)
                    Case "Anrede"
                        KundenInfo.Anrede = dArray(x, y)
                    Case "Titel"
                        KundenInfo.Titel = dArray(x, y)
                    Case "Firma"
                        KundenInfo.Firma = dArray(x, y)
                    Case "Vorname"
                        KundenInfo.Vorname = dArray(x, y)
                    Case "Nachname"
                        KundenInfo.Nachname = dArray(x, y)
                    Case "Land"
                        KundenInfo.Land = dArray(x, y)
                    Case "Plz"
                        KundenInfo.Plz = dArray(x, y)
                    Case "Ort"
                        KundenInfo.Ort = dArray(x, y)
                    Case "Adresse"
                        KundenInfo.Adresse = dArray(x, y)
                    Case "LLand"
                        KundenInfo.LLand = dArray(x, y)
                    Case "LOrt"
                        KundenInfo.LOrt = dArray(x, y)
                    Case "LAdresse"
                        KundenInfo.LAdresse = dArray(x, y)
                    Case "Telefon1"
                        KundenInfo.Telefon1 = dArray(x, y)
                    Case "Telefon2"
                        KundenInfo.Telefon2 = dArray(x, y)
                    Case "Email"
                        KundenInfo.Email = dArray(x, y)
                    Case "UID"
                        KundenInfo.UID = dArray(x, y)
                    Case "Freifeld"
                        KundenInfo.Freifeld = dArray(x, y)

                End Select

            Next

            'Kundennummer erstellen
            If KundenInfo.Kundennummer = "" Then KundenInfo.Kundennummer = "111110000" & KundenNummer.ToString
            KundenInfo.KarteAktiv = False
            ' Left-pads to 10 characters with '1': number "42" gives card "1111111142", and
            ' "1111100007" stays as it is.
            KundenInfo.Kartennummer = Strings.Right("1111111111" & KundenInfo.Kundennummer, 10)
            KundenInfo.Kontostand = 0
            KundenInfo.Kredit = False
            KundenInfo.Kredithoehe = 0
            KundenInfo.Kurzname = Trim(KundenInfo.Vorname & " " & KundenInfo.Nachname)
            KundenInfo.PunkteSystemAktiv = False
            KundenInfo.EinEuroProXPunkte = 10
            ' This later assignment leaves the value at 1.
            KundenInfo.EinEuroProXPunkte = 1

            'In Datenbank abspeichern
            If CheckBox_dupletten.Checked = True Then
                ' With duplicate checking on, the row is written only when PruefeObKundeExistiert
                ' returns 0.
                If PruefeObKundeExistiert() = 0 Then AktualisiereKundeInDatenbank(KundenInfo.Kundennummer)
            Else
                AktualisiereKundeInDatenbank(KundenInfo.Kundennummer)
            End If

            ' Every row is collected in the shared KundenInfo, which is cleared here before the
            ' next row's fields are assigned.
            ClearKundeninfoStruktur()

            KundenNummer += 1

        Next

        'Frisch laden
        LadeKundenDatenbank("", "", "")

        ProgressBar1.Visible = False
        btn_stopp.Visible = False
        lbl_status.Visible = False
        ' The form closes after the import, including when it was stopped early.
        Me.Close()
    End Sub

    Private Sub btn_stopp_Click(sender As Object, e As EventArgs) Handles btn_stopp.Click
        Stoppen = True
    End Sub

    Private Sub ComboBox_Datensatz_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Datensatz.SelectedIndexChanged

    End Sub

    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged

    End Sub
End Class
