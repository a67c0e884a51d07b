Option Compare Text

#Region " Imports "

Imports System.Data.OleDb
Imports System.Reflection
Imports System.IO
Imports QuavoTra.mdl_Hauptmodul

#End Region

''' <summary>
''' Database routines open their own OleDbConnection to a Jet file in FlexX_Datenverzeichnis per
''' call, run their statements and close it again, copying rows into or out of the shared arrays and
''' structures of mdl_Hauptmodul such as Artikelliste, Rezepturen, Bediener, Tischliste, KundenListe
''' and KundenInfo. Several writers build CREATE TABLE or UPDATE text by reflecting over a
''' structure's public fields, so column names must equal field names. Option Compare Text at the
''' top makes every VB string comparison in this module case-insensitive.
''' </summary>
Module mdl_Datenbank

    Public Sub LoescheAlleArtikelAusDatenbank()

        Dim ArtikelDB_SQL_Abfrage As String
        ' FlexX_Datenverzeichnis is joined to the file name without a separator, so it must
        ' already end with a backslash; the empty Database Password entry opens the file without a
        ' password, as the other non-password files here do.
        Dim ArtikelDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")

        ArtikelDB_Connection.Open()

        ' Jet accepts the DELETE * form; every article row is removed, while the Rezepturen and
        ' Artikelgruppen tables in the same file are left as they are.
        ArtikelDB_SQL_Abfrage = "DELETE * FROM Artikel"
        Dim ArtikelDB_Command As New OleDbCommand(ArtikelDB_SQL_Abfrage, ArtikelDB_Connection)
        ArtikelDB_Command.ExecuteNonQuery()

        ArtikelDB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Empties the Artikelgruppen table of Artikel.bfp; the group names already stored in each
    ''' article's Artikelgruppe column are not touched.
    ''' </summary>
    Public Sub LoescheAlleArtikelGruppenAusDatenbank()

        Dim ArtikelDB_SQL_Abfrage As String
        Dim ArtikelDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")

        ArtikelDB_Connection.Open()

        ArtikelDB_SQL_Abfrage = "DELETE * FROM Artikelgruppen"
        Dim ArtikelDB_Command As New OleDbCommand(ArtikelDB_SQL_Abfrage, ArtikelDB_Connection)
        ArtikelDB_Command.ExecuteNonQuery()

        ArtikelDB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Renames an article group on the articles: every Artikel row whose Artikelgruppe equals alt
    ''' gets neu. The Artikelgruppen table itself is not changed here.
    ''' </summary>
    Public Sub ErsetztArtikelGruppeInArtikeldatenbank(alt As String, neu As String)

        Dim ArtikelDB_SQL_Abfrage As String
        Dim ArtikelDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")

        ArtikelDB_Connection.Open()

        ArtikelDB_SQL_Abfrage = "UPDATE Artikel SET Artikelgruppe = ? WHERE Artikelgruppe=?;"
        Dim ArtikelDB_Command As New OleDbCommand(ArtikelDB_SQL_Abfrage, ArtikelDB_Connection)
        ' OLE DB parameters are bound by position, so the first value fills SET Artikelgruppe = ?
        ' and the second the WHERE placeholder; swapping these two lines would rename in the
        ' opposite direction. Appending an empty string turns Nothing into an empty text.
        ArtikelDB_Command.Parameters.AddWithValue("?", neu & "")
        ArtikelDB_Command.Parameters.AddWithValue("?", alt & "")
        ArtikelDB_Command.ExecuteNonQuery()

        ArtikelDB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Looks up the customer currently held in mdl_Hauptmodul.KundenInfo in Gast.bfp and returns
    ''' the first column of the first matching row converted to Long; when no row matches,
    ''' ExecuteScalar yields Nothing, which converts to 0, so 0 means no match.
    ''' </summary>
    Public Function PruefeObKundeExistiert() As Long
        Dim MyCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Gast.bfp; Jet OLEDB:Database Password=;")
        Dim MyCmd As New OleDbCommand
        MyCmd.Connection = MyCon
        MyCon.Open()
        ' A row matches either by Kundennummer alone or when first name, last name and company all
        ' three agree; an entry with an unused number but the same three name fields as a stored
        ' customer therefore still counts as found.
        Dim Sqlabfrage As String = "SELECT * FROM Gast WHERE kundennummer=? OR (vorname=? AND nachname=? and Firma=?)"

        ' The command created above is replaced here; only this second command, with its text and
        ' the four parameters in placeholder order, is executed.
        MyCmd = New OleDbCommand(Sqlabfrage, MyCon)
        MyCmd.Parameters.AddWithValue("?", mdl_Hauptmodul.KundenInfo.Kundennummer & "")
        MyCmd.Parameters.AddWithValue("?", mdl_Hauptmodul.KundenInfo.Vorname & "")
        MyCmd.Parameters.AddWithValue("?", mdl_Hauptmodul.KundenInfo.Nachname & "")
        MyCmd.Parameters.AddWithValue("?", mdl_Hauptmodul.KundenInfo.Firma & "")
        Dim Anzahl As Long = MyCmd.ExecuteScalar()
        MyCon.Close()

        Return Anzahl
    End Function

    ''' <summary>
    ''' Removes every customer row from Gast.bfp in one statement.
    ''' </summary>
    Public Sub LoescheAlleKundenAusDatenbank()

        Dim GastDB_SQL_Abfrage As String
        Dim GastDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Gast.bfp; Jet OLEDB:Database Password=;")

        GastDB_Connection.Open()

        GastDB_SQL_Abfrage = "DELETE * FROM Gast"
        Dim GastDB_Command As New OleDbCommand(GastDB_SQL_Abfrage, GastDB_Connection)
        GastDB_Command.ExecuteNonQuery()

        GastDB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Removes every recipe line from the Rezepturen table inside Artikel.bfp; the Artikel rows
    ''' stay.
    ''' </summary>
    Public Sub LoescheAlleRezepturenAusDatenbank()

        Dim ArtikelDB_SQL_Abfrage As String
        Dim ArtikelDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")

        ArtikelDB_Connection.Open()

        ArtikelDB_SQL_Abfrage = "DELETE * FROM Rezepturen"
        Dim ArtikelDB_Command As New OleDbCommand(ArtikelDB_SQL_Abfrage, ArtikelDB_Connection)
        ArtikelDB_Command.ExecuteNonQuery()

        ArtikelDB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Loads the recipe lines of one article into mdl_Hauptmodul.Rezepturen, filling from index 1
    ''' with index 0 unused, and stores in MaxRezepturenLoaded one more than the number of lines
    ''' read.
    ''' </summary>
    Public Sub LadeArtikelRezeptur(ByVal Artikelnummer As String)
        ' An empty article number loads nothing and leaves Rezepturen and MaxRezepturenLoaded as
        ' they were.
        If Artikelnummer = "" Then Exit Sub

        Dim Connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")

        Dim Command As New OleDbCommand()
        Dim Reader As OleDbDataReader
        Dim ZeileNr As Integer = 1

        Command.Connection = Connection

        If Artikelnummer = "" Then
            Command.CommandText = "SELECT * FROM Rezepturen"
            Connection.Open()
            Reader = Command.ExecuteReader

            ReDim mdl_Hauptmodul.Rezepturen(mdl_Hauptmodul.MaxRezepturenEver)

            Do While Reader.Read = True
                mdl_Hauptmodul.Rezepturen(ZeileNr).Artikelnummer = Reader("Artikelnummer")
                mdl_Hauptmodul.Rezepturen(ZeileNr).RezepturArtikelnummer = Reader("RezepturArtikelnummer")
                mdl_Hauptmodul.Rezepturen(ZeileNr).Lager = Reader("Lager")
                mdl_Hauptmodul.Rezepturen(ZeileNr).RezepturMenge = Reader("RezepturMenge")

                ZeileNr = ZeileNr + 1
            Loop

            mdl_Hauptmodul.MaxRezepturenLoaded = ZeileNr

            Reader.Close()
            Connection.Close()
        Else
            ' Only lines whose Artikelnummer equals the argument are read; the number is bound as
            ' a parameter rather than pasted into the text.
            Command.CommandText = "SELECT * FROM Rezepturen WHERE Artikelnummer=?"
            Command.Parameters.AddWithValue("?", Artikelnummer)
            Connection.Open()
            Reader = Command.ExecuteReader
            ' ReDim without Preserve discards the lines of the previously loaded article, so
            ' afterwards only this article's lines are in the array; the article must not have
            ' more lines than MaxRezepturenEver.
            ReDim mdl_Hauptmodul.Rezepturen(mdl_Hauptmodul.MaxRezepturenEver)

            Do While Reader.Read = True
                mdl_Hauptmodul.Rezepturen(ZeileNr).Artikelnummer = Reader("Artikelnummer")
                mdl_Hauptmodul.Rezepturen(ZeileNr).RezepturArtikelnummer = Reader("RezepturArtikelnummer")
                mdl_Hauptmodul.Rezepturen(ZeileNr).Lager = Reader("Lager")
                mdl_Hauptmodul.Rezepturen(ZeileNr).RezepturMenge = Reader("RezepturMenge")

                ZeileNr = ZeileNr + 1
            Loop

            ' ZeileNr was advanced once per row, so three lines in slots 1 to 3 leave
            ' MaxRezepturenLoaded at 4, and no lines leave it at 1.
            mdl_Hauptmodul.MaxRezepturenLoaded = ZeileNr

            Reader.Close()
            Connection.Close()
        End If

    End Sub

    ''' <summary>
    ''' Moves articles from one tax rate to another: rows whose Steuer1 equals SatzAlt get SatzNeu
    ''' in all six tax columns, whatever Steuer2 to Steuer6 held before.
    ''' </summary>
    Public Sub SteuersatzAendernBeiAllenArtikeln(ByVal SatzAlt As Double, SatzNeu As Double)
        Dim ArtikelDB_SQL_Abfrage As String
        Dim ArtikelDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")
        Dim DB_Command As New OleDbCommand

        ArtikelDB_Connection.Open()

        ' Rates are written as SQL literals with a decimal comma turned into a point; for SatzAlt
        ' 10 and SatzNeu 9,5 the statement reads SET Steuer1 = 9.5, ..., Steuer6 = 9.5 WHERE
        ' Steuer1 = 10. The WHERE test is an exact Double comparison on Steuer1 alone.
        ArtikelDB_SQL_Abfrage = "UPDATE Artikel SET Steuer1 = " & Replace(SatzNeu.ToString, ",", ".") & ", Steuer2 = " & Replace(SatzNeu.ToString, ",", ".") & ", Steuer3 = " & Replace(SatzNeu.ToString, ",", ".") & ", Steuer4 = " & Replace(SatzNeu.ToString, ",", ".") & ", Steuer5 = " & Replace(SatzNeu.ToString, ",", ".") & ", Steuer6 = " & Replace(SatzNeu.ToString, ",", ".") & " WHERE Steuer1 = " & Replace(SatzAlt.ToString, ",", ".") & ";"

        DB_Command = New OleDbCommand(ArtikelDB_SQL_Abfrage, ArtikelDB_Connection)

        DB_Command.ExecuteNonQuery()

        ArtikelDB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Writes Artikelliste(ArtikelIndex) to Artikel.bfp: if no row with its Artikelnummer exists, a
    ''' minimal row is inserted first, then one UPDATE sets each column named after a public field
    ''' of the article structure.
    ''' </summary>
    Public Sub AktualisiereArtikelInDatenbank(ArtikelIndex As Integer)
        ' An article without number or without description is never written, neither inserted nor
        ' updated.
        If Artikelliste(ArtikelIndex).Artikelnummer = "" Then Exit Sub
        If Artikelliste(ArtikelIndex).Artikelbezeichnung = "" Then Exit Sub


        Dim ArtikelDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")
        Dim DB_Command As New OleDbCommand

        DB_Command.Connection = ArtikelDB_Connection

        'Prüfen ob der Artikel generell überhaupt schon existiert:
        DB_Command.CommandText = "select Artikelnummer from artikel WHERE Artikelnummer=?"
        DB_Command.Parameters.AddWithValue("?", Artikelliste(ArtikelIndex).Artikelnummer)

        ArtikelDB_Connection.Open()
        ' Only whether a row exists matters; ErstelleArtikelInDatenbank inserts through its own
        ' connection, since this connection is busy with the open reader until it is closed below.
        Dim Reader As OleDbDataReader = DB_Command.ExecuteReader
        If Not Reader.HasRows Then
            ErstelleArtikelInDatenbank(ArtikelIndex)
        End If
        Reader.Close()

        ' The article is put into the shared TempArtikelStruct before reflection, so the field
        ' list and values below come from that structure.
        mdl_Hauptmodul.TempArtikelStruct = Artikelliste(ArtikelIndex)

        Dim MyText As String = "Update Artikel Set"
        Dim Parameterwerte As New List(Of String)

        Dim FieldType As String
        Dim FieldName As String

        ' GetFields returns the public fields; each one becomes one column assignment, so every
        ' field name must exist as a column in Artikel. Only String, Boolean, Int32, Double and
        ' DateTime fields are written; fields of other types are left out.
        For Each SingleFieldInfo As FieldInfo In mdl_Hauptmodul.TempArtikelStruct.GetType().GetFields()

            FieldType = SingleFieldInfo.FieldType.ToString
            FieldName = SingleFieldInfo.Name

            ' The three stock columns are left out only when the stock was not changed by hand and
            ' AuchLagerStandAktualisieren is off; with either flag True, Lager1 to Lager3 are
            ' written from memory and replace the stored stock values.
            If LagerStandWurdeManuellGeaendert = False And (FieldName = "Lager1" Or FieldName = "Lager2" Or FieldName = "Lager3") And Not AuchLagerStandAktualisieren Then
                'nicht aktualisieren
            Else
                Select Case FieldType
                    Case "System.String"
                        MyText = MyText & " " & FieldName & "=?,"
                        ' Text values become parameters, cut to 255 characters to fit the
                        ' Text(255) columns created by ErstelleArtikelDatenbank; their order in
                        ' Parameterwerte matches the order of the ? placeholders in the text.
                        Parameterwerte.Add(Left(SingleFieldInfo.GetValue(mdl_Hauptmodul.TempArtikelStruct), 255))
                    Case "System.Boolean"
                        ' Booleans are pasted as the words True or False, which Jet SQL reads as
                        ' boolean literals.
                        MyText = MyText & " " & FieldName & "=" & SingleFieldInfo.GetValue(mdl_Hauptmodul.TempArtikelStruct) & ","
                    Case "System.Int32"
                        ' Int32 values are widened to Double before DoubleStringFuerSQL, which
                        ' leaves a whole number such as 3 as the text 3.
                        MyText = MyText & " " & FieldName & "=" & DoubleStringFuerSQL(SingleFieldInfo.GetValue(mdl_Hauptmodul.TempArtikelStruct)) & ","
                    Case "System.Double"
                        ' Doubles are written as literals with a decimal point, e.g. a price of
                        ' 4,5 formatted in a comma culture becomes 4.5.
                        MyText = MyText & " " & FieldName & "=" & DoubleStringFuerSQL(SingleFieldInfo.GetValue(mdl_Hauptmodul.TempArtikelStruct)) & ","
                    Case "System.DateTime"
                        ' Date fields are not taken from the structure: each is set to the current
                        ' time, formatted by the current culture inside quotes.
                        MyText = MyText & " " & FieldName & "='" & Now & "',"
                End Select
            End If
        Next

        ' Cuts the comma left after the last assignment, e.g. ... Preis1=4.5, becomes ...
        ' Preis1=4.5.
        MyText = Left(MyText, Len(MyText) - 1)
        MyText = MyText & " Where Artikelnummer=?"
        ' The article number for the WHERE placeholder is added last, after all text values,
        ' because it is the last ? in the statement.
        Parameterwerte.Add(Artikelliste(ArtikelIndex).Artikelnummer)

        DB_Command = New OleDbCommand(MyText, ArtikelDB_Connection)
        ' Parameters are added in list order; all carry the name ? since Jet binds them by
        ' position only.
        For Each Parameterwert As String In Parameterwerte
            DB_Command.Parameters.AddWithValue("?", Parameterwert)
        Next
        DB_Command.ExecuteNonQuery()
        ArtikelDB_Connection.Close()

    End Sub

    ''' <summary>
    ''' Stores one recipe line keyed by the pair Artikelnummer and RezepturArtikelnummer: a missing
    ''' pair is inserted, an existing one gets the new Lager and RezepturMenge, so repeating a call
    ''' with the same pair does not add a second row.
    ''' </summary>
    Public Sub ErstelleRezepturInDatenbank(Artikelnummer As String, RezepturArtikelnummer As String, Lager As Integer, RezepturMenge As Double)
        Dim ArtikelDB_SQL_Abfrage As String
        Dim ArtikelDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")
        Dim DB_Command As New OleDbCommand
        DB_Command.Connection = ArtikelDB_Connection
        'Prüfen ob der Artikel generell überhaupt schon existiert:
        DB_Command.CommandText = "SELECT Artikelnummer, RezepturArtikelnummer from Rezepturen WHERE Artikelnummer=? AND RezepturArtikelnummer=?"
        DB_Command.Parameters.AddWithValue("?", Artikelnummer & "")
        DB_Command.Parameters.AddWithValue("?", RezepturArtikelnummer & "")
        ArtikelDB_Connection.Open()
        Dim Reader As OleDbDataReader = DB_Command.ExecuteReader
        ' HasRows is saved and the reader closed before the next command, because an
        ' OleDbConnection cannot run another command while a reader on it is open.
        Dim RezepturVorhanden As Boolean = Reader.HasRows
        Reader.Close()
        If Not RezepturVorhanden Then
            'Artikel existiert nicht er kann generell erstellt werden, egal ob der Artikel für 
            'verschiedene oder gemeinsame Kunden bestimmt ist.

            ArtikelDB_SQL_Abfrage = "INSERT INTO Rezepturen (Artikelnummer, RezepturArtikelnummer, Lager, RezepturMenge) values (?,?," & Lager.ToString & ",'" & RezepturMenge.ToString & "');"
            ' Lager is pasted as a number and RezepturMenge as a quoted text from the current
            ' culture's ToString; the two article numbers are bound as parameters in placeholder
            ' order.
            DB_Command = New OleDbCommand(ArtikelDB_SQL_Abfrage, ArtikelDB_Connection)
            DB_Command.Parameters.AddWithValue("?", Artikelnummer & "")
            DB_Command.Parameters.AddWithValue("?", RezepturArtikelnummer & "")
            DB_Command.ExecuteNonQuery()
        Else
            'Artikel existiert in der Datenbank schon und wird jetzt geändert:
            ArtikelDB_SQL_Abfrage = "UPDATE Rezepturen Set Lager=" & Lager.ToString & ", RezepturMenge='" & RezepturMenge.ToString & "' WHERE Artikelnummer=? AND RezepturArtikelnummer=?;"

            ' Same parameter order as the insert: the first ? is Artikelnummer and the second
            ' RezepturArtikelnummer, here both in the WHERE clause.
            DB_Command = New OleDbCommand(ArtikelDB_SQL_Abfrage, ArtikelDB_Connection)
            DB_Command.Parameters.AddWithValue("?", Artikelnummer & "")
            DB_Command.Parameters.AddWithValue("?", RezepturArtikelnummer & "")
            DB_Command.ExecuteNonQuery()

        End If
        Reader.Close()
        ArtikelDB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Deletes one component line of a recipe; other lines of the same article remain. A pair that
    ''' does not exist deletes nothing and raises no error.
    ''' </summary>
    Public Sub LoescheRezeptur(Artikelnummer As String, RezepturArtikelnummer As String)

        Dim ArtikelDB_SQL_Abfrage As String
        Dim ArtikelDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")

        ArtikelDB_Connection.Open()

        ArtikelDB_SQL_Abfrage = "DELETE * FROM Rezepturen WHERE Artikelnummer=? and RezepturArtikelnummer=?;"
        Dim ArtikelDB_Command As New OleDbCommand(ArtikelDB_SQL_Abfrage, ArtikelDB_Connection)
        ArtikelDB_Command.Parameters.AddWithValue("?", Artikelnummer & "")
        ArtikelDB_Command.Parameters.AddWithValue("?", RezepturArtikelnummer & "")
        ArtikelDB_Command.ExecuteNonQuery()

        ArtikelDB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Deletes every recipe line of the given article, leaving the Artikel row itself in place.
    ''' </summary>
    Public Sub LoescheRezepturKomplett(Artikelnummer As String)

        Dim ArtikelDB_SQL_Abfrage As String
        Dim ArtikelDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")

        ArtikelDB_Connection.Open()

        ArtikelDB_SQL_Abfrage = "DELETE * FROM Rezepturen WHERE Artikelnummer=?;"
        Dim ArtikelDB_Command As New OleDbCommand(ArtikelDB_SQL_Abfrage, ArtikelDB_Connection)
        ArtikelDB_Command.Parameters.AddWithValue("?", Artikelnummer & "")
        ArtikelDB_Command.ExecuteNonQuery()

        ArtikelDB_Connection.Close()
    End Sub


    ''' <summary>
    ''' Inserts a row carrying only number and description of Artikelliste(ArtikelIndex); every
    ''' other column takes its default. No existence check is made here;
    ''' AktualisiereArtikelInDatenbank checks before calling it.
    ''' </summary>
    Public Sub ErstelleArtikelInDatenbank(ArtikelIndex As Integer)

        Dim ArtikelDB_SQL_Abfrage As String
        Dim ArtikelDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")
        Dim DB_Command As New OleDbCommand

        ArtikelDB_Connection.Open()

        'Artikel existiert nicht er kann generell erstellt werden, egal ob der Artikel für 
        'verschiedene oder gemeinsame Kunden bestimmt ist.

        ArtikelDB_SQL_Abfrage = "INSERT INTO Artikel (Artikelnummer,Artikelbezeichnung) values (?,?);"
        DB_Command = New OleDbCommand(ArtikelDB_SQL_Abfrage, ArtikelDB_Connection)
        DB_Command.Parameters.AddWithValue("?", Artikelliste(ArtikelIndex).Artikelnummer & "")
        DB_Command.Parameters.AddWithValue("?", Artikelliste(ArtikelIndex).Artikelbezeichnung & "")
        DB_Command.ExecuteNonQuery()

        ArtikelDB_Connection.Close()

    End Sub

    ''' <summary>
    ''' Removes the article row; recipe lines under this number, or using it as a component, remain
    ''' in Rezepturen.
    ''' </summary>
    Public Sub LoescheArtikelAusDerDatenbank(Artikelnummer As String)

        Dim ArtikelDB_SQL_Abfrage As String
        Dim ArtikelDB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")

        ArtikelDB_Connection.Open()

        ArtikelDB_SQL_Abfrage = "DELETE * FROM Artikel WHERE Artikelnummer=?;"
        Dim ArtikelDB_Command As New OleDbCommand(ArtikelDB_SQL_Abfrage, ArtikelDB_Connection)
        ArtikelDB_Command.Parameters.AddWithValue("?", Artikelnummer & "")
        ArtikelDB_Command.ExecuteNonQuery()
        ArtikelDB_Connection.Close()

    End Sub

    ''' <summary>
    ''' Loads every article with a Gebinde into AlleRezepturartikel from index 1, reading only
    ''' number, description and Gebinde, and sets MaxRezepturArtikelLoaded to one more than the
    ''' count.
    ''' </summary>
    Public Sub LadeAlleRezepturartikel()

        Dim Connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")

        Dim Command As New OleDbCommand()
        Dim Reader As OleDbDataReader
        Dim ZeileNr As Integer = 1

        Command.Connection = Connection

        ' In SQL a NULL Gebinde also fails the <> '' test, so only rows holding actual Gebinde
        ' text are read.
        Command.CommandText = "SELECT * FROM artikel WHERE Gebinde<>''"

        Connection.Open()
        Reader = Command.ExecuteReader

        ' The array is sized by MaxArtikelAnzahlEver and rebuilt on every call, so earlier entries
        ' are gone.
        ReDim mdl_Hauptmodul.AlleRezepturartikel(MaxArtikelAnzahlEver)

        Do While Reader.Read = True
            mdl_Hauptmodul.AlleRezepturartikel(ZeileNr).Artikelnummer = Reader("Artikelnummer")
            mdl_Hauptmodul.AlleRezepturartikel(ZeileNr).Artikelbezeichnung = Reader("Artikelbezeichnung")
            mdl_Hauptmodul.AlleRezepturartikel(ZeileNr).Gebinde = Reader("Gebinde") & ""

            ZeileNr = ZeileNr + 1
        Loop

        mdl_Hauptmodul.MaxRezepturArtikelLoaded = ZeileNr

        Reader.Close()
        Connection.Close()
    End Sub

    ''' <summary>
    ''' With Artikelindex 0 loads all articles matching the global search, sort and supplier
    ''' settings into Artikelliste; with a nonzero index reloads one article by number into that
    ''' slot. The file is created first when it does not exist.
    ''' </summary>
    Public Sub LadeArtikelDatenbank(ByVal Artikelindex As Integer, ByVal Artikelnummer As String)
        ' A nonzero index requires an article number; with Artikelindex 0 the Artikelnummer
        ' argument is ignored.
        If Artikelindex <> 0 And Artikelnummer = "" Then Exit Sub

        Dim dbInfo As System.IO.FileInfo
        Dim Connection As OleDbConnection
        Dim Command As OleDbCommand
        Dim Reader As OleDbDataReader
        Dim ZeileNr As Integer = 1

        dbInfo = New System.IO.FileInfo(FlexX_Datenverzeichnis & "Artikel.bfp")
        ' A missing Artikel.bfp is created with empty Artikel and Rezepturen tables, so the query
        ' below then just returns no rows.
        If dbInfo.Exists = False Then
            'Neue Datenbank erstellen:
            ErstelleArtikelDatenbank()
        End If

        Connection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")
        Command = New OleDbCommand()
        Command.Connection = Connection

        If Artikelindex = 0 Then
            Dim MussArtikelAufgenommenWerden As Object = False

            ' Reset here and set again below by any loaded article with a quantity scale, so the
            ' flag reflects only the articles of this load.
            MengenstaffelAktiv = False

            'Sollte die Artikelsortierung SQL leer sein setze als Standard auf Artikelliste sortieren!
            If ArtikelSortierungSQLGlobal = "" Then ArtikelSortierungSQLGlobal = " ORDER BY IIF(ISNUMERIC(Artikelnummer),STRING(100 - LEN(Artikelnummer),'0') + Artikelnummer,Artikelnummer)"

            ' The default sort pads numeric article numbers with zeros to 100 characters so they
            ' sort by value: 7 becomes 99 zeros plus 7 and 12 becomes 98 zeros plus 12, so 7 comes
            ' first; other numbers sort as text. ArtikelSucheSQLGlobal is pasted in unchanged, so
            ' it must be empty or start with a space, e.g. " WHERE Artikelgruppe='X'".
            Command.CommandText = "SELECT * FROM artikel" & ArtikelSucheSQLGlobal & ArtikelSortierungSQLGlobal
            Connection.Open()
            Reader = Command.ExecuteReader

            ' The whole list is rebuilt with slot 0 left empty; the search must not return more
            ' articles than MaxArtikelAnzahlEver.
            ReDim mdl_Hauptmodul.Artikelliste(MaxArtikelAnzahlEver)

            Do While Reader.Read = True
                ' The supplier filter runs in code, not in SQL: with SucheNurVonLieferant set,
                ' rows of other suppliers are read but not stored and do not advance ZeileNr, so
                ' the filled slots have no gaps.
                If mdl_Hauptmodul.SucheNurVonLieferant = "" Or mdl_Hauptmodul.SucheNurVonLieferant = Reader("Lieferant") & "" Then
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Artikelnummer = Reader("Artikelnummer")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Artikelbezeichnung = Reader("Artikelbezeichnung")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Artikelgruppe = Reader("Artikelgruppe") & ""
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Speisenfolge = Reader("Speisenfolge") & ""
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Zusatztext = Reader("Zusatztext") & ""
                    mdl_Hauptmodul.Artikelliste(ZeileNr).EAN = Reader("EAN") & ""

                    ' A NULL Shopreihung leaves the field at its default from the freshly sized
                    ' array instead of failing the assignment.
                    If Not IsDBNull(Reader("Shopreihung")) Then mdl_Hauptmodul.Artikelliste(ZeileNr).Shopreihung = Reader("Shopreihung")    '2021-12-10
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Webtext = Reader("Webtext").ToString

                    mdl_Hauptmodul.Artikelliste(ZeileNr).Bondrucker1 = Reader("Bondrucker1") & ""
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Bondrucker2 = Reader("Bondrucker2") & ""
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Preis1 = Reader("Preis1")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Preis2 = Reader("Preis2")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Preis3 = Reader("Preis3")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Preis4 = Reader("Preis4")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Preis5 = Reader("Preis5")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Preis6 = Reader("Preis6")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer1 = Reader("Steuer1")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer2 = Reader("Steuer2")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer3 = Reader("Steuer3")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer4 = Reader("Steuer4")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer5 = Reader("Steuer5")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer6 = Reader("Steuer6")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).EK = Reader("EK")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).VariablerVerkaufspreis = Reader("VariablerVerkaufspreis")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Lieferant = Reader("Lieferant") & ""
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Lager1 = Reader("Lager1")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Lager2 = Reader("Lager2")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Lager3 = Reader("Lager3")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Mindestlagerstand = Reader("Mindestlagerstand")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).LagerstandAufTaste = Reader("LagerstandAufTaste")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Gebinde = Reader("Gebinde") & ""
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Gutschein = Reader("Gutschein")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Modifikator = Reader("Modifikator")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).AllergeneInfo = Reader("AllergeneInfo") & ""
                    mdl_Hauptmodul.Artikelliste(ZeileNr).Folgeartikel = Reader("Folgeartikel") & ""
                    mdl_Hauptmodul.Artikelliste(ZeileNr).FolgeartikelOpt = Reader("FolgeartikelOpt") & ""
                    mdl_Hauptmodul.Artikelliste(ZeileNr).NurFolgeArtikel = Reader("NurFolgeArtikel")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).KuechenDisplay = Reader("KuechenDisplay")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).MengenStaffel = Reader("MengenStaffel")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).MengenProzent = Reader("MengenProzent")
                    ' One article with both MengenStaffel and MengenProzent nonzero is enough to
                    ' switch MengenstaffelAktiv on until the next full load.
                    If mdl_Hauptmodul.Artikelliste(ZeileNr).MengenStaffel <> 0 And mdl_Hauptmodul.Artikelliste(ZeileNr).MengenProzent <> 0 Then MengenstaffelAktiv = True

                    mdl_Hauptmodul.Artikelliste(ZeileNr).Waagenartikel = Reader("Waagenartikel")

                    mdl_Hauptmodul.Artikelliste(ZeileNr).KeinRabatt = Reader("KeinRabatt")
                    mdl_Hauptmodul.Artikelliste(ZeileNr).KeinAHPreis = Reader("KeinAHPreis")

                    ZeileNr = ZeileNr + 1
                End If
            Loop

            ' Holds the count plus one, e.g. 250 stored articles give 251.
            mdl_Hauptmodul.MaxArtikelAnzahlLoaded = ZeileNr

            Reader.Close()
            Connection.Close()
        Else
            'Nur einen bestimmten Artikel laden
            Command.CommandText = "SELECT * FROM artikel where Artikelnummer=?"
            Command.Parameters.AddWithValue("?", Artikelnummer)
            Connection.Open()
            Reader = Command.ExecuteReader
            ' The single-article branch writes straight into the existing slot without ReDim,
            ' leaving all other slots, MaxArtikelAnzahlLoaded and MengenstaffelAktiv unchanged.
            ZeileNr = Artikelindex

            ' If several rows share the number, the last one read fills the slot; if none matches,
            ' the slot keeps its old values. Text columns here pass through & "" or ToString, so
            ' NULLs become empty strings.
            Do While Reader.Read = True
                mdl_Hauptmodul.Artikelliste(ZeileNr).Artikelnummer = Reader("Artikelnummer") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).Artikelbezeichnung = Reader("Artikelbezeichnung") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).Artikelgruppe = Reader("Artikelgruppe") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).Speisenfolge = Reader("Speisenfolge") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).Zusatztext = Reader("Zusatztext") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).EAN = Reader("EAN").ToString
                If Not IsDBNull(Reader("Shopreihung")) Then mdl_Hauptmodul.Artikelliste(ZeileNr).Shopreihung = Reader("Shopreihung")    '2021-12-10
                mdl_Hauptmodul.Artikelliste(ZeileNr).Webtext = Reader("Webtext").ToString
                mdl_Hauptmodul.Artikelliste(ZeileNr).Bondrucker1 = Reader("Bondrucker1") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).Bondrucker2 = Reader("Bondrucker2") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).Preis1 = Reader("Preis1")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Preis2 = Reader("Preis2")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Preis3 = Reader("Preis3")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Preis4 = Reader("Preis4")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Preis5 = Reader("Preis5")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Preis6 = Reader("Preis6")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer1 = Reader("Steuer1")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer2 = Reader("Steuer2")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer3 = Reader("Steuer3")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer4 = Reader("Steuer4")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer5 = Reader("Steuer5")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Steuer6 = Reader("Steuer6")
                mdl_Hauptmodul.Artikelliste(ZeileNr).EK = Reader("EK")
                mdl_Hauptmodul.Artikelliste(ZeileNr).VariablerVerkaufspreis = Reader("VariablerVerkaufspreis")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Lieferant = Reader("Lieferant") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).Lager1 = Reader("Lager1")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Lager2 = Reader("Lager2")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Lager3 = Reader("Lager3")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Mindestlagerstand = Reader("Mindestlagerstand")
                mdl_Hauptmodul.Artikelliste(ZeileNr).LagerstandAufTaste = Reader("LagerstandAufTaste")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Gebinde = Reader("Gebinde") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).Gutschein = Reader("Gutschein")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Modifikator = Reader("Modifikator")
                mdl_Hauptmodul.Artikelliste(ZeileNr).AllergeneInfo = Reader("AllergeneInfo") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).Folgeartikel = Reader("Folgeartikel") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).FolgeartikelOpt = Reader("FolgeartikelOpt") & ""
                mdl_Hauptmodul.Artikelliste(ZeileNr).NurFolgeArtikel = Reader("NurFolgeArtikel")
                mdl_Hauptmodul.Artikelliste(ZeileNr).KuechenDisplay = Reader("KuechenDisplay")
                mdl_Hauptmodul.Artikelliste(ZeileNr).MengenStaffel = Reader("MengenStaffel")
                mdl_Hauptmodul.Artikelliste(ZeileNr).MengenProzent = Reader("MengenProzent")
                mdl_Hauptmodul.Artikelliste(ZeileNr).Waagenartikel = Reader("Waagenartikel")
                mdl_Hauptmodul.Artikelliste(ZeileNr).KeinRabatt = Reader("KeinRabatt")
                mdl_Hauptmodul.Artikelliste(ZeileNr).KeinAHPreis = Reader("KeinAHPreis")
            Loop

            Reader.Close()
            Connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Creates Artikel.bfp with two tables whose columns follow the public fields of
    ''' TempArtikelStruct and TempRezepturenStruct; ADOX cannot create a file that already exists,
    ''' which LadeArtikelDatenbank checks before calling.
    ''' </summary>
    Public Sub ErstelleArtikelDatenbank()
        ' Progress text on the about form, set only while that form is visible.
        If frm_about.Visible Then frm_about.Label_Ausgabe.Text = "Erstelle Artikeldatenbank ..."

        Dim CAT
        Dim FieldName As String
        Dim FieldType As String
        ' Weil keine ActiveX-Komponente auf diesem Sytem installiert ist - (verwende Late Binding)
        CAT = CreateObject("ADOX.Catalog")
        ' (steht diese nicht unter Windows Vista / Win7 bereit)

        CAT.create(("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;"))
        ' ADOX has only created the empty file; the table definitions run over this separate OleDb
        ' connection to it.
        Dim Connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")
        Connection.Open()

        Dim ConnectionString As String = "CREATE TABLE Artikel (ID COUNTER NOT NULL CONSTRAINT PK_ID_no PRIMARY KEY "

        ' Each field adds one column: String becomes Text(255), or Memo when the name ends in memo
        ' in any letter case, Boolean YesNo, Int32 Integer default 0, Double Double default 0,
        ' DateTime DATETIME. E.g. a Double field Preis1 appends ", Preis1 Double default 0"; other
        ' field types get no column.
        For Each SingleFieldInfo As FieldInfo In mdl_Hauptmodul.TempArtikelStruct.GetType().GetFields()
            FieldType = SingleFieldInfo.FieldType.ToString
            FieldName = SingleFieldInfo.Name
            Select Case FieldType
                Case "System.String"
                    If Right(FieldName, 4) = "memo" Then
                        ConnectionString = ConnectionString & ", " & FieldName & " Memo WITH COMPRESSION"
                    Else
                        ConnectionString = ConnectionString & ", " & FieldName & " Text(255) WITH COMPRESSION"
                    End If
                Case "System.Boolean"
                    ConnectionString = ConnectionString & ", " & FieldName & " YesNo"
                Case "System.Int32"
                    ConnectionString = ConnectionString & ", " & FieldName & " Integer default 0"
                Case "System.Double"
                    ConnectionString = ConnectionString & ", " & FieldName & " Double default 0"
                Case "System.DateTime"
                    ConnectionString = ConnectionString & ", " & FieldName & " DATETIME"
            End Select
        Next
        ' Closes the column list that opened with the ID counter primary key.
        ConnectionString = ConnectionString & ")"

        Dim MyCommand As New OleDbCommand(ConnectionString, Connection)
        MyCommand.ExecuteNonQuery()

        'Tabelle mit Rezepturen erstellen:
        ConnectionString = "CREATE TABLE Rezepturen (ID COUNTER NOT NULL CONSTRAINT PK_ID_no PRIMARY KEY "

        ' The recipe table is built the same way from TempRezepturenStruct, again with a counter
        ' ID as primary key.
        For Each SingleFieldInfo As FieldInfo In mdl_Hauptmodul.TempRezepturenStruct.GetType().GetFields()
            FieldType = SingleFieldInfo.FieldType.ToString
            FieldName = SingleFieldInfo.Name
            Select Case FieldType
                Case "System.String"
                    If Right(FieldName, 4) = "memo" Then
                        ConnectionString = ConnectionString & ", " & FieldName & " Memo WITH COMPRESSION"
                    Else
                        ConnectionString = ConnectionString & ", " & FieldName & " Text(255) WITH COMPRESSION"
                    End If
                Case "System.Boolean"
                    ConnectionString = ConnectionString & ", " & FieldName & " YesNo"
                Case "System.Int32"
                    ConnectionString = ConnectionString & ", " & FieldName & " Integer default 0"
                Case "System.Double"
                    ConnectionString = ConnectionString & ", " & FieldName & " Double default 0"
                Case "System.DateTime"
                    ConnectionString = ConnectionString & ", " & FieldName & " DATETIME"
            End Select
        Next
        ConnectionString = ConnectionString & ")"

        MyCommand = New OleDbCommand(ConnectionString, Connection)
        MyCommand.ExecuteNonQuery()

        Connection.Close()
    End Sub

    ''' <summary>
    ''' Reads every row of the bediener table in User.bfp into the Bediener array using each row's
    ''' ID as index, then derives the effective rights from ManagerRecht and gesperrt. Errors are
    ''' shown in a message box rather than thrown.
    ''' </summary>
    Public Sub LadeBedienerDatenbank(ByVal DatenBankPasswort As String)
        ' Creates and fills User.bfp first when the file is missing, so the select below has a
        ' table to read.
        BedienerDatenbankPruefen()

        Dim Connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & "User.bfp; Jet OLEDB:Database Password=" & ";")
        Dim Command As New OleDbCommand

        Dim Reader As OleDbDataReader
        Dim ZeileNr As Integer

        Command.Connection = Connection

        Command.CommandText = "select * from bediener"

        Try
            Connection.Open()
            Reader = Command.ExecuteReader

            Do While Reader.Read = True
                'Mit Datenbank-ID arbeiten statt sonstiger Ordnung und der Neue 0ter Bediener wird in der ID nie gebraucht.
                'dafür muss aber der Administrator ein frei vergebbare ID von Hand bekommen und darf nicht new DatenbankID sein!
                'Unbedingt auch Flag ManagerRecht befragen - nicht nur wenn ID=1 oder GastName="TorleViaAdmin" dann ist er Administrator!
                ZeileNr = Reader("ID")
                ' Slots are addressed by database ID, not by read order, so a row with ID 7 lands
                ' in Bediener(7) even if IDs 1 to 6 are absent; every ID must lie within the
                ' bounds of Bediener.
                Bediener(ZeileNr).Benutzer_ID = Reader("Benutzer_ID")
                Bediener(ZeileNr).Name = Reader("Name")

                Bediener(ZeileNr).AnmeldeCode1 = Reader("AnmeldeCode1")
                Bediener(ZeileNr).AnmeldeCode2 = Reader("AnmeldeCode2")
                Bediener(ZeileNr).AnmeldeCode3 = Reader("AnmeldeCode3")

                Bediener(ZeileNr).BenutzerBild_memo = Reader("BenutzerBild_memo") & ""

                Bediener(ZeileNr).Finger1_memo = Reader("Finger1_memo") & ""
                Bediener(ZeileNr).Finger2_memo = Reader("Finger2_memo") & ""
                Bediener(ZeileNr).Finger3_memo = Reader("Finger3_memo") & ""

                Bediener(ZeileNr).ManagerRecht = Reader("ManagerRecht")
                Bediener(ZeileNr).gesperrt = Reader("gesperrt")
                Bediener(ZeileNr).StornoRecht = Reader("Stornorecht")
                Bediener(ZeileNr).PreisAenderungsRecht = Reader("PreisAenderungsRecht")
                Bediener(ZeileNr).TagesAbschlussRecht = Reader("TagesAbschlussRecht")
                Bediener(ZeileNr).BerichteRecht = Reader("BerichteRecht")
                Bediener(ZeileNr).LagerzugangsRecht = Reader("LagerzugangsRecht")
                Bediener(ZeileNr).TischrueckholungsRecht = Reader("TischrueckholungsRecht")
                Bediener(ZeileNr).ArtikelAenderungsRecht = Reader("ArtikelAenderungsRecht")
                Bediener(ZeileNr).BenutzerSetupRecht = Reader("BenutzerSetupRecht")
                Bediener(ZeileNr).UmsatzanzeigeRecht = Reader("UmsatzanzeigeRecht")
                Bediener(ZeileNr).AlleTischnummernRecht = Reader("AlleTischnummernRecht")
                Bediener(ZeileNr).Sonderberechtigung1 = Reader("Sonderberechtigung1")
                Bediener(ZeileNr).Sonderberechtigung2 = Reader("Sonderberechtigung2")
                Bediener(ZeileNr).Sonderberechtigung3 = Reader("Sonderberechtigung3")
                Bediener(ZeileNr).Revierzwang = Reader("Revierzwang")
                Bediener(ZeileNr).RevierzwangVonTisch = Reader("RevierzwangVonTisch")
                Bediener(ZeileNr).RevierzwangBisTisch = Reader("RevierzwangBisTisch")
                Bediener(ZeileNr).SofortstornoVerbieten = Reader("SofortstornoVerbieten")
                Bediener(ZeileNr).IstNurManager = Reader("IstNurManager")

                Bediener(ZeileNr).Provision = Reader("Provision")

                'Achtung: Managerflag hier immer umsetzen auf alle Rechte:
                If Bediener(ZeileNr).ManagerRecht = True Then
                    ' Manager rights are widened in memory only; the flags stored in the database
                    ' stay as they are.
                    Bediener(ZeileNr).StornoRecht = True
                    Bediener(ZeileNr).PreisAenderungsRecht = True
                    Bediener(ZeileNr).TagesAbschlussRecht = True
                    Bediener(ZeileNr).BerichteRecht = True
                    Bediener(ZeileNr).LagerzugangsRecht = True
                    Bediener(ZeileNr).TischrueckholungsRecht = True
                    Bediener(ZeileNr).ArtikelAenderungsRecht = True
                    Bediener(ZeileNr).BenutzerSetupRecht = True
                    Bediener(ZeileNr).UmsatzanzeigeRecht = True
                    Bediener(ZeileNr).AlleTischnummernRecht = True
                    Bediener(ZeileNr).Sonderberechtigung1 = True
                    Bediener(ZeileNr).Sonderberechtigung2 = True
                    Bediener(ZeileNr).Sonderberechtigung3 = True
                    Bediener(ZeileNr).Revierzwang = False
                    Bediener(ZeileNr).SofortstornoVerbieten = False
                End If

                ' The lock is applied after the manager widening, so it wins: a row with
                ' ManagerRecht and gesperrt both True ends with every right False, Revierzwang and
                ' SofortstornoVerbieten True and IstNurManager False, while ManagerRecht itself
                ' stays True.
                If Bediener(ZeileNr).gesperrt = True Then
                    Bediener(ZeileNr).StornoRecht = False
                    Bediener(ZeileNr).PreisAenderungsRecht = False
                    Bediener(ZeileNr).TagesAbschlussRecht = False
                    Bediener(ZeileNr).BerichteRecht = False
                    Bediener(ZeileNr).LagerzugangsRecht = False
                    Bediener(ZeileNr).TischrueckholungsRecht = False
                    Bediener(ZeileNr).ArtikelAenderungsRecht = False
                    Bediener(ZeileNr).BenutzerSetupRecht = False
                    Bediener(ZeileNr).UmsatzanzeigeRecht = False
                    Bediener(ZeileNr).AlleTischnummernRecht = False
                    Bediener(ZeileNr).Sonderberechtigung1 = False
                    Bediener(ZeileNr).Sonderberechtigung2 = False
                    Bediener(ZeileNr).Sonderberechtigung3 = False
                    Bediener(ZeileNr).Revierzwang = True
                    Bediener(ZeileNr).SofortstornoVerbieten = True
                    Bediener(ZeileNr).IstNurManager = False
                End If

                Bediener(ZeileNr).ArbeitsZeitAngemeldet = Reader("ArbeitsZeitAngemeldet")
                ' An empty or NULL LetzteAenderung leaves the previous value in the slot.
                If Reader("LetzteAenderung") & "" <> "" Then Bediener(ZeileNr).LetzteAenderung = Reader("LetzteAenderung") & ""

            Loop
            Reader.Close()
            Connection.Close()
        Catch ex As Exception
            ' Reader is still Nothing when opening or ExecuteReader failed, so it is closed only
            ' when it exists.
            If Reader IsNot Nothing Then Reader.Close()
            Connection.Close()
            MessageboxSelf("Fehler in der User.bfp Datenbank: " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    ''' <summary>
    ''' When User.bfp is missing, creates it with a bediener table shaped by TempBedienerStruct and
    ''' inserts one row for each slot from 1 to MaxBedienerAnzahlEver - 1; an existing file is left
    ''' untouched.
    ''' </summary>
    Public Sub BedienerDatenbankPruefen()
        Dim dbInfo As New System.IO.FileInfo(mdl_Hauptmodul.FlexX_Datenverzeichnis & "User.bfp")
        If dbInfo.Exists = False Then
            'Neue Datenbank erstellen:
            ErstelleDatenbank(mdl_Hauptmodul.FlexX_Datenverzeichnis & "User.bfp", "", TempBedienerStruct, "bediener")

            'Daten einfügen:
            If Not KeineDemoDatenErstellen Then

                ' Unless KeineDemoDatenErstellen is set, slots 1 to 5 receive sample operators;
                ' only slot 1 gets ManagerRecht and IstNurManager.
                With mdl_Hauptmodul.Bediener(1)
                    .Name = "Administrator"
                    .ManagerRecht = True
                    .StornoRecht = True
                    .UmsatzanzeigeRecht = True
                    .AnmeldeCode1 = "67000012CA319701"
                    .AnmeldeCode2 = "100"
                    .gesperrt = False
                    .IstNurManager = True
                End With

                With mdl_Hauptmodul.Bediener(2)
                    .Name = "Fr. Maria Muster"
                    .ManagerRecht = False
                    .StornoRecht = True
                    .UmsatzanzeigeRecht = True
                    .AnmeldeCode1 = "360000168EDF9401"
                    .AnmeldeCode2 = "111"
                    .gesperrt = False
                End With

                With mdl_Hauptmodul.Bediener(3)
                    .Name = "Hans Beispiel"
                    .ManagerRecht = False
                    .StornoRecht = True
                    .UmsatzanzeigeRecht = True
                    .AnmeldeCode1 = "380000144965FE01OUT"
                    .AnmeldeCode2 = "222"
                    .gesperrt = False
                End With

                With mdl_Hauptmodul.Bediener(4)
                    .Name = "Eva Probe"
                    .ManagerRecht = False
                    .StornoRecht = True
                    .UmsatzanzeigeRecht = True
                    .AnmeldeCode1 = "ö01180_"
                    .AnmeldeCode2 = "333"
                    .AnmeldeCode3 = "36633"
                    .gesperrt = False
                End With

                With mdl_Hauptmodul.Bediener(5)
                    .Name = "Karl Test"
                    .ManagerRecht = False
                    .StornoRecht = True
                    .UmsatzanzeigeRecht = True
                    .gesperrt = True
                    .AnmeldeCode1 = "888"
                    .AnmeldeCode2 = "999"
                    .gesperrt = False
                End With
            End If
            ' Benutzer_ID is set to the slot number for every slot, including those without sample
            ' data, which are then inserted with empty names.
            For ii = 1 To mdl_Hauptmodul.MaxBedienerAnzahlEver - 1
                'Hilfsvariable:
                mdl_Hauptmodul.Bediener(ii).Benutzer_ID = ii
                mdl_Hauptmodul.Bediener(ii).BenutzerBild_memo = ""
                mdl_Hauptmodul.Bediener(ii).RevierzwangVonTisch = 0
                mdl_Hauptmodul.Bediener(ii).RevierzwangBisTisch = 0
            Next

            Dim DB_SQL_Abfrage As String
            Dim DB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "User.bfp; Jet OLEDB:Database Password=" & ";")
            DB_Connection.Open()

            'ID=0 ist für Abteilungsbuchung reserviert und wird beim Programmstart automatisch erstellt.
            For ii = 1 To mdl_Hauptmodul.MaxBedienerAnzahlEver - 1
                ' Only Benutzer_ID, Name, the three login codes and ManagerRecht are written;
                ' every other column takes its default. On the table just created the counter IDs
                ' follow insertion order from 1, so ID and ii agree, which LadeBedienerDatenbank
                ' relies on when it indexes Bediener by ID.
                DB_SQL_Abfrage = "Insert Into Bediener (Benutzer_ID, Name, AnmeldeCode1, AnmeldeCode2, AnmeldeCode3, ManagerRecht) values (" & ii & ", '" & mdl_Hauptmodul.Bediener(ii).Name & "', " & "'" & mdl_Hauptmodul.Bediener(ii).AnmeldeCode1 & "', '" & mdl_Hauptmodul.Bediener(ii).AnmeldeCode2 & "', '" & mdl_Hauptmodul.Bediener(ii).AnmeldeCode3 & "', " & mdl_Hauptmodul.Bediener(ii).ManagerRecht & ")"
                Dim DB_Command = New OleDbCommand(DB_SQL_Abfrage, DB_Connection)
                DB_Command.ExecuteNonQuery()
            Next

            DB_Connection.Close()

        End If
    End Sub

    ''' <summary>
    ''' Writes Bediener(ZuAktualisierenderBediener) back to the row whose ID equals that index,
    ''' setting each column named after a public field of the operator structure.
    ''' </summary>
    Public Sub SchreibeBedienerDatenbank(ZuAktualisierenderBediener As Integer, DatenBankPasswort As String, DatenStruktur As Object)
        ' An empty first login code becomes 00 followed by the index, e.g. 007 for operator 7 or
        ' 0012 for operator 12; this happens even for index 0, which is then not written to the
        ' database.
        If Bediener(ZuAktualisierenderBediener).AnmeldeCode1 = "" Then
            Bediener(ZuAktualisierenderBediener).AnmeldeCode1 = "00" & ZuAktualisierenderBediener
        End If
        If ZuAktualisierenderBediener = 0 Then
            Exit Sub
        End If

        Dim DB_SQL_Abfrage As String
        Dim FieldName As String
        Dim FieldType As String
        Dim Parameterwerte As New List(Of String)

        'Datenbankverbindungen öffnen und anlegen:
        Dim DB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & "User.bfp; Jet OLEDB:Database Password=" & ";")
        DB_Connection.Open()

        DatenStruktur = mdl_Hauptmodul.Bediener(ZuAktualisierenderBediener)

        DB_SQL_Abfrage = "Update Bediener Set"

        ' Strings become parameters in field order, Booleans True/False literals, Int32 and Double
        ' point-decimal literals; unlike the article writer, texts are not cut to 255 characters.
        For Each SingleFieldInfo As FieldInfo In DatenStruktur.GetType().GetFields()
            FieldType = SingleFieldInfo.FieldType.ToString
            FieldName = SingleFieldInfo.Name
            Select Case FieldType
                Case "System.String"
                    DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=?,"
                    Parameterwerte.Add(SingleFieldInfo.GetValue(DatenStruktur) & "")
                Case "System.Boolean"
                    DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=" & SingleFieldInfo.GetValue(DatenStruktur) & ","
                Case "System.Int32"
                    DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=" & DoubleStringFuerSQL(SingleFieldInfo.GetValue(DatenStruktur)) & ","
                Case "System.Double"
                    DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=" & DoubleStringFuerSQL(SingleFieldInfo.GetValue(DatenStruktur)) & ","
                Case "System.DateTime"
                    ' Each DateTime field of the operator is stamped with the current time instead
                    ' of its stored value.
                    DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "='" & Now & "',"
            End Select
        Next

        DB_SQL_Abfrage = Left(DB_SQL_Abfrage, Len(DB_SQL_Abfrage) - 1)

        ' The ID is pasted as a number; the parameters added below fill only the text placeholders
        ' of the SET list.
        DB_SQL_Abfrage = DB_SQL_Abfrage & " Where ID=" & ZuAktualisierenderBediener

        Dim DB_Command = New OleDbCommand(DB_SQL_Abfrage, DB_Connection)
        For Each Parameterwert As String In Parameterwerte
            DB_Command.Parameters.AddWithValue("?", Parameterwert)
        Next
        DB_Command.ExecuteNonQuery()

        DB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Tries to lock (Sperre True) or unlock (Sperre False) table TischnummerX and returns whether
    ''' that worked; unlocking always succeeds, locking fails whenever the stored row is already
    ''' locked, by any station including this one.
    ''' </summary>
    Function SperreTischNummer(TischnummerX As Integer, Sperre As Boolean, Optional GesperrtVon As String = "") As Boolean
        Dim ReturnWert As Boolean = True

        'Ist die Sperre schon aktiv? Versuchen, den Tisch zu sperren!
        'Ist sie inaktiv, dann versuchen den Tisch freizugeben.
        'Rückgabewert ist immer, ob es geklappt hat oder nicht!

        If My.Settings.KeineTischSperre = True Then Return True

        ' The row is reloaded first so the lock test sees what other stations have stored, not an
        ' older in-memory copy.
        LadeTischDatenbank(TischnummerX)

        Select Case Sperre
            Case False      'Tisch nicht mehr sperren
                ' Unlocking clears the holder and writes the whole table row back.
                mdl_Hauptmodul.Tischliste(TischnummerX).Gesperrt = False
                mdl_Hauptmodul.Tischliste(TischnummerX).GesperrtDurch = ""
                SchreibeTischDatenbank(TischnummerX)
                Return True

            Case True       'Tisch sperren, wenn möglich!
                ' A free table is marked locked with the given holder, or with this station's
                ' Stationskennung when none is given, and written back at once.
                If Tischliste(TischnummerX).Gesperrt = False Then
                    'Ok, wird nicht schon von jemand anderen verwendet - diese Funktion blockiert sonst
                    'bei Bedienung per PDA mit kurzzeitigem Funkkontakt-Ausfall sonst offene Tische!
                    Tischliste(TischnummerX).Gesperrt = True
                    If GesperrtVon = "" Then GesperrtVon = My.Settings.Stationskennung
                    mdl_Hauptmodul.Tischliste(TischnummerX).GesperrtDurch = GesperrtVon
                    SchreibeTischDatenbank(TischnummerX)
                    Return True
                Else
                    Return False
                End If
            Case Else
                Return True

        End Select
        Return ReturnWert
    End Function

    Public Sub LadeTischDatenbank(Optional ByVal ZuLadenderTisch As Integer = 0)
        ' The folder check runs before any connection, so an unreachable data folder produces this
        ' message instead of a Jet error.
        If Directory.Exists(FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Der TorleViaFlexX Datenordner '" & FlexX_Datenverzeichnis & "' ist nicht mehr vorhanden oder nicht erreichbar. Kontrollieren Sie Ihre Netzwerkverbindung und den Datenordner!", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' nichtbeendet is cleared before End stops the process without running further code.
            My.Settings.nichtbeendet = False

            End
        End If

        Dim Connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Tische.bfp; Jet OLEDB:Database Password=" & ";")
        Dim Command As New OleDbCommand
        Dim Reader As OleDbDataReader
        Dim DB_SQL_Abfrage As String = ""
        Dim TischNummer As Integer

        Command.Connection = Connection

        ' The open-table count is reset on every call but rebuilt only by a full load, so after
        ' loading a single table it stays 0; the open sum is reset only for a full load.
        GlobalOffenetischAnzahl = 0

        If ZuLadenderTisch = 0 Then
            DB_SQL_Abfrage = "select * from tische"
            GlobalOffeneTischSummen = 0
        Else
            ' The table number is an Integer argument and is pasted as a number.
            DB_SQL_Abfrage = "select * from tische where ID=" & ZuLadenderTisch.ToString
        End If

        Command.CommandText = DB_SQL_Abfrage

        Try
            Connection.Open()
            Reader = Command.ExecuteReader

            Do While Reader.Read = True
                TischNummer = Reader("ID")

                ' IDs above MaxTischAnzahlEver are skipped, since Tischliste has no slot for them.
                If TischNummer > MaxTischAnzahlEver Then
                Else
                    Tischliste(TischNummer).NameBildschirm = Reader("NameBildschirm").ToString
                    Tischliste(TischNummer).Buttonindex = Reader("ButtonIndex")
                    Tischliste(TischNummer).Summe = Reader("Summe")
                    Tischliste(TischNummer).BedienerIndex = Reader("Bedienerindex")
                    Tischliste(TischNummer).BedienerName = Reader("Bedienername").ToString
                    Tischliste(TischNummer).LetzteAenderung = Reader("LetzteAenderung")
                    Tischliste(TischNummer).Erstellungsdatum = Reader("Erstellungsdatum")
                    Tischliste(TischNummer).Gesperrt = Reader("Gesperrt")
                    Tischliste(TischNummer).GesperrtDurch = Reader("GesperrtDurch").ToString
                    Tischliste(TischNummer).belegt = Reader("belegt")
                    Tischliste(TischNummer).IstStammgast = Reader("IstStammgast")
                    Tischliste(TischNummer).Kundennummer = Reader("Kundennummer").ToString
                    Tischliste(TischNummer).Kundenname = Reader("Kundenname").ToString
                    Tischliste(TischNummer).aktiv = Reader("aktiv")
                    Tischliste(TischNummer).MultiTisch = Reader("MultiTisch")
                    Tischliste(TischNummer).Buchungs_ID = Reader("Buchungs_ID").ToString

                    If Tischliste(TischNummer).belegt = False Then
                        'Nach einem Reset ist die Summe manchmal falsch, deshalb wenn kein Tisch belegt, Summe = 0
                        Tischliste(TischNummer).Summe = 0
                    End If

                    ' Only a full load adds to the totals; e.g. three occupied tables with sums
                    ' 12, 0 and 30 give GlobalOffeneTischSummen 42 and GlobalOffenetischAnzahl 2,
                    ' because tables with sum 0 are not counted.
                    If ZuLadenderTisch = 0 Then
                        GlobalOffeneTischSummen = GlobalOffeneTischSummen + Tischliste(TischNummer).Summe
                        If Tischliste(TischNummer).Summe <> 0 Then GlobalOffenetischAnzahl = GlobalOffenetischAnzahl + 1

                    End If
                    Tischliste(TischNummer).StammgastKundennummer = Reader("StammgastKundennummer").ToString
                End If
            Loop

            Reader.Close()
            Connection.Close()
        Catch ex As Exception
            ' Any read error, including a missing column, ends the program after this message.
            MessageboxSelf("Fehler beim öffnen der Datei 'Tische.bfp' bei Tisch " & ZuLadenderTisch.ToString & vbNewLine & vbNewLine & "Systemmeldung: '" & ex.Message & "'" & vbNewLine & vbNewLine & "Löschen Sie die Datei Tische.bfp oder stellen Sie diese aus einer Sicherung wieder her.", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End
        End Try

    End Sub

    'Offene Tische aufgrund der Einstellung in der Tischansicht laden
    Public Sub LadeTischDatenbankSelektiv()
        ' Same folder check and shutdown as in LadeTischDatenbank.
        If Directory.Exists(mdl_Hauptmodul.FlexX_Datenverzeichnis) = False Then
            MessageboxSelf("Der TorleViaFlexX Datenordner '" & mdl_Hauptmodul.FlexX_Datenverzeichnis & "' ist nicht mehr vorhanden oder nicht erreichbar. Kontrollieren Sie Ihre Netzwerkverbindung und den Datenordner!", "Datenordner nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            My.Settings.nichtbeendet = False
            End
        End If

        Dim Connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & "Tische.bfp; Jet OLEDB:Database Password=" & ";")
        Dim Command As New OleDbCommand

        Dim Reader As OleDbDataReader
        Dim TischNummer As Integer

        Command.Connection = Connection

        ' Filter 0 reads all tables, 1 only regular-guest tables, 2 occupied tables restricted to
        ' the logged-in operator unless that operator has ManagerRecht. Any other value leaves
        ' CommandText empty, ExecuteReader then fails and the catch below ends the program.
        Select Case mdl_Hauptmodul.TischAnsichtsFilter
            Case 0      'Alle Listen
                Command.CommandText = "select * from tische"
            Case 1      'Stammkunden
                Command.CommandText = "select * from tische where iststammgast=true"
            Case 2      'nur eigene offene Rechnungen:
                If mdl_Hauptmodul.Bediener(BedienerIndex).ManagerRecht = True Then
                    'Als Manager interessiert auch den Manager jeder Tisch.
                    Command.CommandText = "select * from tische where belegt = true"
                Else
                    Command.CommandText = "select * from tische where belegt = true and bedienerindex=" & BedienerIndex.ToString
                End If

        End Select

        ' Tischliste is cleared before reading, so tables excluded by the filter hold default
        ' values in memory, not their stored data.
        ReDim Tischliste(MaxTischAnzahlEver)
        mdl_Hauptmodul.GlobalOffeneTischSummen = 0

        Try
            Connection.Open()
            Reader = Command.ExecuteReader

            Do While Reader.Read = True
                TischNummer = Reader("ID")

                If TischNummer > MaxTischAnzahlEver Then
                Else
                    Tischliste(TischNummer).NameBildschirm = Reader("NameBildschirm").ToString
                    Tischliste(TischNummer).Buttonindex = Reader("ButtonIndex")
                    Tischliste(TischNummer).Summe = Reader("Summe")
                    Tischliste(TischNummer).BedienerIndex = Reader("Bedienerindex")
                    Tischliste(TischNummer).BedienerName = Reader("Bedienername").ToString
                    Tischliste(TischNummer).LetzteAenderung = Reader("LetzteAenderung")
                    Tischliste(TischNummer).Erstellungsdatum = Reader("Erstellungsdatum")
                    Tischliste(TischNummer).Gesperrt = Reader("Gesperrt")
                    Tischliste(TischNummer).GesperrtDurch = Reader("GesperrtDurch").ToString
                    Tischliste(TischNummer).belegt = Reader("belegt")
                    Tischliste(TischNummer).IstStammgast = Reader("IstStammgast")
                    Tischliste(TischNummer).Kundennummer = Reader("Kundennummer").ToString
                    Tischliste(TischNummer).Kundenname = Reader("Kundenname").ToString
                    Tischliste(TischNummer).aktiv = Reader("aktiv")
                    Tischliste(TischNummer).MultiTisch = Reader("MultiTisch")
                    Tischliste(TischNummer).Buchungs_ID = Reader("Buchungs_ID").ToString

                    If Tischliste(TischNummer).belegt = False Then
                        'Nach einem Reset ist die Summe manchmal falsch, deshalb wenn kein Tisch belegt, Summe = 0
                        Tischliste(TischNummer).Summe = 0
                    End If

                    ' Only the unfiltered view adds to GlobalOffeneTischSummen; for filters 1 and
                    ' 2 it stays 0 after the reset above.
                    If mdl_Hauptmodul.TischAnsichtsFilter = 0 Then
                        mdl_Hauptmodul.GlobalOffeneTischSummen = mdl_Hauptmodul.GlobalOffeneTischSummen + Tischliste(TischNummer).Summe

                    End If
                    Tischliste(TischNummer).StammgastKundennummer = Reader("StammgastKundennummer").ToString
                End If
            Loop
            Reader.Close()
            Connection.Close()
        Catch ex As Exception
            MessageboxSelf("Fehler beim öffnen der Datei 'Tische.bfp'" & vbNewLine & vbNewLine & "Systemmeldung (A): '" & ex.Message & "'" & vbNewLine & vbNewLine & "Löschen Sie die Datei Tische.bfp oder stellen Sie diese aus einer Sicherung wieder her.", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

            End
        End Try

    End Sub

    ''' <summary>
    ''' When Tische.bfp is missing, creates it with a tische table shaped by TempTischStruct and
    ''' inserts one row per table number, so later loads and updates by ID find their rows.
    ''' </summary>
    Public Sub TischDatenbankPruefen()
        Dim dbInfo As New System.IO.FileInfo(FlexX_Datenverzeichnis & "Tische.bfp")

        If dbInfo.Exists = False Then
            'Neue Datenbank erstellen:
            ErstelleDatenbank(FlexX_Datenverzeichnis & "Tische.bfp", "", TempTischStruct, "tische")

            'Daten einfügen:
            For ii = 1 To mdl_Hauptmodul.MaxTischAnzahlEver - 1
                ' Marks the in-memory tables active so the rows inserted below are stored with
                ' aktiv True.
                mdl_Hauptmodul.Tischliste(ii).aktiv = True
            Next

            Dim DB_SQL_Abfrage As String
            Dim DB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Tische.bfp; Jet OLEDB:Database Password=" & ";")
            DB_Connection.Open()

            'Wenn neue Datenbank in Loop wegen MaxTischAnzahlEver gequält wird, geht der Start gleich mal 4min flöten!
            Dim MaxTischAnzahlEver_Temp As Integer = MaxTischAnzahlEver
            MaxTischAnzahlEver = 2001 'vorübergend hochschrauben damit sie dann eh <> 2001 ist!

            ' With the bound raised to 2001 this loop runs ii from 1 to 2000, creating 2000 rows
            ' whatever the configured maximum is.
            For ii = 1 To mdl_Hauptmodul.MaxTischAnzahlEver - 1
                ' Values are pasted as literals: texts in single quotes, Booleans as True/False,
                ' the sum through DoubleStringFuerSQL. The counter column ID is not listed, so on
                ' the new table it numbers the rows 1, 2, 3 in insertion order.
                DB_SQL_Abfrage = "Insert Into Tische (NameBildschirm, Buttonindex, Summe, BedienerIndex, BedienerName, LetzteAenderung, Erstellungsdatum, Gesperrt, GesperrtDurch, belegt, aktiv, IstStammgast, Kundennummer, Kundenname) values ('" &
                    mdl_Hauptmodul.Tischliste(ii).NameBildschirm & "', " &
                    mdl_Hauptmodul.Tischliste(ii).Buttonindex & ", " &
                    DoubleStringFuerSQL(mdl_Hauptmodul.Tischliste(ii).Summe) & ", " &
                    mdl_Hauptmodul.Tischliste(ii).BedienerIndex & ", '" &
                    mdl_Hauptmodul.Tischliste(ii).BedienerName & "', '" &
                    mdl_Hauptmodul.Tischliste(ii).LetzteAenderung & "', '" &
                    mdl_Hauptmodul.Tischliste(ii).Erstellungsdatum & "', " &
                    mdl_Hauptmodul.Tischliste(ii).Gesperrt & ", '" &
                    mdl_Hauptmodul.Tischliste(ii).GesperrtDurch & "', " &
                    mdl_Hauptmodul.Tischliste(ii).belegt & ", " &
                    mdl_Hauptmodul.Tischliste(ii).aktiv & ", " &
                    mdl_Hauptmodul.Tischliste(ii).IstStammgast & ", '" &
                    mdl_Hauptmodul.Tischliste(ii).Kundennummer & "', '" &
                    mdl_Hauptmodul.Tischliste(ii).Kundenname & "')"

                Dim DB_Command = New OleDbCommand(DB_SQL_Abfrage, DB_Connection)
                DB_Command.ExecuteNonQuery()
            Next

            ' The configured maximum is restored as soon as the rows exist.
            MaxTischAnzahlEver = MaxTischAnzahlEver_Temp

            DB_Connection.Close()

        End If
    End Sub

    ''' <summary>
    ''' Converts the Double to text with the current culture and replaces a decimal comma by a
    ''' point, e.g. 12,75 becomes 12.75; in a culture that already uses a point the text is
    ''' unchanged. The reflection-based writers use it to paste numbers into SQL text.
    ''' </summary>
    Public Function DoubleStringFuerSQL(wert As Double) As String
        Return Replace(wert, ",", ".")
    End Function

    ''' <summary>
    ''' Adds one table to the existing file Datenbank &amp; ".bfp" in the data folder; sDatabasePath
    ''' is only shown in the progress label. Columns come from the public fields of DatenStruktur,
    ''' with Int32 and Int64 both mapped to Integer.
    ''' </summary>
    Public Sub ErstelleDatenbankTabelle(ByVal sDatabasePath As String, ByVal DatenBankPasswort As String, ByVal DatenStruktur As Object, ByVal Datenbank As String, ByVal Tabelle As String)
        'Parameter-Erläuterung
        'sDatabasePath: Pfad/Dateiname der .bfp Datei
        'DatenStruktur: die Datenstruktur, die in eine DB einzutragen ist
        'Datenbank: Datenbank, in die die Daten eingetragen werden sollen
        If frm_about.Visible Then
            frm_about.Label_Ausgabe.Text = "Erstelle TBL " & sDatabasePath & " ..."
            frm_about.Refresh()
        End If

        Dim DB_Connection As OleDb.OleDbConnection
        Dim DB_Command As OleDb.OleDbCommand

        Dim FieldName As String
        Dim FieldType As String
        Dim DB_Connection_String As String


        If Datenbank = "Umsaetze" Or Datenbank = "Protokoll" Then    'Erst bei diesen wird beim Connection openen das Initialpasswort gesetzt!
            DB_Connection_String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & Datenbank & ".bfp; Jet OLEDB:Database Password=" & DatenBankPasswort & ";"
        Else
            ' All other database files are opened without a password.
            DB_Connection_String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & Datenbank & ".bfp; Jet OLEDB:Database Password=" & ";"
        End If

        DB_Connection = New OleDb.OleDbConnection(DB_Connection_String)
        DB_Command = New OleDb.OleDbCommand
        DB_Command.Connection = DB_Connection
        DB_Connection.Open()

        ' Tabelle is pasted directly before the column list, e.g. Protokoll gives CREATE TABLE
        ' Protokoll(ID COUNTER ...).
        DB_Connection_String = "CREATE TABLE " & Tabelle & "(ID COUNTER NOT NULL CONSTRAINT PK_ID_no PRIMARY KEY "

        For Each SingleFieldInfo As FieldInfo In DatenStruktur.GetType().GetFields()
            FieldType = SingleFieldInfo.FieldType.ToString
            FieldName = SingleFieldInfo.Name
            Select Case FieldType
                Case "System.String"
                    If Right(FieldName, 4) = "memo" Then
                        DB_Connection_String = DB_Connection_String & ", " & FieldName & " Memo WITH COMPRESSION"
                    Else
                        DB_Connection_String = DB_Connection_String & ", " & FieldName & " Text(255) WITH COMPRESSION"
                    End If
                Case "System.Boolean"
                    DB_Connection_String = DB_Connection_String & ", " & FieldName & " YesNo"
                Case "System.Int32", "System.Int64"
                    DB_Connection_String = DB_Connection_String & ", " & FieldName & " Integer default 0"
                Case "System.Double"
                    DB_Connection_String = DB_Connection_String & ", " & FieldName & " Double default 0"
                Case "System.DateTime"
                    DB_Connection_String = DB_Connection_String & ", " & FieldName & " DATETIME"
            End Select
        Next

        DB_Connection_String = DB_Connection_String & ")"

        DB_Command = New OleDb.OleDbCommand(DB_Connection_String, DB_Connection)
        DB_Command.ExecuteNonQuery()

        DB_Connection.Close()
        If frm_about.Visible Then frm_about.Refresh()

    End Sub

    ''' <summary>
    ''' Creates a new database file at sDatabasePath with the given password through ADOX, then one
    ''' table whose columns follow the public fields of DatenStruktur; in this module it builds
    ''' User.bfp and Tische.bfp.
    ''' </summary>
    Public Sub ErstelleDatenbank(ByVal sDatabasePath As String, ByVal DatenBankPasswort As String, ByVal DatenStruktur As Object, ByVal Tabelle As String)
        If frm_about.Visible Then
            frm_about.Label_Ausgabe.Text = "Erstelle " & sDatabasePath & " ..."
            frm_about.Refresh()
        End If

        Dim CAT
        Dim FieldName As String
        Dim FieldType As String
        ' Weil keine ActiveX-Komponente auf diesem Sytem installiert ist - (verwende Late Binding)
        CAT = CreateObject("ADOX.Catalog")
        ' (steht diese nicht unter Windows Vista / Win7 bereit)

        CAT.create(("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & sDatabasePath & "; Jet OLEDB:Database Password=" & DatenBankPasswort & ";"))
        ' The password set at creation has to be given again here, since Jet opens a
        ' password-protected file only with it.
        Dim Connection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & sDatabasePath & "; Jet OLEDB:Database Password=" & DatenBankPasswort & ";")
        Connection.Open()

        Dim ConnectionString As String = "CREATE TABLE " & Tabelle & "(ID COUNTER NOT NULL CONSTRAINT PK_ID_no PRIMARY KEY "

        For Each SingleFieldInfo As FieldInfo In DatenStruktur.GetType().GetFields()
            FieldType = SingleFieldInfo.FieldType.ToString
            FieldName = SingleFieldInfo.Name
            ' Same type mapping as in ErstelleArtikelDatenbank, with Int64 fields also created as
            ' Integer columns.
            Select Case FieldType
                Case "System.String"
                    If Right(FieldName, 4) = "memo" Then
                        ConnectionString = ConnectionString & ", " & FieldName & " Memo WITH COMPRESSION"
                    Else
                        ConnectionString = ConnectionString & ", " & FieldName & " Text(255) WITH COMPRESSION"
                    End If
                Case "System.Boolean"
                    ConnectionString = ConnectionString & ", " & FieldName & " YesNo"
                Case "System.Int32", "System.Int64"
                    ConnectionString = ConnectionString & ", " & FieldName & " Integer default 0"
                Case "System.Double"
                    ConnectionString = ConnectionString & ", " & FieldName & " Double default 0"
                Case "System.DateTime"
                    ConnectionString = ConnectionString & ", " & FieldName & " DATETIME"
            End Select
        Next
        ConnectionString = ConnectionString & ")"

        Dim MyCommand As New OleDbCommand(ConnectionString, Connection)
        MyCommand.ExecuteNonQuery()

        Connection.Close()
        If frm_about.Visible Then frm_about.Refresh()

    End Sub

    ''' <summary>
    ''' Writes Tischliste(ZuAktualisierenderTisch) to the row with that ID in Tische.bfp, one
    ''' assignment per public field; index 0 is never written.
    ''' </summary>
    Public Sub SchreibeTischDatenbank(ZuAktualisierenderTisch As Integer)
        If ZuAktualisierenderTisch = 0 Then Exit Sub

        Dim DB_SQL_Abfrage As String
        Dim FieldType As String
        Dim FieldName As String
        Dim Parameterwerte As New List(Of String)

        'Datenbankverbindungen öffnen und anlegen:
        Dim DB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & "Tische.bfp; Jet OLEDB:Database Password=" & ";")
        DB_Connection.Open()

        Dim DatenStruktur As Object = Tischliste(ZuAktualisierenderTisch)

        DB_SQL_Abfrage = "Update Tische Set"

        For Each SingleFieldInfo As FieldInfo In DatenStruktur.GetType().GetFields()
            FieldType = SingleFieldInfo.FieldType.ToString
            FieldName = SingleFieldInfo.Name
            Select Case FieldType
                Case "System.String"
                    DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=?,"
                    Parameterwerte.Add(SingleFieldInfo.GetValue(DatenStruktur) & "")
                Case "System.Boolean"
                    DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=" & SingleFieldInfo.GetValue(DatenStruktur) & ","
                Case "System.Int32"
                    DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=" & DoubleStringFuerSQL(SingleFieldInfo.GetValue(DatenStruktur)) & ","
                Case "System.Double"
                    DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=" & DoubleStringFuerSQL(SingleFieldInfo.GetValue(DatenStruktur)) & ","
                Case "System.DateTime"
                    ' Unlike SchreibeTischDatenbankRange, date fields keep the table's own values,
                    ' formatted by the current culture inside quotes.
                    DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "='" & SingleFieldInfo.GetValue(DatenStruktur) & "',"
            End Select
        Next

        DB_SQL_Abfrage = Left(DB_SQL_Abfrage, Len(DB_SQL_Abfrage) - 1)

        DB_SQL_Abfrage = DB_SQL_Abfrage & " Where ID=" & ZuAktualisierenderTisch

        Dim DB_Command = New OleDbCommand(DB_SQL_Abfrage, DB_Connection)
        For Each Parameterwert As String In Parameterwerte
            DB_Command.Parameters.AddWithValue("?", Parameterwert)
        Next
        DB_Command.ExecuteNonQuery()

        DB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Writes tables von through bis inclusive over one shared connection, one UPDATE per table;
    ''' von greater than bis writes nothing. Date fields are set to the current time rather than
    ''' taken from the table.
    ''' </summary>
    Public Sub SchreibeTischDatenbankRange(ByVal von As Integer, ByVal bis As Integer, ByVal DatenBankPasswort As String, ByVal DatenStruktur As Object)

        Dim DB_SQL_Abfrage As String
        Dim FieldType As String
        Dim FieldName As String

        'Datenbankverbindungen öffnen und anlegen:
        Dim DB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & "Tische.bfp; Jet OLEDB:Database Password=" & ";")
        DB_Connection.Open()

        For ZuAktualisierenderTisch = von To bis
            DatenStruktur = mdl_Hauptmodul.Tischliste(ZuAktualisierenderTisch)

            DB_SQL_Abfrage = "Update Tische Set"
            ' A fresh parameter list for each table keeps the text values aligned with that
            ' table's placeholders; one shared list would bind the previous table's texts first.
            Dim Parameterwerte As New List(Of String)

            For Each SingleFieldInfo As FieldInfo In DatenStruktur.GetType().GetFields()
                FieldType = SingleFieldInfo.FieldType.ToString
                FieldName = SingleFieldInfo.Name
                Select Case FieldType
                    Case "System.String"
                        DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=?,"
                        Parameterwerte.Add(SingleFieldInfo.GetValue(DatenStruktur) & "")
                    Case "System.Boolean"
                        DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=" & SingleFieldInfo.GetValue(DatenStruktur) & ","
                    Case "System.Int32"
                        DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=" & DoubleStringFuerSQL(SingleFieldInfo.GetValue(DatenStruktur)) & ","
                    Case "System.Double"
                        DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "=" & DoubleStringFuerSQL(SingleFieldInfo.GetValue(DatenStruktur)) & ","
                    Case "System.DateTime"
                        DB_SQL_Abfrage = DB_SQL_Abfrage & " " & FieldName & "='" & Now & "',"                       'neu alles = jetzt, weil kann nachträglich immer noch gesetzt werden!
                End Select
            Next

            DB_SQL_Abfrage = Left(DB_SQL_Abfrage, Len(DB_SQL_Abfrage) - 1)

            DB_SQL_Abfrage = DB_SQL_Abfrage & " Where ID=" & ZuAktualisierenderTisch

            Dim DB_Command = New OleDbCommand(DB_SQL_Abfrage, DB_Connection)
            For Each Parameterwert As String In Parameterwerte
                DB_Command.Parameters.AddWithValue("?", Parameterwert)
            Next
            DB_Command.ExecuteNonQuery()
        Next

        DB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Deletes Tische\&lt;TiNu&gt;.bfpdat in the data folder and waits until the file is really
    ''' gone; problems are written to the error log and to the change protocol with entry type 0.
    ''' </summary>
    Public Sub LoescheTischFile(TiNu As Integer)
        Dim fileName As String
        fileName = Path.Combine(FlexX_Datenverzeichnis, "Tische", TiNu.ToString & ".bfpdat")
        Try
            ' File.Delete raises no error for a file that is already gone, so only other problems,
            ' such as a missing folder or a file still in use, reach the catch.
            File.Delete(fileName)

            Dim i As Integer

            ' Polls up to 30 times with Warte(0.1) between checks, the 3 seconds named in the log
            ' text.
            While File.Exists(fileName) And i < 30
                Warte(0.1)
                i = i + 1
            End While

            ' i passes 28 only after at least 29 waits, so the log entry is written when the file
            ' lingered to the end of the polling.
            If i > 28 Then
                ErrorLog("Tischdatei " & fileName & " konnte nicht gelöscht werden (3s)!", False)
                SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, TiNu, "Tischdatei " & fileName & " konnte nicht gelöscht werden (3s)!", "", 0)
            End If

        Catch
            ErrorLog("Tischdatei " & fileName & " konnte nicht gelöscht werden!", False)
            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, TiNu, "Tischdatei " & fileName & " konnte nicht gelöscht werden!", "", 0)
        End Try

    End Sub

    ''' <summary>
    ''' Returns Anzahlpersonen from the Rechnungsnummer table of Umsaetze.bfp, or of another file in
    ''' the data folder, using the shared database password.
    ''' </summary>
    Public Function GetPersonenAnzahl(Optional ByVal DatenbankDatei As String = "Umsaetze.bfp") As Long
        Dim MyCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & DatenbankDatei & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim MyCmd As New OleDbCommand
        MyCmd.Connection = MyCon
        MyCon.Open()
        Dim Sqlabfrage As String = "SELECT Anzahlpersonen FROM Rechnungsnummer"
        MyCmd = New OleDbCommand(Sqlabfrage, MyCon)
        ' ExecuteScalar gives the first column of the first row; with no row it yields Nothing,
        ' which converts to 0.
        Dim PersonenAnzahl As Long = MyCmd.ExecuteScalar()
        MyCon.Close()
        Return PersonenAnzahl
    End Function

    ''' <summary>
    ''' Adds Anzahl to the stored guest count, or with Loeschen True sets it to 0 and ignores
    ''' Anzahl; e.g. 12 stored and Anzahl 3 leave 15. The addition runs inside the UPDATE, so no
    ''' value is read and written back in code.
    ''' </summary>
    Public Sub SetPersonenanzahl(Anzahl As Long, Optional Loeschen As Boolean = False)
        Dim MyCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Umsaetze.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim MyCmd As New OleDbCommand
        MyCmd.Connection = MyCon
        MyCon.Open()
        Dim Sqlabfrage As String = ""
        If Loeschen Then
            Sqlabfrage = "UPDATE Rechnungsnummer SET Anzahlpersonen = 0"

        Else
            Sqlabfrage = "UPDATE Rechnungsnummer SET Anzahlpersonen = Anzahlpersonen +" & Anzahl.ToString
        End If

        MyCmd = New OleDbCommand(Sqlabfrage, MyCon)
        MyCmd.ExecuteNonQuery()
        MyCon.Close()
    End Sub

    ''' <summary>
    ''' Reads the current invoice number without changing it, unlike GetNextRechNr, which increments
    ''' first.
    ''' </summary>
    Public Function GetLastRechNr(Optional ByVal DatenbankDatei As String = "Umsaetze.bfp") As Long
        Dim MyCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & DatenbankDatei & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim MyCmd As New OleDbCommand
        MyCmd.Connection = MyCon
        MyCon.Open()
        Dim Sqlabfrage As String = "SELECT Rechnungsnummer FROM Rechnungsnummer"
        MyCmd = New OleDbCommand(Sqlabfrage, MyCon)
        Dim LastRechnungsnummer As Long = MyCmd.ExecuteScalar()
        MyCon.Close()
        Return LastRechnungsnummer
    End Function

    ''' <summary>
    ''' Takes the next invoice number from Umsaetze.bfp: it increments the shared counter and stamps
    ''' it with a key of this station in one UPDATE, then reads the counter back under that key, so
    ''' the station gets the number its own increment produced.
    ''' </summary>
    Public Function GetNextRechNr() As Long
        Dim NextRechNr As Long = 0
        Dim MyCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Umsaetze.bfp; Jet OLEDB:Database Password=" & mdl_Hauptmodul.DatenbankPasswort & ";")
        Dim MyCmd As New OleDbCommand
        Dim SQLAbfrage As String = ""

        ' The key joins the station identifier, an underscore and the seconds and milliseconds of
        ' now, e.g. K1_07.123.
        Dim UID As String = My.Settings.Stationskennung & "_" & Now.ToString("ss.fff")
        MyCmd.Connection = MyCon

        'Das ist noch nicht soooo toll aber wird fürs erste genügen:

        Try
            MyCon.Open()
        Catch
            ' A busy file gets one more attempt after the user confirms the box and Warte(2) has
            ' passed; a second failure propagates to the caller.
            MsgBox("1 - Datenbank beschäftigt. Bitte klicken Sie auf 'OK' um fortzufahren!", vbInformation, "Datenbank beschäftigt")
            Warte(2)
            MyCon.Open()
        End Try

        ' Increment and stamp happen in the same UPDATE, so the new number and the key marking it
        ' are written together.
        SQLAbfrage = "UPDATE Rechnungsnummer SET Rechnungsnummer = Rechnungsnummer +1 , LetzteStationImZugriff=?"
        MyCmd = New OleDbCommand(SQLAbfrage, MyCon)
        MyCmd.Parameters.AddWithValue("?", UID)
        MyCmd.ExecuteNonQuery()

        'Jetzt geht es darum, ob die eigene Zeit Buchung den Eigenen Key oder schon eine von einer anderen stationkommt:
        SQLAbfrage = "SELECT Rechnungsnummer FROM Rechnungsnummer WHERE LetzteStationImZugriff=?"

        ' If another station incremented and stamped in between, no row carries this key any more;
        ' ExecuteScalar then yields Nothing, which becomes 0.
        MyCmd = New OleDbCommand(SQLAbfrage, MyCon)
        MyCmd.Parameters.AddWithValue("?", UID)

        Try
            NextRechNr = MyCmd.ExecuteScalar()
        Catch
            MsgBox("2 - Datenbank beschäftigt. Bitte klicken Sie auf 'OK' um fortzufahren!", vbInformation, "Datenbank beschäftigt")
            NextRechNr = MyCmd.ExecuteScalar()
        End Try

        'Anpassung Crashmanie soll noch mehr verhindert werden, folgender Fix:
        If NextRechNr = 0 Then
            'Das darf nicht sein, die gerade gebuchte Nummer wäre 0, also hat es erneut einen Doppelbuchung gegeben!
            SQLAbfrage = "SELECT Rechnungsnummer FROM Rechnungsnummer"
            MyCmd = New OleDbCommand(SQLAbfrage, MyCon)
            ' Fallback for that case is the current counter minus one: counter 41, this station
            ' raises it to 42, another raises it to 43 before the read-back; the key no longer
            ' matches, so this station takes 43 - 1 = 42.
            NextRechNr = MyCmd.ExecuteScalar() - 1
            ErrorLog("Doppelter Datenbankzugriff auf Rechnungsnummer " & NextRechNr.ToString & " wurde zugewiesen", False)
        End If

        MyCon.Close()

        ' In demo mode without PDA sync, numbers above 100 show a warning, but the number is still
        ' returned to the caller.
        If mdl_Hauptmodul.DemoModus = True And NextRechNr > 100 And mdl_Hauptmodul.PDASync = False Then
            MessageboxSelf("Sie verwenden eine Demoversion und sind bereits bei der Obergrenze von 100 Demo-Rechnungen angelangt." & vbNewLine & vbNewLine &
                            "Sie können über 'Backoffice > Menü Reset > Buchungen löschen' alle bisher gebuchten Daten wieder zurücksetzen und die Software weiter testen. Die Einstellungen und Daten bleiben beim Reset erhalten.",
                            "Demoversion", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Return NextRechNr
    End Function

    ''' <summary>
    ''' Two independent loads from Gast.bfp: a non-empty SQLAbfrage fills KundenListe from index 1
    ''' with the matching customers, and a non-empty Kundennummer fills KundenInfo with that one
    ''' customer; both can run in the same call.
    ''' </summary>
    Public Sub LadeKundenDatenbank(ByVal Kundennummer As String, ByVal SQLAbfrage As String, Optional ByVal EigenerSQLString As String = "")
        Dim MyCon As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & mdl_Hauptmodul.FlexX_Datenverzeichnis & "Gast.bfp; Jet OLEDB:Database Password=;")
        Dim Command As New OleDbCommand()
        Dim Reader As OleDbDataReader
        Dim ZeileNr As Integer

        Command.Connection = MyCon

        ' SQLAbfrage is pasted after FROM gast, so it holds a WHERE clause, e.g. WHERE Ort='X'
        ' gives SELECT * FROM gast WHERE Ort='X' ORDER BY Firma, Nachname, Vorname.
        If SQLAbfrage <> "" Then
            'Alle Kunden laden oder für SokaKunden durchsuchen (Autovervollständigen):
            MyCon.Open()

            'Für die Autovervollständigung bei Kundensuche (beim Scannen der Kundenkarte) Query Timeout hier =5
            ' davon ausgegangen, dass bei mehr als 5 Kundenist die SQL-Abfrage > 5s - sonst nervt das Fenster
            Command.CommandTimeout = 5

            ' MaxKundenAnzahl holds the counted number of rows, not count plus one as the article
            ' loaders store.
            MaxKundenAnzahl = 0

            'Diesen Part bei SelectSQLString überspringen, wird direkt geladen!
            If EigenerSQLString <> "" Then
                ' With an own SQL string the count runs over the whole table and that string is
                ' executed unchanged, so it must return every column read below.
                Command.CommandText = Trim("SELECT COUNT(*) FROM gast")
                MaxKundenAnzahl = System.Convert.ToInt32(Command.ExecuteScalar())
                Command.CommandText = EigenerSQLString
            Else
                ' The count uses the same clause as the row query, so the array is sized for the
                ' rows that query returns.
                Command.CommandText = Trim("SELECT COUNT(*) FROM gast " & SQLAbfrage)
                MaxKundenAnzahl = System.Convert.ToInt32(Command.ExecuteScalar())
                Command.CommandText = Trim("SELECT * FROM gast " & SQLAbfrage & " ORDER BY Firma, Nachname, Vorname")
            End If

            Reader = Command.ExecuteReader

            ' Sized to MaxKundenAnzahl + 1, so slots 1 to MaxKundenAnzahl hold the counted rows
            ' with slot 0 unused and one spare slot.
            ReDim KundenListe(MaxKundenAnzahl + 1)
            ZeileNr = 1

            ' A count of 0 skips reading but still leaves a fresh array of two empty slots.
            If MaxKundenAnzahl = 0 Then
                'Keine Kunden vorhanden oder Abfrage geändert während geladen wird, daher gibt es auch 0
                'In dem Fall routine gar nicht aufrufen
            Else
                Do While Reader.Read = True
                    KundenListe(ZeileNr).Kundennummer = Reader("Kundennummer").ToString
                    KundenListe(ZeileNr).Anrede = Reader("Anrede").ToString
                    KundenListe(ZeileNr).Titel = Reader("Titel").ToString
                    KundenListe(ZeileNr).Firma = Reader("Firma").ToString
                    KundenListe(ZeileNr).Vorname = Reader("Vorname").ToString
                    KundenListe(ZeileNr).Nachname = Reader("Nachname").ToString
                    KundenListe(ZeileNr).Land = Reader("Land").ToString
                    KundenListe(ZeileNr).Plz = Reader("Plz").ToString
                    KundenListe(ZeileNr).Ort = Reader("Ort").ToString
                    KundenListe(ZeileNr).Adresse = Reader("Adresse").ToString
                    KundenListe(ZeileNr).LLand = Reader("LLand").ToString
                    KundenListe(ZeileNr).LPlz = Reader("LPlz").ToString
                    KundenListe(ZeileNr).LOrt = Reader("LOrt").ToString
                    KundenListe(ZeileNr).LName = Reader("LName").ToString
                    KundenListe(ZeileNr).LAdresse = Reader("LAdresse").ToString
                    KundenListe(ZeileNr).Telefon1 = Reader("Telefon1").ToString
                    KundenListe(ZeileNr).Telefon2 = Reader("Telefon2").ToString
                    KundenListe(ZeileNr).Email = Reader("Email").ToString
                    KundenListe(ZeileNr).UID = Reader("UID").ToString
                    KundenListe(ZeileNr).Freifeld = Reader("Freifeld").ToString
                    KundenListe(ZeileNr).MCode = Reader("MCode").ToString
                    KundenListe(ZeileNr).Kartennummer = Reader("Kartennummer").ToString
                    KundenListe(ZeileNr).Kurzname = Reader("Kurzname").ToString
                    KundenListe(ZeileNr).Preisebene = Reader("Preisebene")
                    KundenListe(ZeileNr).Punktestand = Reader("Punktestand")
                    KundenListe(ZeileNr).EinPunktProXEuro = Reader("EinPunktProXEuro")
                    KundenListe(ZeileNr).EinEuroProXPunkte = Reader("EinEuroProXPunkte")
                    KundenListe(ZeileNr).Kontostand = Reader("Kontostand")
                    KundenListe(ZeileNr).Kredithoehe = Reader("Kredithoehe")
                    KundenListe(ZeileNr).Lieferant = Reader("Lieferant")
                    KundenListe(ZeileNr).KarteAktiv = Reader("KarteAktiv")
                    KundenListe(ZeileNr).PunkteSystemAktiv = Reader("PunkteSystemAktiv")
                    KundenListe(ZeileNr).Kredit = Reader("Kredit")
                    KundenListe(ZeileNr).Debit = Reader("Debit")
                    KundenListe(ZeileNr).Transaktionen_memo = Reader("Transaktionen_memo").ToString
                    ZeileNr = ZeileNr + 1
                Loop
            End If

            Reader.Close()
            MyCon.Close()
        End If


        ' The command object is reused: its text is replaced and the single parameter added, while
        ' a CommandTimeout of 5 set above stays in effect.
        If Kundennummer <> "" Then
            Command.CommandText = "SELECT * FROM gast where Kundennummer=?"
            Command.Parameters.AddWithValue("?", Kundennummer)
            MyCon.Open()
            Reader = Command.ExecuteReader

            ' If several rows share the number, the last wins; if none matches, KundenInfo keeps
            ' its previous contents, so a clean result needs ClearKundeninfoStruktur beforehand.
            Do While Reader.Read = True
                KundenInfo.Kundennummer = Reader("Kundennummer").ToString
                KundenInfo.Anrede = Reader("Anrede").ToString
                KundenInfo.Titel = Reader("Titel").ToString
                KundenInfo.Firma = Reader("Firma").ToString
                KundenInfo.Vorname = Reader("Vorname").ToString
                KundenInfo.Nachname = Reader("Nachname").ToString
                KundenInfo.Land = Reader("Land").ToString
                KundenInfo.Plz = Reader("Plz").ToString
                KundenInfo.Ort = Reader("Ort").ToString
                KundenInfo.Adresse = Reader("Adresse").ToString
                KundenInfo.LLand = Reader("LLand").ToString
                KundenInfo.LPlz = Reader("LPlz").ToString
                KundenInfo.LOrt = Reader("LOrt").ToString
                KundenInfo.LName = Reader("LName").ToString
                KundenInfo.LAdresse = Reader("LAdresse").ToString
                KundenInfo.Telefon1 = Reader("Telefon1").ToString
                KundenInfo.Telefon2 = Reader("Telefon2").ToString
                KundenInfo.Email = Reader("Email").ToString
                KundenInfo.UID = Reader("UID").ToString
                KundenInfo.Freifeld = Reader("Freifeld").ToString
                KundenInfo.MCode = Reader("MCode").ToString
                KundenInfo.Kartennummer = Reader("Kartennummer").ToString
                KundenInfo.Kurzname = Reader("Kurzname").ToString
                KundenInfo.Preisebene = Reader("Preisebene")
                KundenInfo.Punktestand = Reader("Punktestand")
                KundenInfo.EinPunktProXEuro = Reader("EinPunktProXEuro")
                KundenInfo.EinEuroProXPunkte = Reader("EinEuroProXPunkte")
                KundenInfo.Kontostand = Reader("Kontostand")
                KundenInfo.Kredithoehe = Reader("Kredithoehe")
                KundenInfo.Lieferant = Reader("Lieferant")
                KundenInfo.KarteAktiv = Reader("KarteAktiv")
                KundenInfo.PunkteSystemAktiv = Reader("PunkteSystemAktiv")
                KundenInfo.Kredit = Reader("Kredit")
                KundenInfo.Debit = Reader("Debit")
                KundenInfo.Transaktionen_memo = Reader("Transaktionen_memo").ToString
            Loop

            Reader.Close()
            MyCon.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes the global KundenInfo to the Gast row with the given number, inserting a row with
    ''' that number first when none exists. Every public field is written, including
    ''' KundenInfo.Kundennummer, so if that differs from the argument the row is renumbered.
    ''' </summary>
    Public Sub AktualisiereKundeInDatenbank(Kundennummer As String)
        If Kundennummer = "" Then Exit Sub

        Dim MyDbConnection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Gast.bfp; Jet OLEDB:Database Password=;")
        Dim MyDbCommand As New OleDbCommand()
        MyDbCommand.Connection = MyDbConnection
        MyDbCommand.CommandText = "SELECT Kundennummer FROM Gast WHERE Kundennummer=?"
        MyDbCommand.Parameters.AddWithValue("?", Kundennummer)
        MyDbConnection.Open()
        Dim MyDbReader As OleDbDataReader = MyDbCommand.ExecuteReader()
        ' ErstelleKundenInDatenbank inserts over a separate connection, since this one still has
        ' the reader open.
        If Not MyDbReader.HasRows Then
            ErstelleKundenInDatenbank(Kundennummer)
        End If

        MyDbReader.Close()
        MyDbConnection.Close()

        MyDbConnection.Open()

        Dim MyText As String = "Update Gast Set"

        Dim FieldType As String
        Dim FieldName As String

        For Each SingleFieldInfo As FieldInfo In KundenInfo.GetType().GetFields()
            FieldType = SingleFieldInfo.FieldType.ToString
            FieldName = SingleFieldInfo.Name
            Select Case FieldType
                Case "System.String"
                    ' Texts are pasted as literals with every single quote removed, so it's is
                    ' stored as its; no parameters are used for them.
                    MyText = MyText & " " & FieldName & "='" & Replace(SingleFieldInfo.GetValue(KundenInfo), "'", "") & "',"
                Case "System.Boolean"
                    MyText = MyText & " " & FieldName & "=" & SingleFieldInfo.GetValue(KundenInfo) & ","
                Case "System.Int32"
                    MyText = MyText & " " & FieldName & "=" & DoubleStringFuerSQL(SingleFieldInfo.GetValue(KundenInfo)) & ","
                Case "System.Double"
                    MyText = MyText & " " & FieldName & "=" & DoubleStringFuerSQL(SingleFieldInfo.GetValue(KundenInfo)) & ","
                Case "System.DateTime"
                    MyText = MyText & " " & FieldName & "='" & Now & "',"
            End Select
        Next

        MyText = Left(MyText, Len(MyText) - 1)
        ' Only the WHERE value is a parameter, so the command has exactly one placeholder.
        MyText = MyText & " Where Kundennummer=?"

        Dim MyCMD = New OleDbCommand(MyText, MyDbConnection)
        MyCMD.Parameters.AddWithValue("?", Kundennummer)

        MyCMD.ExecuteNonQuery()
        MyDbConnection.Close()
    End Sub

    ''' <summary>
    ''' Inserts a row containing only the Kundennummer; other columns take their defaults. No
    ''' duplicate check is made here.
    ''' </summary>
    Public Sub ErstelleKundenInDatenbank(ByVal Kundennummer As String)

        Dim DB_SQL_Abfrage As String
        Dim DB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Gast.bfp; Jet OLEDB:Database Password=;")
        DB_Connection.Open()

        DB_SQL_Abfrage = "INSERT INTO Gast (Kundennummer) values (?);"
        Dim DB_Command = New OleDbCommand(DB_SQL_Abfrage, DB_Connection)
        DB_Command.Parameters.AddWithValue("?", Kundennummer & "")
        DB_Command.ExecuteNonQuery()

        DB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Deletes all Gast rows with this number; a number without a row deletes nothing.
    ''' </summary>
    Public Sub LoescheKundenAusDerDatenbank(ByVal Kundennummer As String)

        Dim DB_SQL_Abfrage As String
        Dim DB_Connection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Gast.bfp; Jet OLEDB:Database Password=;")
        DB_Connection.Open()

        DB_SQL_Abfrage = "DELETE * FROM Gast WHERE Kundennummer=?;"
        Dim DB_Command = New OleDbCommand(DB_SQL_Abfrage, DB_Connection)
        DB_Command.Parameters.AddWithValue("?", Kundennummer & "")
        DB_Command.ExecuteNonQuery()

        DB_Connection.Close()
    End Sub

    ''' <summary>
    ''' Changes the stock of one article in store 1, 2 or 3 by Menge directly in the database, so
    ''' the arithmetic runs on the stored value rather than on Artikelliste.
    ''' </summary>
    Public Sub ArtikelLagerstandAendern(ByVal Artikelnummer As String, ByVal Menge As Double, ByVal Lager As Integer)
        Dim MyDBConnection As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Artikel.bfp; Jet OLEDB:Database Password=;")
        Dim MyDBCommand As New OleDbCommand
        MyDBCommand.Connection = MyDBConnection
        Dim DBSQLString As String = ""
        Dim Mengenstring As String = Menge.ToString

        ' A negative amount keeps its sign followed by a space and the plus is left out below:
        ' -2,5 becomes - 2.5 and the statement reads Lager1 = Lager1 - 2.5, while 4 gives Lager1 =
        ' Lager1 + 4.
        Mengenstring = Replace(Mengenstring, "-", "- ")
        Mengenstring = Replace(Mengenstring, ",", ".")

        MyDBConnection.Open()

        ' Only store numbers 1 to 3 are handled; any other value leaves DBSQLString empty and the
        ' ExecuteNonQuery below fails.
        Select Case Lager
            Case 1
                If Menge >= 0 Then
                    DBSQLString = "UPDATE Artikel SET Lager1 = Lager1 + " & Mengenstring & " WHERE Artikelnummer=?"
                Else
                    DBSQLString = "UPDATE Artikel SET Lager1 = Lager1 " & Mengenstring & " WHERE Artikelnummer=?"
                End If

            Case 2
                If Menge >= 0 Then
                    DBSQLString = "UPDATE Artikel SET Lager2 = Lager2 + " & Mengenstring & " WHERE Artikelnummer=?"
                Else
                    DBSQLString = "UPDATE Artikel SET Lager2 = Lager2 " & Mengenstring & " WHERE Artikelnummer=?"
                End If

            Case 3
                If Menge >= 0 Then
                    DBSQLString = "UPDATE Artikel SET Lager3 = Lager3 + " & Mengenstring & " WHERE Artikelnummer=?"
                Else
                    DBSQLString = "UPDATE Artikel SET Lager3 = Lager3 " & Mengenstring & " WHERE Artikelnummer=?"
                End If
        End Select

        MyDBCommand = New OleDbCommand(DBSQLString, MyDBConnection)
        MyDBCommand.Parameters.AddWithValue("?", Artikelnummer & "")
        MyDBCommand.ExecuteNonQuery()

        MyDBConnection.Close()
    End Sub

    ''' <summary>
    ''' Appends one row to the Protokoll table of Protokoll.bfp. Date, table, type, sum and invoice
    ''' number are pasted as quoted texts from ToString, while operator name, log text and document
    ''' number are bound as parameters in that order.
    ''' </summary>
    Public Sub SchreibeAenderungsProtokollEintrag(Eintragsart As Integer, Summe As Double, BedienerNr As Integer, Tisch As Integer, Logeintrag As String, Belegnummer As String, Rechnungsnummer As Long)
        'Eintragsart: 0 = Tischdatei_Ungültig (bezüglich Kartensystem)
        '             1 = Tisch_Reset
        '             2 = Tischnummer_geändert
        '             3 = Summe_geändert
        '             4 = Storno
        '             5 = Preisänderung   bzw. Änderung wegen: Macht bei jedem Eintrag in bonitdokunr auch Sinn!

        'Protokolleintrag schreiben:
        Dim MyConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Protokoll.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim MyCommand As New OleDbCommand
        Dim DBAbfrage As String
        ' BedienerNr must be a valid index into Bediener; the name comes from memory, not from
        ' User.bfp.
        Dim BedienerName As String = Bediener(BedienerNr).Name

        ' During PDA sync the mobile device identifier is appended to the operator name.
        If mdl_Hauptmodul.PDASync Then BedienerName = BedienerName & " " & mdl_Hauptmodul.GlobalMobileID

        MyConnection.Open()

        DBAbfrage = "INSERT INTO Protokoll (Datum, Tisch, Eintragart, Summe, Bediener, Logeintrag, Buchungsnummer, Rechnungsnummer) values ('" & Now.ToString & "','" & Tisch.ToString & "','" & Eintragsart.ToString & "','" & Summe.ToString & "',?,?,?,'" & Rechnungsnummer.ToString & "');"

        MyCommand = New OleDbCommand(DBAbfrage, MyConnection)
        MyCommand.Parameters.AddWithValue("?", BedienerName & "")
        MyCommand.Parameters.AddWithValue("?", Logeintrag & "")
        MyCommand.Parameters.AddWithValue("?", Belegnummer & "")

        Try
            MyCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' On failure the error is written to the error log without a dialog, and the insert is
            ' tried once more after Warte(2).
            ErrorLog("200 - Änderungsprotokoll-Datenbank beschäftigt. Bitte klicken Sie auf 'OK' um fortzufahren! " & ex.Message, False)
            Warte(2)
            Try
                MyCommand.ExecuteNonQuery()
            Catch
                ' A second failure closes the connection and rethrows the exception to the caller.
                MyConnection.Close()
                Throw
            End Try
        End Try

        MyConnection.Close()
    End Sub

    ''' <summary>
    ''' Runs any query text against a file in the data folder with the shared database password and
    ''' binds the result to the grid as a new DataTable; errors show a message containing the query.
    ''' </summary>
    Public Sub PutSQLAbfrageInDataGridView(ByVal DatenbankName As String, ByVal SQLString As String, DatenGrid As DataGridView)
        Try

            ' An empty query, empty file name or missing grid does nothing.
            If SQLString = "" Or DatenbankName = "" Or DatenGrid Is Nothing Then Exit Sub

            Dim myAccessConn As OleDbConnection
            Dim myAccessAdapter As OleDbDataAdapter
            Dim MyDT As DataTable

            myAccessConn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & IO.Path.Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, DatenbankName) & "; Jet OLEDB:Database Password=" & mdl_Hauptmodul.DatenbankPasswort & ";")
            myAccessAdapter = New OleDbDataAdapter(SQLString, myAccessConn)
            MyDT = New DataTable("TempTable")

            ' Fill opens the closed connection itself and closes it again when done.
            myAccessAdapter.Fill(MyDT)
            DatenGrid.DataSource = MyDT

            myAccessConn.Close()

            myAccessConn = Nothing
            myAccessAdapter = Nothing
            MyDT = Nothing
        Catch
            MessageboxSelf("Diese Datenbankabfrage brachte einen Fehler, daher kann kein Ergebnis angezeigt werden!" & vbNewLine & vbNewLine & SQLString, "SQL-Fehler in der Abfrage", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Computes the next stock-receipt number as the highest stored LagerZugangsNummer plus one;
    ''' nothing is written here, so the number is only taken once a row with it is inserted.
    ''' </summary>
    Public Function GetNextLagerZugangsnummer() As Long
        Dim MyACCConn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & IO.Path.Combine(mdl_Hauptmodul.FlexX_Datenverzeichnis, "Lagerzugang.bfp") & "; Jet OLEDB:Database Password=" & mdl_Hauptmodul.DatenbankPasswort & ";")
        Dim StrSql As String = "SELECT MAX(LagerZugangsNummer) + 1 AS maxVal FROM Lagerzugang"
        Dim MyDBCommand As New OleDbCommand(StrSql, MyACCConn)
        MyDBCommand.Connection.Open()

        Dim MyDBAnswer As Object = MyDBCommand.ExecuteScalar()
        MyDBCommand.Connection.Close()

        MyDBCommand.Dispose()

        ' On an empty table MAX returns NULL and NULL + 1 stays NULL, so numbering starts at 1;
        ' otherwise a highest value of 57 gives 58.
        If IsDBNull(MyDBAnswer) Then
            Return 1
        Else
            Return CLng(MyDBAnswer)
        End If
    End Function

    ''' <summary>
    ''' Text fields are set to empty strings rather than Nothing, so code comparing or concatenating
    ''' them finds "".
    ''' </summary>
    Public Sub ClearKundeninfoStruktur()
        'Löscht die globale Variable Kundeninfo und setzt sie auf 0 zurück
        KundenInfo.Kundennummer = ""
        KundenInfo.Anrede = ""
        KundenInfo.Titel = ""
        KundenInfo.Firma = ""
        KundenInfo.Vorname = ""
        KundenInfo.Nachname = ""
        KundenInfo.Land = ""
        KundenInfo.Plz = ""
        KundenInfo.Ort = ""
        KundenInfo.Adresse = ""
        KundenInfo.LLand = ""
        KundenInfo.LPlz = ""
        KundenInfo.LOrt = ""
        KundenInfo.LName = ""
        KundenInfo.LAdresse = ""
        KundenInfo.Telefon1 = ""
        KundenInfo.Telefon2 = ""
        KundenInfo.Email = ""
        KundenInfo.UID = ""
        KundenInfo.Freifeld = ""
        KundenInfo.MCode = ""
        KundenInfo.Kartennummer = ""
        KundenInfo.Kurzname = ""
        ' Assigning Nothing sets each of these fields to its type's default value, e.g. 0 for
        ' numbers and False for flags.
        KundenInfo.Preisebene = Nothing
        KundenInfo.Punktestand = Nothing
        KundenInfo.EinPunktProXEuro = Nothing
        KundenInfo.EinEuroProXPunkte = Nothing
        KundenInfo.Kontostand = Nothing
        KundenInfo.Kredithoehe = Nothing
        KundenInfo.Lieferant = Nothing
        KundenInfo.KarteAktiv = Nothing
        KundenInfo.PunkteSystemAktiv = Nothing
        KundenInfo.Kredit = Nothing
        KundenInfo.Debit = Nothing
        KundenInfo.Transaktionen_memo = ""
    End Sub

    ''' <summary>
    ''' Changes the payment method of one invoice in the Rechnungen table, replaces Info_memo with a
    ''' note of the old method and stores the new cash and non-cash sums.
    ''' </summary>
    Sub AendereZahlartInDerRechnungsDatenbank(RecNr As String, ZahlartAlt As String, ZahlartNeu As String, BarsummeNeu As Double, UnbarsummeNeu As Double)
        Dim MyConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Umsaetze.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim MyCommand As New OleDbCommand
        ' The two sums are pasted as quoted texts from the current culture's ToString; payment
        ' method, note and invoice number are the three placeholders, bound below in this order.
        Dim DBSQLString As String = "UPDATE Rechnungen SET Zahlart = ?, " &
            "Info_memo=?, " &
            "Summebar='" & BarsummeNeu.ToString & "', " &
            "SummeUnbar='" & UnbarsummeNeu.ToString & "' " &
            "WHERE Rechnungsnummer=?"
        MyCommand.Connection = MyConnection
        MyConnection.Open()
        MyCommand = New OleDbCommand(DBSQLString, MyConnection)
        MyCommand.Parameters.AddWithValue("?", ZahlartNeu & "")
        MyCommand.Parameters.AddWithValue("?", "alte Zahlart: " & ZahlartAlt)
        ' RecNr must be numeric text within Int32 range; CInt fails otherwise, before anything is
        ' written.
        MyCommand.Parameters.AddWithValue("?", CInt(RecNr))
        MyCommand.ExecuteNonQuery()
        MyConnection.Close()
        MyCommand.Dispose()
        MyConnection.Dispose()
    End Sub

    ''' <summary>
    ''' Adds one column to a table of any Jet file; Datentyp is pasted as Jet DDL, so table Artikel,
    ''' column Webtext and type Memo give ALTER Table Artikel ADD Webtext Memo;. A column that
    ''' already exists makes the statement fail, which IstDatenbankTabelleVorhanden can check first.
    ''' </summary>
    Public Sub SpalteInDatenbankEinfuegen(DatenbankPfad As String, DBPassw As String, Tabellenname As String, SpaltenName As String, Datentyp As String)
        Dim MyConnection As OleDbConnection
        Dim MyCommand As OleDbCommand
        Dim DBAbfrage As String
        MyConnection = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenbankPfad & "; Jet OLEDB:Database Password=" & DBPassw & ";")
        MyConnection.Open()
        DBAbfrage = "ALTER Table " & Tabellenname & " ADD " & SpaltenName & " " & Datentyp & ";"
        MyCommand = New OleDbCommand(DBAbfrage, MyConnection)
        MyCommand.ExecuteNonQuery()
        MyConnection.Close()
        MyCommand.Dispose()
        MyConnection.Dispose()
    End Sub

    ''' <summary>
    ''' Despite its name it checks for a column: it opens SELECT * on the table, reads the reader's
    ''' schema table, in which each row describes one result column, and returns True when a
    ''' ColumnName entry equals SpaltenName in any letter case. A missing table makes ExecuteReader
    ''' fail.
    ''' </summary>
    Public Function IstDatenbankTabelleVorhanden(DatenbankPfad As String, DBPassw As String, Tabellenname As String, SpaltenName As String) As Boolean
        IstDatenbankTabelleVorhanden = False

        Dim MyConnection As New OleDbConnection
        Dim AccessCommand As New OleDbCommand()
        MyConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DatenbankPfad & "; Jet OLEDB:Database Password=" & DBPassw & ";"
        MyConnection.Open()
        AccessCommand.Connection = MyConnection
        AccessCommand.CommandText = "SELECT * FROM " & Tabellenname
        Dim DataTable As System.Data.DataTable
        Dim AccessDataReader = AccessCommand.ExecuteReader()
        ' The schema is available right after ExecuteReader, so no data row is ever read.
        DataTable = AccessDataReader.GetSchemaTable()
        For Each myRow As DataRow In DataTable.Rows
            For Each myField As DataColumn In DataTable.Columns
                If myField.ColumnName = "ColumnName" Then
                    If myRow(myField).ToString = SpaltenName Then
                        IstDatenbankTabelleVorhanden = True
                        Exit For    'nur eine Exit reicht die zweite geht nach unten nach dem Loop weiter!
                    End If
                End If
            Next
        Next
        AccessDataReader.Close()
        MyConnection.Close()
    End Function

    ''' <summary>
    ''' Looks at the first invoice the reader returns with a real Pruefsumme, meaning not empty and
    ''' not one of the two marker texts, sets EFSTABuchungenVorhandenLand from it and returns True;
    ''' without such an invoice it returns False and leaves that variable unchanged.
    ''' </summary>
    Public Function PruefeObBereitsEFSTABuchungenVorhandenSind() As Boolean
        Dim Sachen As Object = 0
        Dim MyReader As Object
        Dim MyConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Umsaetze.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim MyCommand As New OleDbCommand
        MyCommand.Connection = MyConnection

        ' Pruefsumme <> '' also excludes NULL values in SQL, so only invoices with stored text are
        ' considered.
        MyCommand.CommandText = "SELECT Pruefsumme FROM Rechnungen WHERE Pruefsumme<>'' AND Pruefsumme<>'Sicherheitseinrichtung ausgefallen' AND Pruefsumme<>'Konfigurationstest'"

        MyConnection.Open()
        MyReader = MyCommand.ExecuteReader

        Dim x As String
        Dim RetWert As Boolean = False

        Do While MyReader.Read = True
            'Start Von Pruefsumme: EFSTA, Skidata, Fiskaly, Keo - andere Betreiber?
            'Hauptproblem ist UmsatzMitArtikelNrAnzeigen und alle UmsatzSuche, bzw. sonstige Kalkulationsroutinen....
            'Gesamtcode bei EFSTA immer > 198 Stellen, Fiskaly meist 180 Stellen
            x = MyReader("Pruefsumme")
            ' InStr returns the position of the searched text or 0, so any position counts as
            ' True; the search ignores case. A match sets 0, anything else 2.
            If InStr(x, "EFSTA", CompareMethod.Text) Then
                EFSTABuchungenVorhandenLand = 0
            Else
                EFSTABuchungenVorhandenLand = 2     'keine echte Kasse = Fake (Demo oder TestKasse oder ProbeKasse)
            End If
            RetWert = True      'Reicht ein Emtrag zu prüfen, der ist gleich für alle Gleich

            Exit Do
        Loop

        MyReader.Close()
        MyConnection.Close()
        Return RetWert
    End Function

    ''' <summary>
    ''' Appends a cash-book row to Kassenbuch.bfp, carrying the balance forward from the row with
    ''' the highest ID: new balance = last balance + SummeEingang - SummeAusgang.
    ''' </summary>
    Public Sub SchreibeKassenbuchEintrag(SummeEingang As Double, SummeAusgang As Double, Buchungstext As String, Zusatztext As String, BedienerIdentifikation As String)
        Dim AktSaldoKasse As Double = 0
        Dim MyConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "Kassenbuch.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim MyCommand As New OleDbCommand
        Dim MyReader As OleDbDataReader
        MyCommand.Connection = MyConnection

        ' Only the newest row by ID is read; an empty table leaves the starting balance at 0.
        MyCommand.CommandText = "SELECT Top 1 Saldo FROM kassenbuch ORDER BY ID DESC"

        MyConnection.Open()
        MyReader = MyCommand.ExecuteReader

        Do While MyReader.Read = True
            AktSaldoKasse = MyReader("Saldo") & ""
        Loop
        MyReader.Close()

        ' E.g. last balance 500, inflow 120 and outflow 20 give 600.
        AktSaldoKasse = AktSaldoKasse + SummeEingang
        AktSaldoKasse = AktSaldoKasse - SummeAusgang

        ' Amounts and the new balance are pasted as quoted texts from ToString and VonKasse is
        ' always TRUE; booking text, additional text and operator go in as parameters in that
        ' order.
        Dim DBAbfrage As String = "INSERT INTO kassenbuch (VonKasse, Belegdatum, Zugang, Abgang, Saldo, Buchungstext, Zusatztext, Benutzer) values  (TRUE,'" & Now.ToString & "','" & SummeEingang.ToString & "','" & SummeAusgang.ToString & "','" & AktSaldoKasse.ToString & "',?,?,?);"
        MyCommand = New OleDbCommand(DBAbfrage, MyConnection)
        MyCommand.Parameters.AddWithValue("?", Buchungstext & "")
        MyCommand.Parameters.AddWithValue("?", Zusatztext & "")
        MyCommand.Parameters.AddWithValue("?", BedienerIdentifikation & "")
        Try
            MyCommand.ExecuteNonQuery()
        Catch
            ' Unlike the protocol writer, this retry first asks the user through MsgBox, then
            ' waits with Warte(2) and tries once more; a second failure closes the connection and
            ' rethrows.
            MsgBox("200 - Kassenbuch-Datenbank beschäftigt. Bitte klicken Sie auf 'OK' um fortzufahren!", vbInformation, "Datenbank beschäftigt")
            Warte(2)
            Try
                MyCommand.ExecuteNonQuery()
            Catch
                MyConnection.Close()
                Throw
            End Try
        End Try


        MyConnection.Close()
    End Sub


End Module
