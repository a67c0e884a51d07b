''' <summary>
''' Lists the sales archive database files in the data directory together with each archive's first
''' and last invoice date, and merges the selected archives into one combined archive file.
''' ZeigeArchive rebuilds the list whenever the form loads, the refresh picture is clicked, or the
''' combined archive is created or deleted. Merging appends a source archive's Umsaetze rows and
''' then its Rechnungen rows to the combined file through two OleDb connections. If the combined
''' file does not yet exist, the first selected archive is copied to become it. The selection
''' handler enables merging only when at least two archives other than the combined one are
''' selected.
''' </summary>
Public Class FRM_Archive

    Private Sub FRM_Archive_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ZeigeArchive()
    End Sub

    Public Sub ZeigeArchive()
        ' The wait cursor is set and DoEvents repaints before the slow file scan; the Finally
        ' block restores the default cursor even if opening an archive throws.
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Try
        '-----------------------------------Gesamtarchiv löschen erlauben?
        If IO.File.Exists(IO.Path.Combine(FlexX_Datenverzeichnis, "Umsaetze_Gesamtarchiv.bfp")) = True Then
            Button_ArchivLoeschen.Enabled = True
        Else
            Button_ArchivLoeschen.Enabled = False
        End If
        Dim dats() As String
        Dim db As String
        Dim DatumMin As Date
        Dim DatumMax As Date

        Dim LV_Artikelgruppen_Column As ColumnHeader
        With ListView_Archive
            'mit Spaltenüberschriften bennennen
            .Clear()
            ' The ID column has width 0, so it is hidden; it holds the file's index in dats, not a
            ' database key.
            LV_Artikelgruppen_Column = .Columns.Add("ID", 0, HorizontalAlignment.Left)
            LV_Artikelgruppen_Column = .Columns.Add("Archiv", 200, HorizontalAlignment.Left)
            LV_Artikelgruppen_Column = .Columns.Add("erste Buchung", 145, HorizontalAlignment.Center)
            LV_Artikelgruppen_Column = .Columns.Add("letzte Buchung", 145, HorizontalAlignment.Center)
        End With

        '------------------------Archive
        dats = System.IO.Directory.GetFiles(FlexX_Datenverzeichnis)
        For i = 0 To UBound(dats)
            ' Any file whose path contains both "Umsaetze" and ".bfp" (case-insensitive) is
            ' listed, so the combined archive itself appears here too.
            If InStr(dats(i).ToString, "Umsaetze", CompareMethod.Text) <> 0 And InStr(dats(i).ToString, ".bfp", CompareMethod.Text) <> 0 Then
                ' The display name is the file path with the directory text and the extension
                ' removed; Button_ArchivErstellen_Click later rebuilds the path from this name
                ' plus ".bfp".
                db = Replace(dats(i).ToString, FlexX_Datenverzeichnis, "", 1, -1, CompareMethod.Text)
                db = Replace(db, ".bfp", "", 1, -1, CompareMethod.Text)

                '-----------------------------------Liste anzeigen
                Dim lvitemListe = ListView_Archive.Items.Add(i)
                lvitemListe.UseItemStyleForSubItems = False
                lvitemListe.SubItems.Add(db)


                ' Date.MinValue marks "no row found", so an archive with an empty Rechnungen table
                ' shows blank date cells instead of 01.01.0001.
                DatumMin = Date.MinValue
                DatumMax = Date.MinValue
                Using connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & dats(i).ToString & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
                Dim command As New OleDb.OleDbCommand
                Dim dr As OleDb.OleDbDataReader
                command.Connection = connection
                ' Ascending TOP 1 gives the earliest invoice date; the descending query below
                ' reuses the open connection to get the latest.
                command.CommandText = "SELECT TOP 1 Datum FROM Rechnungen ORDER BY Datum"
                connection.Open()
                dr = command.ExecuteReader
                While dr.Read
                    DatumMin = dr("Datum")
                    Exit While
                End While
                dr.Close()
                command.CommandText = "SELECT TOP 1 Datum FROM Rechnungen ORDER BY Datum DESC"
                dr = command.ExecuteReader
                While dr.Read
                    DatumMax = dr("Datum")
                    Exit While
                End While
                dr.Close()
                connection.Close()
                End Using

                lvitemListe.SubItems.Add(If(DatumMin = Date.MinValue, "", DatumMin.ToString("dd.MM.yyyy HH:mm:ss")))
                lvitemListe.SubItems.Add(If(DatumMax = Date.MinValue, "", DatumMax.ToString("dd.MM.yyyy HH:mm:ss")))
                lvitemListe = Nothing
            End If
        Next i

        Finally
        Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub Button_verlassen_Click(sender As Object, e As EventArgs) Handles Button_verlassen.Click
        Me.Close()
    End Sub

    Private Sub PictureBox_Aktualisieren_Click(sender As Object, e As EventArgs) Handles PictureBox_Aktualisieren.Click
        ZeigeArchive()
    End Sub

    Private Sub ListView_Archive_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Archive.SelectedIndexChanged
        ' Counts only selected archives that are not the combined archive, since the combined file
        ' is the merge target and never a source.
        Dim Archivelist As Integer = 0

        For i As Integer = 0 To ListView_Archive.SelectedItems.Count - 1
            If InStr(ListView_Archive.SelectedItems(i).SubItems(1).Text, "Gesamtarchiv", CompareMethod.Text) = 0 Then
                Archivelist += 1
            End If
        Next i
        Label_ArchivAnzahl.Text = "kombinierbare Archive: " & Archivelist.ToString
        'mindestens 2 Archive müssen gewählt sein
        If Archivelist > 1 Then
            Button_ArchivErstellen.Enabled = True
        Else
            Button_ArchivErstellen.Enabled = False
        End If
    End Sub


    Private Sub Button_ArchivErstellen_Click(sender As Object, e As EventArgs) Handles Button_ArchivErstellen.Click
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        '-------------------------------------------------
        'Gesamtarchiv erstellen

        Dim Hauptdatenbank As String = ""
        Dim ZweiteDatenbank As String = ""

        ' Progress step per merge half. Every selected archive except the first (or every one, if the
        ' combined archive already exists) needs two steps (sales lines, then invoices). Example: 3
        ' selected with no combined archive gives 100 \ ((3 - 1) * 2) = 25.
        Dim i As Integer = 100 \ ((ListView_Archive.SelectedItems.Count - If(IO.File.Exists(IO.Path.Combine(FlexX_Datenverzeichnis, "Umsaetze_Gesamtarchiv.bfp")), 0, 1)) * 2)
        Dim läufer As Integer = 0
        BODrawProgress(Panel_Progressbar, läufer, Nothing, Nothing, 0, 0, "")
        Application.DoEvents()

        ' Selected rows are processed in selection order; rows naming the combined archive are
        ' skipped.
        For x As Integer = 0 To ListView_Archive.SelectedItems.Count - 1
            '------------------------------------- Archiv bestimmen
            If InStr(ListView_Archive.SelectedItems(x).SubItems(1).Text, "Gesamtarchiv", CompareMethod.Text) = 0 Then

                '---------------------------------- Archivzuweisung
                Hauptdatenbank = IO.Path.Combine(FlexX_Datenverzeichnis, "Umsaetze_Gesamtarchiv.bfp")
                ZweiteDatenbank = IO.Path.Combine(FlexX_Datenverzeichnis, ListView_Archive.SelectedItems(x).SubItems(1).Text & ".bfp")

                '------------------------------------ hist. Archiv anhängen.....
                If Not IO.File.Exists(Hauptdatenbank) Then
                    ' With no combined file yet, the first source archive is copied whole and no
                    ' progress step is added, which matches the divisor in the step calculation
                    ' above.
                    IO.File.Copy(ZweiteDatenbank, Hauptdatenbank, True)
                Else

                    ' Sales lines are merged before invoices; each half advances the progress bar
                    ' by one step. Example: a step of 25 with two merged archives gives 25, 50,
                    ' 75, 100.
                    KombiniereDatenbankUmsaetze(Hauptdatenbank, ZweiteDatenbank, ListView_Archive.SelectedItems(x).SubItems(1).Text)
                    läufer += i
                    BODrawProgress(Panel_Progressbar, läufer, Nothing, Nothing, 0, 0, "")
                    Application.DoEvents()
                    KombiniereDatenbankRechnungen(Hauptdatenbank, ZweiteDatenbank, ListView_Archive.SelectedItems(x).SubItems(1).Text)
                    läufer += i
                    BODrawProgress(Panel_Progressbar, läufer, Nothing, Nothing, 0, 0, "")
                    Application.DoEvents()
                End If

            End If
        Next x

        '------------------------------------------------
        Cursor = Cursors.Default
        ' The list is rebuilt so the combined archive's new first and last dates appear, and the
        ' delete button becomes enabled.
        ZeigeArchive()
        BODrawProgress(Panel_Progressbar, 100, Nothing, Nothing, 0, 0, "")
        Label_Datensaetze.Text = "Zusammenführung abgeschlossen!"

        Application.DoEvents()
    End Sub


    Private Sub Button_ArchivLoeschen_Click(sender As Object, e As EventArgs) Handles Button_ArchivLoeschen.Click
        Dim ArchivName As String = IO.Path.Combine(FlexX_Datenverzeichnis, "Umsaetze_Gesamtarchiv.bfp")
        If IO.File.Exists(ArchivName) Then
            ' Only the combined file is removed; the individual archives it was built from stay
            ' untouched.
            IO.File.Delete(ArchivName)
        End If
        ZeigeArchive()
    End Sub

    ''' <summary>
    ''' Copies every invoice row from ZweiteDatenbank into the Rechnungen table of Hauptdatenbank,
    ''' oldest first by Datum. Both connections stay open for the whole copy, and existing rows in
    ''' the target are not checked, so merging the same archive twice adds its invoices twice.
    ''' </summary>
    Sub KombiniereDatenbankRechnungen(ByVal Hauptdatenbank As String, ByVal ZweiteDatenbank As String,
                                      ByVal DatenbankName As String)
        Dim DSum As Long = 0
        Dim l As Integer = 0
        ' The source connection reads, and Connection2 below writes to the target; both use the
        ' same database password.
        Dim Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ZweiteDatenbank & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim Command As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim SQLCommand As String = ""
        Command.Connection = Connection
        Command.CommandText = "SELECT * FROM Rechnungen ORDER BY Datum"
        Connection.Open()
        reader = Command.ExecuteReader()

        Dim Connection2 As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Hauptdatenbank & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim Command2 As New OleDb.OleDbCommand
        Connection2.Open()

        Try
        While reader.Read
            SQLCommand = "INSERT INTO Rechnungen (Datum, Rechnungsnummer, Buchungsnummer, Tisch, " &
                      "BedienerNummer, BedienerName, Zahlart, SummeBar, SummeUnbar, Einkaufspreis, Normalpreis, " &
                      "NormalpreisNetto, Gegeben, Rueckgeld, SummeA, SummeB, SummeC, SummeD, Pruefsumme, " &
                      "Kassenstation, Gast, Info_memo, TagabNr) " &
                      "values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?);"
            ' OleDb binds "?" parameters by position, so this array must list values in exactly
            ' the order of the INSERT column list. Gegeben, Rueckgeld and TagabNr are written as
            ' "0" and Pruefsumme as an empty string instead of being copied.
            Dim Werte() As String = {reader("Datum").ToString, reader("Rechnungsnummer").ToString, reader("Buchungsnummer").ToString,
                      reader("Tisch").ToString, reader("Bedienernummer").ToString, reader("Bedienername").ToString,
                      reader("Zahlart").ToString, NumGen(CDbl(reader("SummeBar"))), NumGen(CDbl(reader("SummeUnbar"))),
                      NumGen(CDbl(reader("Einkaufspreis"))), NumGen(CDbl(reader("Normalpreis"))),
                      NumGen(CDbl(reader("normalpreisnetto"))), "0",
                      "0", NumGen(CDbl(reader("SummeA"))),
                      NumGen(CDbl(reader("SummeB"))), NumGen(CDbl(reader("SummeC"))),
                      NumGen(CDbl(reader("SummeD"))), "",
                      reader("Kassenstation").ToString, reader("Gast").ToString, reader("Info_memo").ToString,
                      "0"}
            DSum += 1
            l += 1
            ' The label and message pump refresh only every 200 rows to keep the UI responsive
            ' without slowing the copy. Example: after 400 rows it reads the archive name followed
            ' by ": 400".
            If l = 200 Then
                l = 0
                Label_Datensaetze.Text = DatenbankName & ": " & DSum.ToString
                Application.DoEvents()
            End If
            '--------------------------------------------
            Command2 = New OleDb.OleDbCommand(SQLCommand, Connection2)
            For Each Wert As String In Werte
                Command2.Parameters.AddWithValue("?", Wert)
            Next
            '--------------------------------------------
            Command2.ExecuteNonQuery()
        End While

        Finally
        ' Closing in Finally releases both database files even when an insert or a value
        ' conversion throws mid-copy.
        reader.Close()
        Connection.Close()
        Connection2.Close()

        Connection2.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies every sales line from the Umsaetze table of ZweiteDatenbank into Hauptdatenbank, in
    ''' the same way and with the same progress reporting as KombiniereDatenbankRechnungen.
    ''' </summary>
    Sub KombiniereDatenbankUmsaetze(ByVal Hauptdatenbank As String, ByVal ZweiteDatenbank As String,
                                    ByVal DatenbankName As String)
        Dim DSum As Long = 0
        Dim l As Integer = 0

        Dim Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & ZweiteDatenbank & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim Command As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader
        Dim SQLCommand As String = ""
        Command.Connection = Connection
        Command.CommandText = "SELECT * FROM Umsaetze ORDER BY Datum"
        Connection.Open()
        reader = Command.ExecuteReader()

        Dim Connection2 As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Hauptdatenbank & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim Command2 As New OleDb.OleDbCommand
        Connection2.Open()

        Try
        While reader.Read
            SQLCommand = "INSERT INTO Umsaetze (Datum, Rechnungsnummer, Buchungsnummer, Tisch, " &
                              "BedienerNummer, PLU, Menge, Bezeichnung, Einkaufspreis, Normalpreis, " &
                              "Verkaufspreis, Steuer, Artikelgruppe) " &
                              "values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?);"
            ' Values follow the INSERT column order because parameters are positional; apostrophes
            ' are removed from Bezeichnung before it is copied.
            Dim Werte() As String = {reader("Datum").ToString, reader("Rechnungsnummer").ToString, reader("Buchungsnummer").ToString,
                              reader("Tisch").ToString, reader("Bedienernummer").ToString, reader("PLU").ToString,
                              NumGen(CDbl(reader("Menge"))), reader("Bezeichnung").ToString.Replace("'", ""), NumGen(CDbl(reader("Einkaufspreis"))),
                              NumGen(CDbl(reader("Normalpreis"))), NumGen(CDbl(reader("Verkaufspreis"))), NumGen(CDbl(reader("Steuer"))),
                              reader("Artikelgruppe").ToString}
            DSum += 1
            l += 1
            If l = 200 Then
                l = 0
                Label_Datensaetze.Text = DatenbankName & ": " & DSum.ToString
                Application.DoEvents()
            End If
            '--------------------------------------------
            Command2 = New OleDb.OleDbCommand(SQLCommand, Connection2)
            For Each Wert As String In Werte
                Command2.Parameters.AddWithValue("?", Wert)
            Next
            '--------------------------------------------
            Command2.ExecuteNonQuery()
        End While

        Finally
        reader.Close()
        Connection.Close()
        Connection2.Close()

        Connection2.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Formats a number with at least three and at most four decimals, using the current culture's
    ''' decimal separator. Example: 2.5 becomes "2.500", and 1.23456 is rounded to "1.2346".
    ''' </summary>
    Function NumGen(ByVal Nummer As Double) As String
        Dim returnSummeNetto As String
        returnSummeNetto = Nummer.ToString("0.000#")
        Return returnSummeNetto

    End Function


End Class
