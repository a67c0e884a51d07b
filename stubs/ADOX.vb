' Stand-in for the ADOX catalog and Jet's compaction (COM parts of the Jet engine, not to be had here):
' CreateObject("ADOX.Catalog") finds this class by its ProgId; Create makes the empty database file
' that the OleDb stand-in (stubs/OleDb.vb) keeps as SQLite. CompactDatabase compacts a file by VACUUM.
Imports System.Data.OleDb
Imports System.IO

Namespace Global.ADOX
    <Runtime.InteropServices.ProgId("ADOX.Catalog")>
    Public Class Catalog
        ' As with ADOX, an existing file is an error.
        Public Sub Create(Verbindungstext As String)
            Dim Datei = JetSql.Dateiname(Verbindungstext)
            If File.Exists(Datei) Then Throw New IOException("Die Datenbank '" & Datei & "' ist bereits vorhanden.")
            Mono.Data.Sqlite.SqliteConnection.CreateFile(Datei)
        End Sub
    End Class
End Namespace

Public Module JetWartung
    ' The password is not used: the stand-in files have none.
    Public Sub CompactDatabase(Datei As String, Passwort As String)
        Using Verbindung As New OleDbConnection("Data Source=" & Datei)
            Verbindung.Open()
            Call New OleDbCommand("VACUUM", Verbindung).ExecuteNonQuery()
        End Using
    End Sub
End Module
