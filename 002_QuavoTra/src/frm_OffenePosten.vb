' Lists invoices from an Access database selected in the combo box, and lets the user mark them
' paid or open and keep a memo note on each. The Zahlart column marks each invoice: "*" means open
' and "#" means paid. ZeigeOffeneRechnungen rebuilds the list for the current database and
' checkbox state. Selecting a row copies its number and Zahlart into labels, and those labels are
' what the save and toggle handlers act on. The user-editable part of the memo sits between "§"
' markers, and the three string functions at the end split and merge it. Text comparison mode
' makes plain string comparisons case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.IO
Imports System.Data.OleDb


Public Class frm_OffenePosten

    Private Sub frm_OffenePosten_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event suppresses the standard help-mode behaviour, so only the form's own
        ' help, looked up by form name, is shown.
        e.Cancel = True
        Call ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

    Private Sub frm_OffenePosten_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' With an empty invoice-number label, SpeichereOPInfo exits at once, so nothing can be
        ' saved until a row is selected.
        Label_Zahlart.Text = ""
        Label_Rechnungsnummer.Text = ""
        Label_Gast.Text = ""


        ' The combo box must be filled before listing, because the connection string is built from
        ' ComboBox_Datenbank.Text.
        BefuelleComboMitUmsatzDatenbanken(ComboBox_Datenbank, False)
        ZeigeOffeneRechnungen()


    End Sub

    Public Sub ZeigeOffeneRechnungen()

        ' "#" lists paid invoices and "*" lists open ones, and the marker is substituted into a
        ' LIKE '%…%' filter on Zahlart.
        Dim OffeneMarkierung As String = ""

        If CheckBox_bereitsbezahlteanzeigen.Checked = True Then
            OffeneMarkierung = "#"
            Label1.Text = "Bereits bezahlte Rechnungen:"
            btn_bezahltmarkieren.Text = "Als unbezahlt markieren"
            RichTextBox_memobearbeitbar.Enabled = False
        Else
            OffeneMarkierung = "*"
            Label1.Text = "Noch offene Posten:"
            btn_bezahltmarkieren.Text = "Speichern und als bezahlt markieren"
            RichTextBox_memobearbeitbar.Enabled = True
        End If

        'ListView anpassen
        With listview_OffeneRechnungen
            ' Clear removes columns as well as items, so the columns are re-added on every call.
            ' The selection and export code read sub-items by these fixed positions: 0 number, 3
            ' Zahlart, 4 customer, 5 memo, 6 cash and 7 non-cash.
            .Clear()
            .Columns.Add("Rec.", 60, HorizontalAlignment.Center)
            .Columns.Add("Summe", 70, HorizontalAlignment.Right)
            .Columns.Add("Datum", 100, HorizontalAlignment.Left)
            .Columns.Add("Zahlart", 150, HorizontalAlignment.Left)
            .Columns.Add("Kunde/Gast", 120, HorizontalAlignment.Left)
            ' The memo column has zero width, so it stays hidden but still holds the full
            ' Info_memo text for selection and export.
            .Columns.Add("Info", 0, HorizontalAlignment.Left)
            .Columns.Add("Bar", 60, HorizontalAlignment.Left)
            .Columns.Add("UnBar", 60, HorizontalAlignment.Left)
        End With

        Dim Zahl As Object

        Dim Liste As Object

        listview_OffeneRechnungen.Items.Clear()

        Dim FlexXBuchungenDB As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & ComboBox_Datenbank.Text & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim FlexXBuchungenBefehl As New OleDbCommand
        FlexXBuchungenBefehl.Connection = FlexXBuchungenDB
        ' Newest invoices come first, and at most 10000 rows are returned.
        FlexXBuchungenBefehl.CommandText = "SELECT TOP 10000 * FROM Rechnungen WHERE Zahlart like'%" & OffeneMarkierung & "%' ORDER by Rechnungsnummer DESC"
        Dim FlexXBuchungenFundstellen As OleDbDataReader = Nothing
        Try
        FlexXBuchungenDB.Open()
        FlexXBuchungenFundstellen = FlexXBuchungenBefehl.ExecuteReader()

        Do While FlexXBuchungenFundstellen.Read()
            Zahl = FlexXBuchungenFundstellen.Item("Rechnungsnummer").ToString

            Liste = listview_OffeneRechnungen.Items.Add(Zahl)

            Liste.UseItemStyleForSubItems = False
            ' The displayed total is the sum of cash and non-cash amounts, formatted to two
            ' decimals; for example, 12.5 and 7.25 give 19.75.
            Liste.SubItems.Add((FormatNumber(FlexXBuchungenFundstellen.Item("SummeBar") + FlexXBuchungenFundstellen.Item("SummeUnBar"), 2)))
            Liste.SubItems.Add(FlexXBuchungenFundstellen.Item("Datum").ToString)
            Liste.SubItems.Add(FlexXBuchungenFundstellen.Item("Zahlart").ToString)
            Liste.SubItems.Add(FlexXBuchungenFundstellen.Item("Gast").ToString)
            Liste.SubItems.Add(FlexXBuchungenFundstellen.Item("Info_memo").ToString)
            Liste.SubItems.Add(FormatNumber(FlexXBuchungenFundstellen.Item("Summebar"), 2))
            Liste.SubItems.Add(FormatNumber(FlexXBuchungenFundstellen.Item("Summeunbar"), 2))

        Loop
        Finally
            ' Reader and connection are closed even when the query throws; the exception itself
            ' still propagates to the caller.
            If FlexXBuchungenFundstellen IsNot Nothing Then FlexXBuchungenFundstellen.Close()
            FlexXBuchungenDB.Close()
        End Try

    End Sub


    Private Sub ComboBox_Datenbank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Datenbank.SelectedIndexChanged
        ZeigeOffeneRechnungen()
    End Sub

    Private Sub listview_OffeneRechnungen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listview_OffeneRechnungen.SelectedIndexChanged

        If listview_OffeneRechnungen.SelectedItems.Count > 0 Then ' Nur wenn ein Eintrag in der Liste markiert ist

            ' The full memo goes to the read-only box, while the editable box receives only the
            ' part between the "§" markers, or an empty string if there are none.
            Dim Nummer As Integer = listview_OffeneRechnungen.SelectedItems(0).Index
            Label_Rechnungsnummer.Text = listview_OffeneRechnungen.Items(Nummer).SubItems(0).Text
            Label_Zahlart.Text = listview_OffeneRechnungen.Items(Nummer).SubItems(3).Text

            RichTextBox_memo.Text = listview_OffeneRechnungen.Items(Nummer).SubItems(5).Text
            RichTextBox_memobearbeitbar.Text = ErmittleParagraphAusText(listview_OffeneRechnungen.Items(Nummer).SubItems(5).Text)

            If listview_OffeneRechnungen.Items(Nummer).SubItems(4).Text <> "" Then
                ' The label below reads KundenInfo after this lookup by customer number; Trim
                ' drops the outer spaces left when salutation or name fields are empty.
                LadeKundenDatenbank(listview_OffeneRechnungen.Items(Nummer).SubItems(4).Text, "", "")

                Label_Gast.Text = listview_OffeneRechnungen.Items(Nummer).SubItems(4).Text & vbNewLine & Trim(KundenInfo.Anrede & " " & KundenInfo.Titel & " " & KundenInfo.Vorname & " " & KundenInfo.Nachname) & vbNewLine & KundenInfo.Firma & vbNewLine & KundenInfo.Adresse & vbNewLine & KundenInfo.Plz & " " & KundenInfo.Ort & " " & KundenInfo.Land
            Else
                Label_Gast.Text = ""
            End If

        End If

    End Sub

    Private Sub CheckBox_bereitsbezahlteanzeigen_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_bereitsbezahlteanzeigen.CheckedChanged
        ZeigeOffeneRechnungen()
    End Sub

    Private Sub btn_bezahltmarkieren_Click(sender As Object, e As EventArgs) Handles btn_bezahltmarkieren.Click
        Dim Text As String = ""

        ' The toggle swaps every marker. If Zahlart contains "#", all "#" become "*" (unpaid);
        ' otherwise all "*" become "#", so "Bar *" becomes "Bar #". A Zahlart with neither marker
        ' stays unchanged, but the "bezahlt" note is still added.
        If InStr(Label_Zahlart.Text, "#", vbTextCompare) <> 0 Then
            Label_Zahlart.Text = Replace(Label_Zahlart.Text, "#", "*", , , vbTextCompare)
            Text = "Als unbezahlt markiert am " & FormatDateTime(Now(), DateFormat.ShortDate)
        Else
            Label_Zahlart.Text = Replace(Label_Zahlart.Text, "*", "#", , , vbTextCompare)
            Text = "Als bezahlt markiert am " & FormatDateTime(Now(), DateFormat.ShortDate)
        End If

        ' The note carries today's date, so repeated clicks on the same day add it only once.
        If InStr(RichTextBox_memobearbeitbar.Text, Text, vbTextCompare) = 0 Then ' Text nur hinzufügen, wenn noch nicht vorhanden
            RichTextBox_memobearbeitbar.Text = RichTextBox_memobearbeitbar.Text & vbNewLine & Text
        End If

        SpeichereOPInfo(Label_Zahlart.Text)
    End Sub

    Private Sub RichTextBox_memobearbeitbar_KeyUp(sender As Object, e As KeyEventArgs) Handles RichTextBox_memobearbeitbar.KeyUp


        ' "§" delimits the editable section, so typing it would shift where ErsetzeParagraph and
        ' ErmittleParagraphAusText split the memo.
        If InStr(RichTextBox_memobearbeitbar.Text, "§", vbTextCompare) <> 0 Then RichTextBox_memobearbeitbar.Text = RichTextBox_memobearbeitbar.Text.Replace("§", "")

        If InStr(RichTextBox_memobearbeitbar.Text, "#", vbTextCompare) <> 0 Then RichTextBox_memobearbeitbar.Text = RichTextBox_memobearbeitbar.Text.Replace("#", "")


        ' Anführungszeichen 

        If InStr(RichTextBox_memobearbeitbar.Text, "'", vbTextCompare) <> 0 Then RichTextBox_memobearbeitbar.Text = RichTextBox_memobearbeitbar.Text.Replace("'", "")

        If InStr(RichTextBox_memobearbeitbar.Text, """", vbTextCompare) <> 0 Then RichTextBox_memobearbeitbar.Text = RichTextBox_memobearbeitbar.Text.Replace("""", "")

        ' Any occurrence of "SELECT", in any case, replaces the whole editable text with a
        ' warning.
        If InStr(UCase(RichTextBox_memobearbeitbar.Text), "SELECT", vbTextCompare) <> 0 Then RichTextBox_memobearbeitbar.Text = "### Datenbankmanipulaton nicht erlaubt ###"


    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        SpeichereOPInfo(Label_Zahlart.Text)
    End Sub

    ''' <summary>
    ''' Merges the edited section into the stored memo and writes both memo and Zahlart for the
    ''' selected invoice. Afterwards it reloads the list and clears the selection labels and boxes,
    ''' so a further save needs a new selection.
    ''' </summary>
    Public Sub SpeichereOPInfo(ByVal ZahlartString As String)
        If Label_Rechnungsnummer.Text = "" Then Exit Sub

        Dim NewInfo = ErsetzeParagraph(RichTextBox_memo.Text, RichTextBox_memobearbeitbar.Text)

        Dim Library As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & ComboBox_Datenbank.Text & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim LibraryBefehl As New OleDbCommand

        Dim SQLString As String

        SQLString = "UPDATE Rechnungen SET " _
        & "Info_memo=?, " _
        & "zahlart=? " _
        & "WHERE Rechnungsnummer=" & Label_Rechnungsnummer.Text


        LibraryBefehl.Connection = Library
        Try
        Library.Open()

        LibraryBefehl = New OleDbCommand(SQLString, Library)
        ' OLE DB binds "?" parameters by position, so these two Add calls must stay in the order
        ' Info_memo, zahlart.
        LibraryBefehl.Parameters.Add("?", OleDbType.LongVarWChar).Value = NewInfo
        LibraryBefehl.Parameters.Add("?", OleDbType.VarWChar).Value = ZahlartString
        LibraryBefehl.ExecuteNonQuery()

        Finally
            Library.Close()
            LibraryBefehl.Dispose()
            Library.Dispose()
        End Try

        RichTextBox_memo.Text = NewInfo
        ZeigeOffeneRechnungen()
        Label_Rechnungsnummer.Text = ""
        Label_Zahlart.Text = ""
        RichTextBox_memo.Text = ""
        RichTextBox_memobearbeitbar.Text = ""


    End Sub

    ''' <summary>
    ''' Returns everything after the first "§", with all "§" removed, or "" if there are fewer than
    ''' two. For "Alt§Neu§", the first "§" is at 4, the remainder "Neu§" yields "Neu"; for "A§B§C"
    ''' the result is "BC".
    ''' </summary>
    Public Function ErmittleParagraphAusText(ByVal inhalt As String) As String

        If InStr(inhalt, "§", vbTextCompare) = 0 Then Return ""

        Dim Paragraphnummer As Integer = InStr(inhalt, "§", vbTextCompare)
        Dim Teilinhalt As String = Strings.Right(inhalt, inhalt.Length - Paragraphnummer)
        Dim Paragraphnummer2 = InStr(Teilinhalt, "§", vbTextCompare)

        If Paragraphnummer2 = 0 Then Return ""

        Dim Ergebnis = Teilinhalt.Replace("§", "")
        Return Ergebnis

    End Function

    ''' <summary>
    ''' Keeps the text before the first "§" and replaces everything from there with "§" + new text +
    ''' "§". For example, "Alt§x§" with "neu" gives "Alt§neu§". Without any "§", the new section is
    ''' appended, so "Alt" gives "Alt§neu§".
    ''' </summary>
    Public Function ErsetzeParagraph(ByVal urspruenglich As String, ByVal neuertext As String) As String

        If urspruenglich = "" Or InStr(urspruenglich, "§", vbTextCompare) = 0 Then Return urspruenglich & "§" & neuertext & "§"

        Dim Paragraphnummer As Integer = InStr(urspruenglich, "§", vbTextCompare)
        Dim teil1 As String = Strings.Left(urspruenglich, Paragraphnummer - 1)
        Dim neuerInhalt = teil1 & "§" & neuertext & "§"

        Return neuerInhalt

    End Function


    ''' <summary>
    ''' Returns the text before the first "§" with line breaks removed, or the whole input unchanged
    ''' when there is no "§".
    ''' </summary>
    Public Function ErmittleAllesAusserParagraph(ByVal inhalt As String) As String

        If InStr(inhalt, "§", vbTextCompare) = 0 Then Return inhalt

        Dim Paragraphnummer As Integer = InStr(inhalt, "§", vbTextCompare)
        Dim teil1 As String = Strings.Left(inhalt, Paragraphnummer - 1)
        teil1 = teil1.Replace(vbNewLine, "")

        Return teil1

    End Function

    Private Sub btn_Listendruck_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btn_Listenexport_Click(sender As Object, e As EventArgs) Handles btn_Listenexport.Click
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        FolderBrowserDialog1.ShowNewFolderButton = True
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            If CheckBox_bereitsbezahlteanzeigen.Checked = False Then
                ' Slashes in the date are replaced because they would otherwise act as path
                ' separators in the file name.
                ExportiereListViewNachCSV(System.IO.Path.Combine(FolderBrowserDialog1.SelectedPath, "OP-Liste_" & Now.ToShortDateString.Replace("/", "-") & ".csv"), Me.listview_OffeneRechnungen)
            Else
                ExportiereListViewNachCSV(System.IO.Path.Combine(FolderBrowserDialog1.SelectedPath, "OP-Liste_(bereits bezahlt)_" & Now.ToShortDateString.Replace("/", "-") & ".csv"), Me.listview_OffeneRechnungen)

            End If
        End If

    End Sub

    Public Sub ExportiereListViewNachCSV(ByVal Dateiname As String, ByVal Liste As ListView)
        ' The writer below opens in append mode, so the old file is deleted first; otherwise a
        ' second export on the same day would append to it. A failed delete is ignored.
        Try : File.Delete(Dateiname) : Catch : End Try

        Dim Zeile As String = ""
        With Me
            Using ausgabedatei As New StreamWriter(Dateiname, True)
                ' Hier die Titelzeile ausgeben:
                ausgabedatei.WriteLine(("Rechnungsnummer; Summe; Datum; Zahlart; Kundennummer; Info; Bar; Unbar"))

                ' Alle Listview-Zeilen ausgeben:
                For Each Zeile2 As ListViewItem In Liste.Items
                    ' Only the memo column is rewritten so that each record stays on one line with
                    ' eight fields. Semicolons become commas, LF becomes a space and CR a comma,
                    ' so "a;b" + CRLF + "c" becomes "a,b, c".
                    Zeile = Zeile2.SubItems.Item(5).Text
                    Zeile = Zeile.Replace(";", ",")
                    Zeile = Zeile.Replace(Chr(10), " ")
                    Zeile = Zeile.Replace(Chr(13), ",")
                    ausgabedatei.WriteLine((Zeile2.SubItems.Item(0).Text) & "; " & (Zeile2.SubItems.Item(1).Text) & "; " & (Zeile2.SubItems.Item(2).Text) & "; " & (Zeile2.SubItems.Item(3).Text) & "; " & (Zeile2.SubItems.Item(4).Text) & "; " & Zeile & "; " & (Zeile2.SubItems.Item(6).Text) & "; " & (Zeile2.SubItems.Item(7).Text))
                Next

            End Using
        End With
    End Sub

End Class
