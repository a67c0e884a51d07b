Option Compare Text

Imports System.Data.OleDb

''' <summary>
''' Küchendisplay von der Kasse aus (Backoffice, Sondertaste "Ferndisplay Abruf") und Archivansicht des Ferndisplays:
''' zeigt die Einträge der Ferndisplay.bfp nach Display, Tisch und offen/erledigt. "Abrufen" setzt Abruf (das Display
''' zeigt den Gang dann in der Abruffarbe), "zurück auf das Display" holt erledigte Einträge wieder zurück.
''' </summary>
Public Class frm_Ferndisplay

    ''' <summary>
    ''' Default filter: the first combo entry means all displays, because only SelectedIndex &gt; 0
    ''' adds a display condition; no table, and only open entries.
    ''' </summary>
    Private Sub frm_Ferndisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox_Kennung.SelectedIndex = 0
        TextBox_Tisch.Text = ""
        RadioButton_offen.Checked = True
        If Ferndisplaymode Then
            ' Archivansicht des Displays: nur die eigene Kennung.
            If ComboBox_Kennung.Items.Contains(My.Settings.FerndisplayKennung) Then ComboBox_Kennung.Text = My.Settings.FerndisplayKennung
            RadioButton_Archiv.Checked = True
        ElseIf Application.OpenForms("frm_buchen") IsNot Nothing AndAlso Tischnummer > 0 Then
            TextBox_Tisch.Text = Tischnummer.ToString
        End If
        ZeigeFerndisplay()
    End Sub

    ''' <summary>
    ''' Each call returns a new, unopened connection to Ferndisplay.bfp in the data folder; the
    ''' caller opens and closes it.
    ''' </summary>
    Function FerndisplayVerbindung() As OleDbConnection
        Return New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & IO.Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp") & "; Jet OLEDB:Database Password=;")
    End Function

    Sub ZeigeFerndisplay()
        With ListView_Ferndisplay
            ' Clear also removes the columns, which is why they are added again on every refresh.
            .Clear()
            .Columns.Add("Datum", 130, HorizontalAlignment.Left)
            .Columns.Add("Tisch", 55, HorizontalAlignment.Right)
            .Columns.Add("Menge", 60, HorizontalAlignment.Right)
            .Columns.Add("Artikel", 290, HorizontalAlignment.Left)
            .Columns.Add("Speisenfolge", 110, HorizontalAlignment.Left)
            .Columns.Add("Bediener", 110, HorizontalAlignment.Left)
            .Columns.Add("Display", 100, HorizontalAlignment.Left)
            .Columns.Add("Status", 90, HorizontalAlignment.Left)
        End With
        ' Without the database file the headers are shown over an empty list, and the count label
        ' reads offline.
        If Not IO.File.Exists(IO.Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp")) Then Label_Anzahl.Text = "Kasse offline" : Exit Sub
        Dim Verbindung As OleDbConnection = FerndisplayVerbindung()
        ' OleDb binds ? placeholders by position. Each filter below therefore appends its SQL text
        ' and its parameter together, in the same order. TOP 1000 combined with the descending
        ' sort keeps the newest 1000 entries. The archive radio button picks NichtMehrSichtbar
        ' True.
        Dim Befehl As New OleDbCommand("SELECT TOP 1000 * FROM Ferndisplay WHERE NichtMehrSichtbar=?", Verbindung)
        Befehl.Parameters.AddWithValue("@NichtMehrSichtbar", RadioButton_Archiv.Checked)
        If ComboBox_Kennung.SelectedIndex > 0 Then
            Befehl.CommandText &= " AND Ferndisplaykennung=?"
            Befehl.Parameters.AddWithValue("@Ferndisplaykennung", ComboBox_Kennung.Text)
        End If
        ' Text in the table box that is not numeric is simply ignored as a filter.
        If IsNumeric(TextBox_Tisch.Text) Then
            Befehl.CommandText &= " AND Tisch=?"
            Befehl.Parameters.AddWithValue("@Tisch", CInt(TextBox_Tisch.Text))
        End If
        Befehl.CommandText &= " ORDER BY Datum DESC"
        Verbindung.Open()
        Dim Leser As OleDbDataReader = Befehl.ExecuteReader()
        While Leser.Read()
            Dim Zeile As ListViewItem = ListView_Ferndisplay.Items.Add(CDate(Leser("Datum")).ToString("dd.MM.yyyy HH:mm:ss"))
            ' The row keeps the record ID in Tag; AendereMarkierte reads it back to update that
            ' record.
            Zeile.Tag = CInt(Leser("ID"))
            Zeile.SubItems.Add(Leser("Tisch").ToString)
            Zeile.SubItems.Add(FormatNumber(Leser("Menge"), 2))
            Zeile.SubItems.Add(Leser("Bezeichnung").ToString)
            Zeile.SubItems.Add(Leser("Speisenfolge").ToString)
            Zeile.SubItems.Add(Leser("Bediener").ToString)
            Zeile.SubItems.Add(Leser("Ferndisplaykennung").ToString)
            ' Done takes precedence over called off: a record with both flags shows as done, in
            ' grey.
            If CBool(Leser("Ausgestrichen")) Then
                Zeile.SubItems.Add("erledigt")
                Zeile.ForeColor = Color.Gray
            ElseIf CBool(Leser("Abruf")) Then
                Zeile.SubItems.Add("abgerufen")
                Zeile.BackColor = My.Settings.FerndisplayFarbe3
            Else
                Zeile.SubItems.Add("offen")
            End If
        End While
        Leser.Close()
        Verbindung.Close()
        Label_Anzahl.Text = ListView_Ferndisplay.Items.Count.ToString & " Einträge"
    End Sub

    ''' <summary>Führt die Änderung für jeden markierten Eintrag aus (per ID) und zeigt die Liste neu.</summary>
    Sub AendereMarkierte(SQL As String)
        ' Nothing is changed when no rows are selected; the hint is shown instead.
        If ListView_Ferndisplay.SelectedItems.Count = 0 Then
            MessageboxSelf("Bitte markieren Sie zuerst die Einträge in der Liste!", "Keine Auswahl", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Verbindung As OleDbConnection = FerndisplayVerbindung()
        Verbindung.Open()
        ' All selected IDs share one open connection, and each one is updated with its own command
        ' whose only parameter fills the ? in SQL.
        For Each Zeile As ListViewItem In ListView_Ferndisplay.SelectedItems
            Dim Befehl As New OleDbCommand(SQL, Verbindung)
            Befehl.Parameters.AddWithValue("@ID", CInt(Zeile.Tag))
            Befehl.ExecuteNonQuery()
        Next
        Verbindung.Close()
        ' The reload applies the current filter, so rows restored while the archive view is open
        ' disappear from it, since NichtMehrSichtbar is now False.
        ZeigeFerndisplay()
    End Sub

    Private Sub btn_abrufen_Click(sender As Object, e As EventArgs) Handles btn_abrufen.Click
        AendereMarkierte("UPDATE Ferndisplay SET Abruf=True WHERE ID=?")
    End Sub

    Private Sub btn_wiederherstellen_Click(sender As Object, e As EventArgs) Handles btn_wiederherstellen.Click
        ' Clearing both flags makes the entry open and visible on the display again; its Abruf
        ' flag is left as it was.
        AendereMarkierte("UPDATE Ferndisplay SET Ausgestrichen=False, NichtMehrSichtbar=False WHERE ID=?")
    End Sub

    ''' <summary>
    ''' Clicking a radio button or committing a display choice reloads at once, while a change to
    ''' the table number takes effect only through this button.
    ''' </summary>
    Private Sub btn_anzeigen_Click(sender As Object, e As EventArgs) Handles btn_anzeigen.Click, RadioButton_offen.Click, RadioButton_Archiv.Click, ComboBox_Kennung.SelectionChangeCommitted
        ZeigeFerndisplay()
    End Sub

    Private Sub btn_Konfiguration_Click(sender As Object, e As EventArgs) Handles btn_Konfiguration.Click
        ' The list is not reloaded after the configuration dialog closes.
        frm_FerndisplayLokalKonfiguration.ShowDialog()
    End Sub

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub

End Class
