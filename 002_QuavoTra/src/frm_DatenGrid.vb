''' <summary>
''' Ablage für die Tabelle eines Datenexports: ExportAccessTabelleinCSV (mdl_CSVExport.vb) füllt DataGridView1 mit dem
''' Abfrageergebnis und schreibt die CSV-Datei aus diesem Raster. Das Formular selbst wird dabei nicht angezeigt.
''' </summary>
Public Class frm_DatenGrid

End Class
