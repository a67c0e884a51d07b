' Stand-in for the Jet/Access engine behind System.Data.OleDb (no Jet engine can be had here): the OleDb
' members the program calls. Each .bfp file is an SQLite database (Mono.Data.Sqlite); the Jet SQL the
' program sends is translated where SQLite differs, and text written into number, date and yes/no
' columns is converted with the regional settings, as Jet does.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic.CompilerServices
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Public Property ConnectionString As String
        Friend Verbindung As SqliteConnection
        Friend Spaltentypen As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

        Shared Sub New()
            For Each Typ In {GetType(JetNocase), GetType(JetLike), GetType(JetIsNumeric), GetType(JetString), GetType(JetLen)}
                SqliteFunction.RegisterFunction(Typ)
            Next
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(Verbindungstext As String)
            ConnectionString = Verbindungstext
        End Sub

        ' Like Jet, a missing file is not created here.
        Public Sub Open()
            If Verbindung IsNot Nothing Then Throw New InvalidOperationException("Die Verbindung ist bereits geöffnet.")
            Dim Datei = JetSql.Dateiname(ConnectionString)
            ' Jet reports a missing file as an OleDbException; here it is a FileNotFoundException,
            ' which a caller catching only OleDbException does not catch.
            If Not File.Exists(Datei) Then Throw New FileNotFoundException("Die Datei '" & Datei & "' wurde nicht gefunden.", Datei)
            Verbindung = New SqliteConnection("Data Source=" & Datei & ";Version=3;FailIfMissing=True;Synchronous=Off")
            Verbindung.Open()
        End Sub

        Public Sub Close()
            If Verbindung IsNot Nothing Then Verbindung.Dispose()
            Verbindung = Nothing
            Spaltentypen.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property CommandTimeout As Integer = 30
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(Befehlstext As String, Verbindung As OleDbConnection)
            CommandText = Befehlstext
            Connection = Verbindung
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using Befehl = JetSql.Befehl(Me)
                Return Befehl.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(JetSql.Tabelle(Me))
        End Function

        ' Nothing when there is no row, e.g. after an UPDATE.
        Public Function ExecuteScalar() As Object
            Dim Ergebnis = JetSql.Tabelle(Me)
            If Ergebnis.Rows.Count = 0 Then Return Nothing
            Return Ergebnis.Rows(0)(0)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' Parameters are bound by position to the ? marks; their names do not count, as with Jet.
    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Function AddWithValue(Name As String, Wert As Object) As OleDbParameter
            Dim Parameter As New OleDbParameter With {.Value = Wert}
            Add(Parameter)
            Return Parameter
        End Function

        ''' <summary>
        ''' The OleDbType is ignored: the value is converted only by the type of the column
        ''' JetSql.Befehl finds for its ? mark, not to the type named here as OleDb does.
        ''' </summary>
        Public Overloads Function Add(Name As String, Typ As OleDbType) As OleDbParameter
            Return AddWithValue(Name, Nothing)
        End Function
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    ' The rows are read at once, so no lock stays on the file while the program loops over them.
    Public Class OleDbDataReader
        Implements IDisposable
        Private ReadOnly Daten As DataTable
        Private Zeile As Integer = -1

        Friend Sub New(Ergebnis As DataTable)
            Daten = Ergebnis
        End Sub

        Public Function Read() As Boolean
            Zeile += 1
            Return Zeile < Daten.Rows.Count
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return Daten.Rows.Count > 0
            End Get
        End Property

        Default Public ReadOnly Property Item(Spalte As String) As Object
            Get
                ' Before the first Read or after the last one, Zeile is out of range and the row
                ' lookup throws IndexOutOfRangeException; the OleDb reader throws
                ' InvalidOperationException.
                Return Daten.Rows(Zeile)(Spalte)
            End Get
        End Property

        Default Public ReadOnly Property Item(Spalte As Integer) As Object
            Get
                Return Daten.Rows(Zeile)(Spalte)
            End Get
        End Property

        ''' <summary>
        ''' Only a ColumnName column is filled; the OleDb schema table also carries DataType,
        ''' ColumnSize and more.
        ''' </summary>
        Public Function GetSchemaTable() As DataTable
            Dim Schema As New DataTable
            Schema.Columns.Add("ColumnName")
            For Each Spalte As DataColumn In Daten.Columns
                Schema.Rows.Add(Spalte.ColumnName)
            Next
            Return Schema
        End Function

        Public Sub Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Private ReadOnly Befehl As OleDbCommand

        Public Sub New(Abfrage As String, Verbindung As OleDbConnection)
            Befehl = New OleDbCommand(Abfrage, Verbindung)
        End Sub

        ' Opens and closes the connection itself when it is closed, as the real adapter does.
        Public Function Fill(Ziel As DataTable) As Integer
            Dim WarOffen = Befehl.Connection.Verbindung IsNot Nothing
            If Not WarOffen Then Befehl.Connection.Open()
            Try
                Dim Ergebnis = JetSql.Tabelle(Befehl)
                Ziel.Load(Ergebnis.CreateDataReader())
                Return Ergebnis.Rows.Count
            Finally
                If Not WarOffen Then Befehl.Connection.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Friend Module JetSql
        Private ReadOnly Token As New Regex("'(?:[^']|'')*'|#[^#]*#|\d+(?:\.\d+)?(?:[eE][-+]?\d+)?|[\w.]+|<>|<=|>=|\|\||\S")
        Private ReadOnly Vergleiche As String() = {"=", "<>", "<", ">", "<=", ">="}
        Private Const Iso As String = "yyyy-MM-dd HH:mm:ss"

        ' File names are found without case, as on Windows (the code opens both Artikel.bfp and artikel.bfp).
        Friend Function Dateiname(Verbindungstext As String) As String
            Dim Datei = Regex.Match(Verbindungstext, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim().Replace("\"c, Path.DirectorySeparatorChar)
            Dim Ordner = Path.GetDirectoryName(Datei)
            If Ordner = "" Then Ordner = "."
            If Not Directory.Exists(Ordner) Then Return Datei
            Dim Gefunden = Directory.GetFiles(Ordner).FirstOrDefault(Function(d) String.Equals(Path.GetFileName(d), Path.GetFileName(Datei), StringComparison.OrdinalIgnoreCase))
            Return If(Gefunden, Datei)
        End Function

        Friend Function Tabelle(Quelle As OleDbCommand) As DataTable
            Dim Ergebnis As New DataTable
            Using Befehl = JetSql.Befehl(Quelle), Leser = Befehl.ExecuteReader()
                For i = 0 To Leser.FieldCount - 1
                    ' Each column is typed Object and holds what SQLite returns, e.g. Int64 for an
                    ' AUTOINCREMENT key where Jet gives Integer for a COUNTER column.
                    Ergebnis.Columns.Add(Leser.GetName(i), GetType(Object))
                Next
                Dim Werte(Leser.FieldCount - 1) As Object
                While Leser.Read()
                    For i = 0 To Leser.FieldCount - 1
                        Werte(i) = Leser.GetValue(i)
                        ' A computed column such as MAX(Datum) has no declared type; Jet returns a date.
                        If TypeOf Werte(i) Is String AndAlso Leser.GetDataTypeName(i) = "" AndAlso Regex.IsMatch(Werte(i), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$") Then Werte(i) = Date.ParseExact(Werte(i), Iso, CultureInfo.InvariantCulture)
                    Next
                    Ergebnis.Rows.Add(Werte)
                End While
            End Using
            Return Ergebnis
        End Function

        Friend Function Befehl(Quelle As OleDbCommand) As SqliteCommand
            Dim Verbindung = Quelle.Connection.Verbindung
            If Verbindung Is Nothing Then Throw New InvalidOperationException("Die Verbindung ist nicht geöffnet.")
            Dim Text = Quelle.CommandText.Trim()
            If Regex.IsMatch(Text, "^(CREATE|ALTER)\s", RegexOptions.IgnoreCase) Then
                Quelle.Connection.Spaltentypen.Clear()
                Return New SqliteCommand(Ddl(Text), Verbindung)
            End If

            ' Jet's sort idiom for article numbers: STRING() + text joins the text in Jet, SQLite needs ||.
            Text = Regex.Replace(Text, "IIF\(ISNUMERIC\((\w+)\),\s*STRING\((\d+)\s*-\s*LEN\(\1\),\s*'(.)'\)\s*\+\s*\1,\s*\1\)", "IIF(ISNUMERIC($1),STRING($2 - LEN($1),'$3') || $1,$1) COLLATE NOCASE", RegexOptions.IgnoreCase)
            ' Outside that one pattern, Jet text joins with & or + are left as they are; SQLite
            ' reads & as bitwise AND and + as addition.
            Dim T As New List(Of String), Vorlauf As New List(Of String), Bis = 0
            For Each m As Match In Token.Matches(Text)
                Vorlauf.Add(Text.Substring(Bis, m.Index - Bis)) : T.Add(m.Value) : Bis = m.Index + m.Length
            Next
            Dim U = T.Select(Function(x) x.ToUpperInvariant()).ToList()

            For i = 0 To T.Count - 1
                If T(i).StartsWith("#") AndAlso T(i).Length > 1 Then T(i) = Datumsliteral(T(i).Trim("#"c))
            Next
            Dim Grenze = ""
            ' Only TOP with a number right after SELECT becomes LIMIT; SELECT DISTINCT TOP n and
            ' TOP n PERCENT, which Jet accepts, are not translated.
            If U.Count > 2 AndAlso U(0) = "SELECT" AndAlso U(1) = "TOP" Then
                Grenze = T(2)
                T.RemoveRange(1, 2) : U.RemoveRange(1, 2) : Vorlauf.RemoveRange(1, 2)
            End If
            If U.Count > 1 AndAlso U(0) = "DELETE" AndAlso U(1) = "*" Then T.RemoveAt(1) : U.RemoveAt(1) : Vorlauf.RemoveAt(1)

            ' Which column each ? mark or quoted value is written into or compared with.
            Dim Spalte As New Dictionary(Of Integer, String)
            If U.Count > 0 AndAlso U(0) = "INSERT" Then
                Dim Auf = U.IndexOf("("), Namen As New List(Of String)
                Dim i = Auf + 1
                While Auf >= 0 AndAlso i < T.Count AndAlso T(i) <> ")"
                    If T(i) <> "," Then Namen.Add(T(i))
                    i += 1
                End While
                Dim Werte = U.IndexOf("VALUES"), Tiefe = 0, Nr = 0, Anfang = Werte + 2
                For k = Werte + 1 To If(Werte < 0, -1, T.Count - 1)
                    If T(k) = "(" Then Tiefe += 1
                    If T(k) = ")" Then Tiefe -= 1
                    If Tiefe = 1 AndAlso T(k) = "," OrElse Tiefe = 0 AndAlso T(k) = ")" Then
                        If k = Anfang + 1 AndAlso Nr < Namen.Count Then Spalte(Anfang) = Namen(Nr)
                        Nr += 1 : Anfang = k + 1
                    End If
                Next
            Else
                ' A column is found only when its bare name stands right before the operator; a
                ' qualified name such as t.Feld matches no entry in Typen, so its value goes to
                ' SQLite unconverted, where Jet converts it.
                For k = 2 To T.Count - 1
                    If Vergleiche.Contains(T(k - 1)) OrElse U(k - 1) = "BETWEEN" Then Spalte(k) = T(k - 2)
                    If k >= 4 AndAlso U(k - 1) = "AND" AndAlso U(k - 3) = "BETWEEN" Then Spalte(k) = T(k - 4)
                Next
            End If

            ' Only the first table after INTO, UPDATE or FROM is looked up, so values compared
            ' with columns of other joined tables are not converted.
            Dim Typen = Spaltentypen(Quelle.Connection, Tabellenname(U, T))
            Dim ParameterTyp As New List(Of String)
            For k = 0 To T.Count - 1
                Dim Typ = ""
                If Spalte.ContainsKey(k) Then Typen.TryGetValue(Spalte(k), Typ)
                If T(k) = "?" Then
                    ParameterTyp.Add(Typ)
                ElseIf T(k).StartsWith("'") AndAlso Typ <> "" Then
                    T(k) = Literal(Wandle(T(k).Substring(1, T(k).Length - 2).Replace("''", "'"), Typ))
                End If
            Next
            If Grenze <> "" Then
                Dim Ende = T.Count
                While Ende > 0 AndAlso T(Ende - 1) = ";"
                    Ende -= 1
                End While
                T.Insert(Ende, "LIMIT " & Grenze) : Vorlauf.Insert(Ende, " ")
            End If

            Dim Ergebnis As New SqliteCommand(String.Concat(Vorlauf.Zip(T, Function(a, b) a & b)), Verbindung) With {.CommandTimeout = Quelle.CommandTimeout}
            For i = 0 To Quelle.Parameters.Count - 1
                Ergebnis.Parameters.Add(New SqliteParameter With {.Value = Wandle(Quelle.Parameters(i).Value, If(i < ParameterTyp.Count, ParameterTyp(i), ""))})
            Next
            Return Ergebnis
        End Function

        ' Jet DDL: COUNTER key, WITH COMPRESSION, Memo; text compares without case; Yes/No is never empty.
        Private Function Ddl(Text As String) As String
            Const I = RegexOptions.IgnoreCase
            Text = Regex.Replace(Text, "\bCOUNTER\s+NOT\s+NULL\s+CONSTRAINT\s+\w+\s+PRIMARY\s+KEY", "INTEGER PRIMARY KEY AUTOINCREMENT", I)
            Text = Regex.Replace(Text, "\s+WITH\s+COMPRESSION", "", I)
            Text = Regex.Replace(Text, "\b(Text(\(\d+\))?|Memo)(?!\w)", Function(m) If(m.Value.ToUpperInvariant() = "MEMO", "LONGTEXT", "TEXT") & " COLLATE NOCASE", I)
            Return Regex.Replace(Text, "\bYesNo\b", "YesNo DEFAULT 0", I)
        End Function

        Private Function Datumsliteral(Inhalt As String) As String
            Dim Datum As Date
            If Date.TryParse(Regex.Replace(Inhalt, "\s*:\s*", ":"), CultureInfo.InvariantCulture, DateTimeStyles.None, Datum) Then Return "'" & Datum.ToString(Iso) & "'"
            ' A #...# literal that does not parse is passed on as quoted text, where Jet rejects
            ' it as a syntax error.
            Return "'" & Inhalt & "'"
        End Function

        Private Function Tabellenname(U As List(Of String), T As List(Of String)) As String
            For k = 0 To U.Count - 2
                If U(k) = "INTO" OrElse U(k) = "UPDATE" OrElse U(k) = "FROM" Then Return T(k + 1)
            Next
            Return ""
        End Function

        Private Function Spaltentypen(Verbindung As OleDbConnection, Name As String) As Dictionary(Of String, String)
            Dim Typen As Dictionary(Of String, String) = Nothing
            If Verbindung.Spaltentypen.TryGetValue(Name, Typen) Then Return Typen
            Typen = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            If Regex.IsMatch(Name, "^\w+$") Then
                Using Befehl As New SqliteCommand("PRAGMA table_info(" & Name & ")", Verbindung.Verbindung), Leser = Befehl.ExecuteReader()
                    While Leser.Read()
                        Typen(Leser("name").ToString()) = Leser("type").ToString().ToUpperInvariant()
                    End While
                End Using
            End If
            Verbindung.Spaltentypen(Name) = Typen
            Return Typen
        End Function

        ' The value as Jet stores it in a column of this declared type (regional settings for text).
        Friend Function Wandle(Wert As Object, Typ As String) As Object
            If Wert Is Nothing OrElse IsDBNull(Wert) Then Return DBNull.Value
            If Typ.Contains("TEXT") Then Return If(TypeOf Wert Is Boolean, Wert, CStr(Wert))
            If Typ = "YESNO" Then
                Try
                    Return If(CBool(Wert), 1, 0)
                Catch ex As InvalidCastException
                    Return Wert
                End Try
            End If
            If Typ = "DATETIME" AndAlso Not TypeOf Wert Is Boolean AndAlso IsDate(Wert) OrElse TypeOf Wert Is Date Then Return CDate(Wert).ToString(Iso)
            If Typ <> "" AndAlso TypeOf Wert Is String AndAlso IsNumeric(Wert) Then Return CDbl(Wert)
            If Typ <> "" AndAlso TypeOf Wert Is Boolean Then Return If(CBool(Wert), -1, 0)
            If TypeOf Wert Is Decimal Then Return CDbl(Wert)
            Return Wert
        End Function

        Private Function Literal(Wert As Object) As String
            If TypeOf Wert Is String Then Return "'" & CStr(Wert).Replace("'", "''") & "'"
            Return Convert.ToString(Wert, CultureInfo.InvariantCulture)
        End Function
    End Module

    ' Jet compares and sorts text without regard to case, umlauts included.
    <SqliteFunction(Name:="NOCASE", FuncType:=FunctionType.Collation)>
    Friend Class JetNocase
        Inherits SqliteFunction
        Public Overrides Function Compare(a As String, b As String) As Integer
            Return String.Compare(a, b, CultureInfo.CurrentCulture, CompareOptions.IgnoreCase)
        End Function
    End Class

    <SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetLike
        Inherits SqliteFunction
        Public Overrides Function Invoke(a As Object()) As Object
            If IsDBNull(a(0)) OrElse IsDBNull(a(1)) Then Return DBNull.Value
            Dim Muster = Regex.Replace(CStr(a(0)), "[*?#]", "[$0]").Replace("%", "*").Replace("_", "?")
            Return If(LikeOperator.LikeString(CStr(a(1)), Muster, CompareMethod.Text), 1, 0)
        End Function
    End Class

    <SqliteFunction(Name:="ISNUMERIC", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetIsNumeric
        Inherits SqliteFunction
        Public Overrides Function Invoke(a As Object()) As Object
            Return If(IsNumeric(a(0)), 1, 0)
        End Function
    End Class

    <SqliteFunction(Name:="STRING", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetString
        Inherits SqliteFunction
        Public Overrides Function Invoke(a As Object()) As Object
            ' A number as the second argument is read here as text, so STRING(3, 65) gives 666
            ' where Jet gives AAA from the character code; a negative count gives an empty string
            ' where Jet raises an error.
            Return New String(CStr(a(1))(0), Math.Max(0, CInt(a(0))))
        End Function
    End Class

    <SqliteFunction(Name:="LEN", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetLen
        Inherits SqliteFunction
        Public Overrides Function Invoke(a As Object()) As Object
            Return If(IsDBNull(a(0)), DBNull.Value, CObj(CStr(a(0)).Length))
        End Function
    End Class

End Namespace
