Option Compare Text

Imports System.Reflection

''' <summary>
''' Importiert Artikel aus einer CSV-Datei in die Artikel.bfp: Datei einlesen (Trennzeichen aus der Kopfzeile wie beim
''' Kundenimport), Spalten den Feldern der ArtikelStructure zuordnen (gleichnamige Spalten automatisch), dann jede Zeile
''' über AktualisiereArtikelInDatenbank schreiben: vorhandene Artikelnummern werden aktualisiert, neue angelegt.
''' </summary>
Public Class frm_Artikelimport

    ''' <summary>Zeile 0 ist die Kopfzeile; Zuordnung(x) ist das Artikelfeld für Spalte x.</summary>
    Public Zeilen As New List(Of String())
    ''' <summary>
    ''' Zuordnung starts empty, so the Artikelnummer check in btn_import_Click fails until a file
    ''' has been read. LeseCSVDatei then sizes it to the header's column count.
    ''' </summary>
    Public Zuordnung() As String = {}
    ''' <summary>
    ''' Only rows actually written are counted; skipped rows are not. ImportiereArtikel resets the
    ''' count to 0 on each run.
    ''' </summary>
    Public AnzahlImportiert As Integer

    ''' <summary>
    ''' The combo gets an empty entry, meaning no mapping, and the field names of ArtikelStructure.
    ''' These names are what Zuordnung stores and what GetField looks up during the import.
    ''' </summary>
    Private Sub frm_Artikelimport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox_CSVDatei.Text = My.Settings.ImportDatei & ""
        ComboBox_Datensatz.Items.Clear()
        ComboBox_Datensatz.Items.Add("")
        For Each Feld As FieldInfo In GetType(ArtikelStructure).GetFields()
            ' Date fields are left out because the type switch in ImportiereArtikel has no case
            ' for them.
            If Feld.FieldType IsNot GetType(Date) Then ComboBox_Datensatz.Items.Add(Feld.Name)
        Next
        lbl_status.Text = ""
    End Sub

    Private Sub btn_CSVDateiAuswaehlen_Click(sender As Object, e As EventArgs) Handles btn_CSVDateiAuswaehlen.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        TextBox_CSVDatei.Text = OpenFileDialog1.FileName
        ' The path is saved so that Load fills it in the next time the form opens.
        My.Settings.ImportDatei = TextBox_CSVDatei.Text
        My.Settings.Save()
        LeseCSVDatei()
    End Sub

    Private Sub btn_Testimport_Click(sender As Object, e As EventArgs) Handles btn_Testimport.Click
        LeseCSVDatei()
    End Sub

    Sub LeseCSVDatei()
        Zeilen.Clear()
        ListBox1.Items.Clear()
        If Not IO.File.Exists(TextBox_CSVDatei.Text) Then
            MessageboxSelf("Die Datei '" & TextBox_CSVDatei.Text & "' existiert nicht!", "Datei fehlt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Das Trennzeichen, das in der Kopfzeile überwiegt, sonst Tabulator.
        Dim Kopf As String = IO.File.ReadLines(TextBox_CSVDatei.Text).FirstOrDefault() & ""
        Dim Kommas As Integer = Kopf.Count(Function(c) c = ","c), Semikolons As Integer = Kopf.Count(Function(c) c = ";"c), Tabs As Integer = Kopf.Count(Function(c) c = ControlChars.Tab)
        Dim Trennzeichen As String = ControlChars.Tab
        ' Comma or semicolon wins only if its count is greater than the other two counts combined.
        ' For example, "Nr;Name;Preis" has 2 semicolons against 0 + 0, so semicolon is chosen. A
        ' header with 2 commas and 2 semicolons meets neither test and falls back to tab.
        If Kommas > Semikolons + Tabs Then Trennzeichen = "," Else If Semikolons > Kommas + Tabs Then Trennzeichen = ";"
        lbl_Trennzeichen.Text = "Trennzeichen: " & If(Trennzeichen = ",", "Komma", If(Trennzeichen = ";", "Semikolon", "Tabulator"))
        Using Leser As New FileIO.TextFieldParser(TextBox_CSVDatei.Text, System.Text.Encoding.Default)
            Leser.SetDelimiters(Trennzeichen)
            Leser.HasFieldsEnclosedInQuotes = True
            While Not Leser.EndOfData
                Dim Felder() As String = Leser.ReadFields()
                ' Only real field arrays reach Zeilen, so later indexing never meets Nothing.
                If Felder Is Nothing Then Continue While
                ' Zeilen holds trimmed fields, while ListBox1 shows the fields as read.
                Zeilen.Add(Felder.Select(Function(f) Trim(f)).ToArray())
                ListBox1.Items.Add(String.Join(" | ", Felder))
            End While
        End Using
        If Zeilen.Count = 0 Then Exit Sub
        ' Zuordnung has one entry per header column. Data rows may be shorter or longer than the
        ' header; the import allows for this with Math.Min and the key column check.
        ReDim Zuordnung(Zeilen(0).Length - 1)
        For x As Integer = 0 To Zeilen(0).Length - 1
            ' A header text that equals a field name in the combo is mapped to that field
            ' automatically. Any other header is left unmapped as "".
            If ComboBox_Datensatz.Items.Contains(Zeilen(0)(x)) Then Zuordnung(x) = ComboBox_Datensatz.Items(ComboBox_Datensatz.Items.IndexOf(Zeilen(0)(x))).ToString Else Zuordnung(x) = ""
        Next
        lbl_spalten.Text = "Anzahl Spalten: " & Zeilen(0).Length.ToString
        lbl_zeilen.Text = "Anzahl Datensätze: " & (Zeilen.Count - 1).ToString
        ZeigeHeader()
    End Sub

    Sub ZeigeHeader()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        If Zeilen.Count = 0 Then Exit Sub
        For x As Integer = 0 To Zeilen(0).Length - 1
            ListBox2.Items.Add(Zeilen(0)(x))
            ' Line x of ListBox3 belongs to line x of ListBox2. That is why ListBox2.SelectedIndex
            ' can index Zuordnung directly.
            ListBox3.Items.Add("- " & Zuordnung(x))
        Next
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        lbl_zuordnung.Text = "Artikelfeld zu Importdatensatz " & ListBox2.SelectedItem.ToString & ":"
        ComboBox_Datensatz.SelectedItem = Zuordnung(ListBox2.SelectedIndex)
    End Sub

    ''' <summary>
    ''' This one handler serves both buttons, and the sender decides: remove writes "", assign
    ''' writes the combo text. The index is saved first because ZeigeHeader clears ListBox2 and
    ''' loses the selection, which is then restored.
    ''' </summary>
    Private Sub btn_zuordnen_Click(sender As Object, e As EventArgs) Handles btn_zuordnen.Click, btn_entfernen.Click
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        Dim Index As Integer = ListBox2.SelectedIndex
        Zuordnung(Index) = If(sender Is btn_entfernen, "", ComboBox_Datensatz.Text)
        ZeigeHeader()
        ListBox2.SelectedIndex = Index
    End Sub

    Private Sub btn_import_Click(sender As Object, e As EventArgs) Handles btn_import.Click
        ' The article number is the key that matches rows to stored articles, so without it no row
        ' can be imported.
        If Not Zuordnung.Contains("Artikelnummer") Then
            MessageboxSelf("Sie müssen mindestens die Artikelnummer einem Importdatensatz zuordnen!", "Datensätze fehlen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ImportiereArtikel()
        MessageboxSelf(AnzahlImportiert.ToString & " Artikel wurden importiert.", "Artikelimport", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every row is built in the single entry Artikelliste(MaxArtikelAnzahlEver) and written from
    ''' there. The list is loaded again at the end.
    ''' </summary>
    Sub ImportiereArtikel()
        Me.Cursor = Cursors.WaitCursor
        AnzahlImportiert = 0
        ' The search filter is cleared so that LadeArtikelDatenbank(0, "") loads unfiltered.
        ArtikelSucheSQLGlobal = ""
        LadeArtikelDatenbank(0, "")
        Dim Slot As Integer = MaxArtikelAnzahlEver
        Dim NrSpalte As Integer = Array.IndexOf(Zuordnung, "Artikelnummer")
        ' Math.Max keeps the maximum at least 1 even when the file has only a header.
        ' ProgressBar1.Value later takes z from 1 to Zeilen.Count - 1, which never exceeds the
        ' maximum.
        ProgressBar1.Maximum = Math.Max(1, Zeilen.Count - 1)
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        ' This flag is True only when a Lager column is mapped. It is set just for this loop and
        ' reset to False after it.
        AuchLagerStandAktualisieren = Zuordnung.Contains("Lager1") Or Zuordnung.Contains("Lager2") Or Zuordnung.Contains("Lager3")
        For z As Integer = 1 To Zeilen.Count - 1
            Dim Felder() As String = Zeilen(z)
            ' A row is skipped, and not counted, when it is too short to reach the key column or
            ' its key is empty after EntferneSonderzeichen.
            If NrSpalte >= Felder.Length OrElse EntferneSonderzeichen(Felder(NrSpalte)) = "" Then Continue For
            ' Vorhandenen Artikel laden, damit nicht zugeordnete Felder erhalten bleiben; neue Artikel mit Steuersatz 1.
            Artikelliste(Slot) = New ArtikelStructure
            ' Resetting the entry first means an article number that is not found leaves
            ' Artikelnummer empty. The check below reads that as a new article.
            LadeArtikelDatenbank(Slot, EntferneSonderzeichen(Felder(NrSpalte)))
            If Artikelliste(Slot).Artikelnummer = "" Then
                With Artikelliste(Slot)
                    ' New articles get Steuersatz(1) for all six tax fields. Any mapped Steuer
                    ' column overrides these values in the loop below.
                    .Steuer1 = Steuersatz(1) : .Steuer2 = Steuersatz(1) : .Steuer3 = Steuersatz(1)
                    .Steuer4 = Steuersatz(1) : .Steuer5 = Steuersatz(1) : .Steuer6 = Steuersatz(1)
                End With
            End If
            ' Als ValueType gehalten: eine als Object gehaltene Struktur würde bei jeder Übergabe kopiert.
            Dim Box As ValueType = Artikelliste(Slot)
            ' Math.Min stops at the shorter of the row and the mapping, so extra or missing fields
            ' cause no index error.
            For x As Integer = 0 To Math.Min(Felder.Length, Zuordnung.Length) - 1
                If Zuordnung(x) = "" Then Continue For
                Dim Feld As FieldInfo = GetType(ArtikelStructure).GetField(Zuordnung(x))
                Dim Wert As String = Felder(x)
                ' Only String, Double, Int32 and Boolean fields are written. A mapped field of any
                ' other type keeps its loaded value.
                Select Case Type.GetTypeCode(Feld.FieldType)
                    Case TypeCode.String
                        ' Text is cut to 255 characters. Only AllergeneInfo and Webtext keep their
                        ' special characters; all other text passes through EntferneSonderzeichen.
                        Feld.SetValue(Box, Strings.Left(If(Feld.Name = "AllergeneInfo" Or Feld.Name = "Webtext", Wert, EntferneSonderzeichen(Wert)), 255))
                    Case TypeCode.Double
                        Feld.SetValue(Box, ImportZahl(Wert))
                    Case TypeCode.Int32
                        ' CInt rounds half to even. For example, "2,5" gives 2.5, which becomes 2,
                        ' and "3,5" gives 3.5, which becomes 4.
                        Feld.SetValue(Box, CInt(ImportZahl(Wert)))
                    Case TypeCode.Boolean
                        ' The comparison is made on the lower-cased value. "Ja" becomes "ja" and
                        ' gives True, while "0", "nein" and "" give False.
                        Feld.SetValue(Box, {"1", "-1", "ja", "j", "x", "true", "wahr"}.Contains(Wert.ToLower))
                End Select
            Next
            ' SetValue changed only the boxed copy, so the box is cast back and stored in the
            ' array.
            Artikelliste(Slot) = CType(Box, ArtikelStructure)
            ' An article without a description takes its article number as the description.
            If Artikelliste(Slot).Artikelbezeichnung = "" Then Artikelliste(Slot).Artikelbezeichnung = Artikelliste(Slot).Artikelnummer
            AktualisiereArtikelInDatenbank(Slot)
            AnzahlImportiert += 1
            ProgressBar1.Value = z
            lbl_status.Text = "Datensatz " & z.ToString & " von " & (Zeilen.Count - 1).ToString
            ' DoEvents lets the progress bar and status label repaint while the loop runs.
            Application.DoEvents()
        Next
        AuchLagerStandAktualisieren = False
        SchreibeAenderungsProtokollEintrag(2, 0, BedienerIndex, 0, "Artikelimport: " & AnzahlImportiert.ToString & " Artikel aus " & IO.Path.GetFileName(TextBox_CSVDatei.Text), "", 0)
        ' Artikelliste is reloaded from the database after the single entry has been used for
        ' every row.
        LadeArtikelDatenbank(0, "")
        ProgressBar1.Visible = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>Zahlen mit Komma oder Punkt als Dezimalzeichen (z.B. 3,50 oder 3.50); leere und falsche Werte ergeben 0.</summary>
    Private Function ImportZahl(Wert As String) As Double
        ' For example, "1.234,50 €" becomes "1.234,50" after spaces and € are removed. Because it
        ' contains a comma, the dots are dropped and the comma becomes a dot, giving "1234.50" =
        ' 1234.5. "3.50" has no comma and is parsed as 3.5.
        Wert = Wert.Replace(" ", "").Replace("€", "")
        If Wert.Contains(",") Then Wert = Wert.Replace(".", "").Replace(",", ".")
        Dim Ergebnis As Double
        If Double.TryParse(Wert, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, Ergebnis) Then Return Ergebnis
        Return 0
    End Function

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

End Class
