' Exports database tables to text files with a configurable separator, and optionally to XML.
' ExportiereAusgewaehlteDatenCSVXML checks the export settings and calls ExportAccessTabelleinCSV
' once for each enabled table. That method queries an Access database through OleDb, binds the
' result to frm_DatenGrid's grid, may write an XML copy, and then passes the grid to
' ExportDataGridContentToCSVFile, which writes the file. The module-level flag
' ExporteNichtAnzeigen is shared between them: the batch export sets it so that finished files are
' not opened, and clears it at the end.
Option Compare Text

Imports System.IO
Imports System.Data.OleDb

Module mdl_CSVExport

    ''' <summary>
    ''' Writes a header line of the grid's column names, then one line per row of the grid's bound
    ''' DataTable. The column count comes from the grid but values are read from each DataRow by
    ''' position, so grid columns and table columns must match in number and order. DataSource must
    ''' hold a DataTable, and the cast runs before the Try.
    ''' </summary>
    Public Sub ExportDataGridContentToCSVFile(ByVal DatenContainer As DataGridView, ByVal Filename As String)
        Dim i, intCount As Integer, R As DataRow, DT As DataTable, strTrennzeichen As String

        ' intCount is the last column index. With 3 columns it is 2, so a separator follows
        ' columns 0 and 1 only, which gives "A;B;C" with no trailing separator.
        intCount = DatenContainer.ColumnCount - 1
        DT = CType(DatenContainer.DataSource, DataTable)

        strTrennzeichen = My.Settings.CSVTrennzeichen
        ' Option Compare Text makes this test ignore case, so "tab" also selects a tab character.
        ' Any other setting value is written literally and may be several characters long.
        If strTrennzeichen = "Tab" Then strTrennzeichen = ControlChars.Tab

        ' The file is overwritten (append is False) and written as UTF-16 with a byte order mark.
        ' Only IOException is caught here; other exceptions go to the caller.
        Try : Using sw As New StreamWriter(Filename, False, System.Text.Encoding.Unicode)
                For i = 0 To intCount
                    ' Schreibe jeden Spaltennamen, gefolgt vom Trennzeichen.
                    sw.Write(DatenContainer.Columns(i).Name)
                    If (i < intCount) Then
                        sw.Write(strTrennzeichen)
                    End If
                Next i

                sw.Write(sw.NewLine)

                ' Iterate through each data row and write each value, followed by the separator.
                For Each R In DT.Rows
                    For i = 0 To intCount
                        ' A DBNull value gives an empty field, but its separator is still written
                        ' so later columns keep their positions. Values are written with ToString
                        ' and are not quoted or escaped.
                        If Not Convert.IsDBNull(R.Item(i)) Then
                            sw.Write(R.Item(i).ToString)
                        End If
                        If (i < intCount) Then
                            sw.Write(strTrennzeichen)
                        End If
                    Next i
                    sw.Write(sw.NewLine)
                Next
            End Using : Catch e As IOException
            ' The error is shown to the user and not rethrown, so the caller continues as if the
            ' export had finished.
            Call MessageboxSelf(e.Message, "Exportfehler", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    ''' <summary>
    ''' Runs SQLString against the password-protected database file, fills a DataTable named
    ''' Zusatzinfo, shows it in frm_DatenGrid and exports it from that grid. Any exception in this
    ''' sequence is reported as a query error together with the SQL text. That includes a non-IO
    ''' error from the CSV step, since IO errors are handled there.
    ''' </summary>
    Public Sub ExportAccessTabelleinCSV(ByVal DatenbankName As String, ByVal SQLString As String, ByVal CSVDatei As String, ByVal dbPasswort As String, Optional Zusatzinfo As String = "TorleViaFlexX")

        Try
            Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenbankName & "; " & "Jet OLEDB:Database Password=" & dbPasswort & ";")
            Dim da As New OleDbDataAdapter(SQLString, cn)
            Dim dtNEU As New DataTable(Zusatzinfo)
            Dim ds As New DataSet

            ' Fill opens the closed connection itself and closes it again, so no explicit Open is
            ' needed.
            da.Fill(dtNEU)

            'Ausgabe auf dem Formular
            frm_DatenGrid.DataGridView1.DataSource = dtNEU

            ' The XML path is the CSV path with its extension swapped, for example Rechnungen.csv
            ' becomes Rechnungen.xml. The DataSet name, which carries the current time, becomes
            ' the XML root element. The file is written without a schema.
            If My.Settings.AutomatischerXMLExport = True Then
                ds.Tables.Add(dtNEU)
                ds.DataSetName = "TorleViaFlexX_XML_Export_" & Now().ToString("dd.MM.yyyy_HH.mm")
                ds.Tables(0).TableName = Zusatzinfo
                Dim XMLDatei As String = Path.ChangeExtension(CSVDatei, "xml")
                ds.WriteXml(XMLDatei, XmlWriteMode.IgnoreSchema)
            End If

            ' The CSV step below reads the rows through the grid's DataSource, which still refers
            ' to dtNEU.
            cn.Close()
            ds.Dispose()
            dtNEU.Dispose()
            da.Dispose()
            cn.Dispose()

            Call ExportDataGridContentToCSVFile(frm_DatenGrid.DataGridView1, CSVDatei)

            ' Process.Start on a file path opens it with the program associated with its
            ' extension. The batch export suppresses this through ExporteNichtAnzeigen.
            If ExporteNichtAnzeigen = False Then Process.Start(CSVDatei)

        Catch ex As Exception
            'Fehler / momentane Version unterstützt es nicht, Datumsbereiche zu vergleichen ..
            Call MessageboxSelf("Diese Datenbankabfrage brachte einen Fehler, daher kann kein Ergebnis angezeigt werden!" & vbCrLf & vbCrLf & SQLString, "SQL-Fehler in der Abfrage", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Writes each table enabled in the settings to a fixed file name in Ordnername.
    ''' ZeitSpannenSQLString is appended directly after the table name, so an empty string selects
    ''' the whole table and a non-empty one needs its own leading space. Only the four sales and log
    ''' tables get this filter, and they are skipped in DemoModus. The master-data tables are
    ''' exported unfiltered in every mode.
    ''' </summary>
    Public Sub ExportiereAusgewaehlteDatenCSVXML(ByVal Ordnername As String, ByVal ZeitSpannenSQLString As String, ByVal Umsatzdatenbank As String, ByVal Protokolldatenbank As String)

        ' Set before any export so that no file is opened. Each ExportAccessTabelleinCSV call
        ' handles its own errors, so one failing table does not stop the later ones.
        ExporteNichtAnzeigen = True
        If DemoModus = False Then
            'Export von Tabellen aus der Umsatzdatenbank
            If My.Settings.Export_Rechnungen = True Then
                If FRM_DateiExportFortschritt.Visible Then

                    FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Exportiere Rechnungen ..."
                    ' DoEvents lets the label repaint before the export blocks the UI thread.
                    Call Application.DoEvents()


                End If
                ' Rechnungen, Umsaetze and Tagesabschluesse all come from the Umsatzdatenbank
                ' file; Protokoll comes from Protokolldatenbank.
                Call ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, Umsatzdatenbank), "SELECT * FROM Rechnungen" & ZeitSpannenSQLString, Path.Combine(Ordnername, "Rechnungen.csv"), DatenbankPasswort, "Rechnungen")
            End If
            If My.Settings.Export_Artikelumsaetze = True Then
                If FRM_DateiExportFortschritt.Visible Then
                    FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Exportiere Artikelumsätze ..."
                    Call Application.DoEvents()

                End If
                Call ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, Umsatzdatenbank), "SELECT * FROM Umsaetze" & ZeitSpannenSQLString, Path.Combine(Ordnername, "Artikelumsätze.csv"), DatenbankPasswort, "Umsaetze")
            End If

            If My.Settings.Export_Tagab = True Then
                If FRM_DateiExportFortschritt.Visible Then
                    FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Exportiere Tagesabschlüsse ..."
                    Call Application.DoEvents()

                End If
                Call ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, Umsatzdatenbank), "SELECT * FROM Tagesabschluesse" & ZeitSpannenSQLString, Path.Combine(Ordnername, "Tagesabschlüsse.csv"), DatenbankPasswort, "Tagesabschluesse")
            End If

            If My.Settings.Export_Protokoll = True Then

                'Format in der Protokoll.bfp:
                '	*** ID	Datum	Text
                '1	2021-03-11 11:18:19.000	Datenbank Art_von_Datenbank_Name wurde repariert.
                '2	2021-03-11 11:23:56.000	Bit in DB Art_von_Datenbank_Name reorganisiert
                '3	2021-03-11 11:32:55.000	Datenbank Art_von_Datenbank_Name wurde repariert.

                If FRM_DateiExportFortschritt.Visible Then
                    FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Exportiere Änderungsprotokoll ..."
                    Call Application.DoEvents()

                End If
                Call ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, Protokolldatenbank), "SELECT * FROM Protokoll" & ZeitSpannenSQLString, Path.Combine(Ordnername, "Änderungsprotokoll.csv"), DatenbankPasswort, "Protokoll")
            End If

        Else
            Call MessageboxSelf("In der Demoversion werden nicht alle Datensätze exportiert." & vbCrLf & vbCrLf & "Umsatzdatenbanken wurden nicht exportiert!", "Demoversion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If

        'Export von Tabellen aus der Artikeldatenbank
        If My.Settings.Export_Artikelstamm = True Then
            If FRM_DateiExportFortschritt.Visible Then
                FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Exportiere Artikeldaten ..."
                Call Application.DoEvents()

            End If

            ' The master-data databases have fixed file names inside FlexX_Datenverzeichnis.
            Call ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"), "SELECT * FROM Artikel", Path.Combine(Ordnername, "Artikeldaten.csv"), DatenbankPasswort, "Artikel")
        End If

        'Export von Tabellen aus der Kundendatenbank
        If My.Settings.Export_Kundendatenbank = True Then
            If FRM_DateiExportFortschritt.Visible Then
                FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Exportiere Kundendaten ..."
                Call Application.DoEvents()

            End If

            Call ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, "Gast.bfp"), "SELECT * FROM Gast", Path.Combine(Ordnername, "Kundendaten.csv"), DatenbankPasswort, "Gast")
        End If

        If My.Settings.Export_Zeiterfassung = True Then
            'Export der Zeiterfassung
            If FRM_DateiExportFortschritt.Visible Then
                FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Exportiere Zeiterfassung ..."
                Call Application.DoEvents()

            End If

            ' Zeiterfassung and Lagerzugang are opened with an empty string in place of
            ' DatenbankPasswort.
            Call ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, "Zeiterfassung.bfp"), "SELECT * FROM Zeiterfassung", Path.Combine(Ordnername, "Zeiterfassung.csv"), "", "Zeiterfassung")
        End If

        If My.Settings.Export_Kassenbuch = True Then
            'Export des Kassenbuchs
            If FRM_DateiExportFortschritt.Visible Then
                FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Exportiere Kassenbuch ..."
                Call Application.DoEvents()

            End If

            Call ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, "Kassenbuch.bfp"), "SELECT * FROM kassenbuch", Path.Combine(Ordnername, "Kassenbuch.csv"), DatenbankPasswort, "kassenbuch")
        End If

        If My.Settings.Export_Lagerzugaenge = True Then
            'Export der Lagerzugänge
            If FRM_DateiExportFortschritt.Visible Then
                FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Exportiere Lagerbewegungen ..."
                Call Application.DoEvents()

            End If

            Call ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, "Lagerzugang.bfp"), "SELECT * FROM Lagerzugang", Path.Combine(Ordnername, "Lagerbewegungen.csv"), "", "Lagerzugang")
        End If

        ' Both branches also require EFSTA_active. Land 0 runs EfstaDEPExport from a fixed start
        ' date up to now, land 2 runs MDL_EFSTADE.EfstaDEPExportD, and any other value exports
        ' nothing here.
        If My.Settings.Export_Efsta = True Then
            'Export einer kompletten EFSTA-DEP-Datei bei Aktivität egal ob Deutschland oder Niederlande
            If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 0 Then
                If FRM_DateiExportFortschritt.Visible Then
                    FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Erstelle DEP.JSON Export ..."
                    Call Application.DoEvents()

                End If

                Call EfstaDEPExport(Ordnername, Date.Parse("01.01.2016"), Now)
            End If

            'Export & Upload wird automatisch einmal täglich durchgeführt
            'Hier Anstoßen
            'Export einer kompletten DESFinV-K-Datei bei Aktivität egal ob Deutschland oder ....
            If My.Settings.EFSTA_active = True And My.Settings.EFSTA_Land = 2 Then
                If FRM_DateiExportFortschritt.Visible Then
                    FRM_DateiExportFortschritt.Label_Ausgabe.Text = "Erstelle DESFinV-K Export ..."
                    Call Application.DoEvents()

                End If

                Call MDL_EFSTADE.EfstaDEPExportD(Ordnername)
            End If

        End If
        ' Reset so that later single exports open their files again.
        ExporteNichtAnzeigen = False
    End Sub

End Module
