Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Runtime.Serialization.Formatters.Binary
Imports IDEALSoftware.VpeProfessional

''' <summary>
''' Allgemeine Funktionen der Kasse: eigene Dialoge, Logs, Rundung und Zahlenformate, Dateien (*.bfpdat),
''' Combo-Befüllung aus den Datenbanken, Listen- und Belegdruck, Kundenanzeige, Zeiterfassung und Startprüfungen.
''' </summary>
Public Module mdl_AllgemeineFunktionen

    ''' <summary>
    ''' Process of the on-screen keyboard started by ZeigeOnScreenTastatur. VerbergeOnScreenTastatur
    ''' closes it and sets it back to Nothing, and no new start happens while this process is still
    ''' running. Processes started any other way are not tracked here.
    ''' </summary>
    Private OnScreenTastatur As Process

#Region "Dialoge"

    ''' <summary>
    ''' Eigene Messagebox auf FRM_Messagebox; die Antwort kommt über GlobalDialogResult. Schließt das Fenster
    ''' ohne Taste, gilt Cancel.
    ''' </summary>
    Public Function MessageboxSelf(ByVal Nachricht As String, ByVal Titel As String, Optional ByVal Tasten As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Symbol As MessageBoxIcon = MessageBoxIcon.None) As DialogResult
        ' The form is created fresh for each call and disposed when the Using block ends; the
        ' answer survives the disposal because it is read from GlobalDialogResult, not from the
        ' form.
        Using Fenster As New FRM_Messagebox
            ' Each button is shown only for the MessageBoxButtons values that include it; for
            ' example, YesNoCancel shows Yes, No and Cancel and hides OK.
            Fenster.Button_OK.Visible = (Tasten = MessageBoxButtons.OK Or Tasten = MessageBoxButtons.OKCancel)
            Fenster.Button_Yes.Visible = (Tasten = MessageBoxButtons.YesNo Or Tasten = MessageBoxButtons.YesNoCancel)
            Fenster.Button_No.Visible = (Tasten = MessageBoxButtons.YesNo Or Tasten = MessageBoxButtons.YesNoCancel)
            Fenster.Button_Cancel.Visible = (Tasten = MessageBoxButtons.OKCancel Or Tasten = MessageBoxButtons.YesNoCancel)
            Fenster.PictureBox_Fragezeichen.Visible = (Symbol = MessageBoxIcon.Question)
            Fenster.PictureBox_Information.Visible = (Symbol = MessageBoxIcon.Information)
            ' Warning has no picture of its own and shares the error picture. Asterisk and
            ' Exclamation have the same enum values as Information and Warning, so they map the
            ' same way.
            Fenster.PictureBox_Error.Visible = (Symbol = MessageBoxIcon.Error Or Symbol = MessageBoxIcon.Warning)
            ZeigeMessageboxFenster(Fenster, Nachricht, Titel)
        End Using
        ' Read after the form is gone: ZeigeMessageboxFenster preset it to Cancel, so it stays
        ' Cancel unless the form sets it before closing.
        Return GlobalDialogResult
    End Function

    ''' <summary>
    ''' Eingabedialog auf FRM_Messagebox. Liefert den eingegebenen Text nur bei OK/Enter, sonst "".
    ''' Passwortfeld blendet die Eingabe aus.
    ''' </summary>
    Public Function InputboxSelf(ByVal Nachricht As String, ByVal Titel As String, Optional ByVal Vorgabe As String = "", Optional ByVal Passwortfeld As Boolean = False) As String
        ' Cleared first, so a text left over from an earlier input dialog is not returned if the
        ' form writes no new one.
        GlobalInputResult = ""
        Using Fenster As New FRM_Messagebox
            ' Yes and No are hidden; OK and Cancel keep the visibility the form gives them.
            Fenster.Button_Yes.Visible = False
            Fenster.Button_No.Visible = False
            Fenster.TextBox_Input.Visible = True
            Fenster.TextBox_Input.Text = Vorgabe
            Fenster.TextBox_Input.UseSystemPasswordChar = Passwortfeld
            ZeigeMessageboxFenster(Fenster, Nachricht, Titel)
        End Using
        ' An empty entry confirmed with OK and a cancelled dialog both come back as "", so callers
        ' cannot tell them apart by the return value.
        If GlobalDialogResult <> DialogResult.OK Then Return ""
        Return GlobalInputResult
    End Function

    ' Die Meldung wird in der Breite von Label_Nachricht.MaximumSize umgebrochen; lange Meldungen schieben Eingabe,
    ' Tasten und Symbole nach unten und vergrößern das Fenster.
    Private Sub ZeigeMessageboxFenster(ByVal Fenster As FRM_Messagebox, ByVal Nachricht As String, ByVal Titel As String)
        ' Expects a fresh form whose controls are still at their designer positions, because the
        ' shift below is added to the current Top values.
        Fenster.TextBox_Titel.Text = Titel
        With Fenster.Label_Nachricht
            .Text = Nachricht
            .AutoSize = False
            ' AutoSize is switched off so the label keeps the measured size: width fixed at
            ' MaximumSize.Width and height measured with word wrapping at that width. A long
            ' message therefore becomes several lines instead of one wide label.
            .Size = New Size(.MaximumSize.Width, TextRenderer.MeasureText(Nachricht, .Font, New Size(.MaximumSize.Width, 0), TextFormatFlags.WordBreak).Height)
        End With
        ' Extra height needed to keep the message 8 pixels above the input box. For example, a
        ' label ending at 148 with the input box at Top 120 gives 148 + 8 - 120 = 36. A short
        ' message that ends higher up gives 0, and nothing moves.
        Dim Mehr As Integer = Math.Max(0, Fenster.Label_Nachricht.Bottom + 8 - Fenster.TextBox_Input.Top)
        ' The input box, the buttons and the information and error pictures all move by the same
        ' amount, which keeps their spacing. The form then grows by that amount so the moved
        ' controls stay inside the client area.
        For Each Element As Control In New Control() {Fenster.TextBox_Input, Fenster.Button_OK, Fenster.Button_Yes, Fenster.Button_No, Fenster.Button_Cancel, Fenster.PictureBox_Information, Fenster.PictureBox_Error}
            Element.Top += Mehr
        Next
        Fenster.ClientSize = New Size(Fenster.ClientSize.Width, Fenster.ClientSize.Height + Mehr)
        Fenster.TopMost = True
        ' Preset before ShowDialog, so closing the window in any way that sets no result leaves
        ' Cancel. TopMost keeps the dialog above other windows.
        GlobalDialogResult = DialogResult.Cancel
        Fenster.ShowDialog()
    End Sub

    ''' <summary>Tasten, mit denen man in einer Auswahlbox wählt oder sie verlässt (Navigation, Bestätigen, Umschalt/Strg/Alt),
    ''' im Unterschied zu eingetipptem Text.</summary>
    Public Function IstAuswahlTaste(ByVal Taste As Keys) As Boolean
        ' Compares the whole Keys value, so it expects a key code without modifier flags.
        ' Keys.Down gives True, but Keys.Down Or Keys.Shift (a KeyData value) matches no case and
        ' gives False.
        Select Case Taste
            Case Keys.Enter, Keys.Tab, Keys.Escape, Keys.Up, Keys.Down, Keys.Left, Keys.Right,
                 Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown, Keys.ShiftKey, Keys.ControlKey, Keys.Menu
                Return True
        End Select
        Return False
    End Function

#End Region

#Region "Logs"

    ''' <summary>
    ''' Schreibt in das lokale Ereignisprotokoll (Local_EventLog.txt, wie frm_Logfiles es liest);
    ''' mit AdminEintrag stattdessen in den AdminLog.
    ''' </summary>
    Public Sub ErrorLog(ByVal Logeintrag As String, ByVal AdminEintrag As Boolean)
        ' Admin entries go only to AdminLog and never into the local file.
        If AdminEintrag Then AdminLog(Logeintrag) : Exit Sub
        Try
            ' The relative file name is resolved against the process's current working directory,
            ' not the data folder used by EFSTALog. Each entry is one line prefixed with the local
            ' time in the current culture's format. Write errors are swallowed, so logging never
            ' interrupts the caller.
            File.AppendAllText("Local_EventLog.txt", Now.ToString & ": " & Logeintrag & vbCrLf)
        Catch
        End Try
    End Sub

    ''' <summary>Protokoll der EFSTA-Kommunikation im Datenordner (EFSTAlog.txt).</summary>
    Public Sub EFSTALog(ByVal Logeintrag As String)
        Try
            ' Same line format as ErrorLog, but written to the data folder; failures are ignored
            ' here as well.
            File.AppendAllText(Path.Combine(FlexX_Datenverzeichnis, "EFSTAlog.txt"), Now.ToString & ": " & Logeintrag & vbCrLf)
        Catch
        End Try
    End Sub

#End Region

#Region "Zahlen, Texte, Bytes"

    ''' <summary>
    ''' Waits by polling the clock in a loop and calling Application.DoEvents on every pass. The UI
    ''' stays responsive, but other event handlers can run during the wait, and the loop keeps one
    ''' CPU core busy the whole time.
    ''' </summary>
    Public Sub Warte(ByVal Sekunden As Double)
        Dim i As Double
        Dim SekundenIntern As Double
        SekundenIntern = Sekunden / 100000
        i = Date.Now.ToOADate
        While (Date.Now.ToOADate < i + SekundenIntern)
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>Kaufmännisch runden (x,5 weg von null), dezimal gerechnet: 1,005 auf 2 Stellen gibt 1,01.</summary>
    Public Function RoundCorrect(ByVal Wert As Double, ByVal Stellen As Integer) As Double
        ' Going through Decimal avoids the binary representation of the Double, which would
        ' otherwise let values like 1,005 round down. AwayFromZero applies to negatives too: -2,5
        ' to 0 places gives -3, and 2,345 to 2 places gives 2,35. CDec throws an OverflowException
        ' for values beyond the Decimal range.
        Return CDbl(Math.Round(CDec(Wert), Stellen, MidpointRounding.AwayFromZero))
    End Function

    ''' <summary>Zahl mit Dezimalpunkt ohne Tausendertrennung (für XML), z.B. 1234,5 gibt "1234.5", 3 gibt "3".</summary>
    Public Function ZahlMitPunkt(ByVal Wert As Double) As String
        ' "0.###" keeps at most three decimals and rounds the rest: 2,34567 gives "2.346" and
        ' 0,0004 gives "0". The invariant culture makes the separator a point whatever the Windows
        ' region is.
        Return Wert.ToString("0.###", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Index 1 bis 4 des Steuersatzes in Steuersatz(), 0 wenn der Satz keinem entspricht.</summary>
    Public Function GetSteuerIndex(ByVal Steuer As Double) As Integer
        ' Uses exact Double equality against Steuersatz(1) to Steuersatz(4), so 20 matches a
        ' stored 20 but a computed 19,999999 does not. When two rates are equal, the lower index
        ' wins. Steuersatz(0) is never checked.
        For i As Integer = 1 To 4
            If Steuersatz(i) = Steuer Then Return i
        Next
        Return 0
    End Function

    Public Function BoolToJaNein(ByVal Wert As Boolean) As String
        Return If(Wert, "Ja", "Nein")
    End Function

    ''' <summary>
    ''' Entfernt Zeichen, die SQL-Texte, XML-Attribute und das PDA-Protokoll (#...|...|#) stören:
    ''' ' " ` ´ | # sowie Tabulator und Zeilenumbrüche. Strichpunkt (Email-Empfänger) und Komma bleiben.
    ''' </summary>
    Public Function EntferneSonderzeichen(ByVal Text As String) As String
        ' Nothing comes back as an empty string, so callers can call string methods on the result
        ' directly.
        If Text Is Nothing Then Return ""
        ' Each character of this string is removed in turn with String.Replace. Because tab, CR
        ' and LF are included, a multi-line text becomes a single line; for example, "Tisch#1'A"
        ' becomes "Tisch1A".
        For Each Zeichen As Char In "'""`´|#" & vbTab & vbCr & vbLf
            Text = Text.Replace(Zeichen.ToString, "")
        Next
        Return Text
    End Function

    ''' <summary>Bereinigt alle Text- und editierbaren Combo-Felder eines Formulars (auch in Panels).</summary>
    Public Sub EntferneSonderzeichenAusform(ByVal Behaelter As Control)
        For Each Element As Control In Behaelter.Controls
            ' DropDownList combos are skipped because their text comes from their item list rather
            ' than from typing.
            If TypeOf Element Is TextBox OrElse (TypeOf Element Is ComboBox AndAlso CType(Element, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList) Then
                Dim Sauber As String = EntferneSonderzeichen(Element.Text)
                ' Only fields that actually lost characters are assigned; untouched fields are not
                ' written at all.
                If Sauber <> Element.Text Then Element.Text = Sauber
            End If
            ' Recurses into containers such as panels and group boxes, so nested fields at any
            ' depth are cleaned too.
            If Element.HasChildren Then EntferneSonderzeichenAusform(Element)
        Next
    End Sub

    ''' <summary>UTF-8-Bytes für die EFSTA-Schnittstelle.</summary>
    Public Function StrToByteArray(ByVal Text As String) As Byte()
        Return Encoding.UTF8.GetBytes(Text)
    End Function

    ''' <summary>Ein 512-Byte-Block (Lizenzmodul) mit dem Text, Rest mit 0 gefüllt.</summary>
    Public Function TextStringToByteArray(ByVal Text As String) As Byte()
        ' The 512-byte array starts zeroed, so every byte after the text stays 0. Text longer than
        ' 512 bytes is cut off, and Encoding.ASCII writes characters outside ASCII as "?".
        Dim Block(511) As Byte
        Dim Daten As Byte() = Encoding.ASCII.GetBytes(Text)
        Array.Copy(Daten, Block, Math.Min(Daten.Length, Block.Length))
        Return Block
    End Function

    ''' <summary>Text eines Byteblocks bis zum ersten 0-Byte.</summary>
    Public Function ByteArrayToTextString(ByVal Daten As Byte()) As String
        ' Inverse of TextStringToByteArray: a block holding the bytes of "AB" followed by zeros
        ' gives "AB". A block with no 0 byte is read in full.
        Dim Ende As Integer = Array.IndexOf(Daten, CByte(0))
        Return Encoding.ASCII.GetString(Daten, 0, If(Ende < 0, Daten.Length, Ende))
    End Function

    ''' <summary>Helligkeit einer Farbe auf der Skala 0 bis 765; unter 256 ist die Farbe dunkel (weiße Schrift).</summary>
    Public Function Farbschattierung(ByVal Farbe As Color) As Integer
        ' Weighted sum of the channels with weights of 299, 587 and 114 per mille, multiplied by 3
        ' so the scale matches R+G+B. White gives 765 and black gives 0. Pure red (255,0,0) gives
        ' 255*299*3/1000 = 228,7, rounded to 229, which counts as dark.
        Return CInt((Farbe.R * 299 + Farbe.G * 587 + Farbe.B * 114) * 3 / 1000)
    End Function

    ''' <summary>MD5 des Textes (ASCII) als 32 Hex-Großbuchstaben (Modulaktivierung).</summary>
    Public Function MD5StringHash(ByVal Text As String) As String
        Using Md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            ' Each of the 16 hash bytes becomes two upper-case hex digits via "X2", giving 32
            ' characters. Non-ASCII input characters are hashed as "?" because of the ASCII
            ' encoding.
            Return String.Concat(Md5.ComputeHash(Encoding.ASCII.GetBytes(Text)).Select(Function(b) b.ToString("X2")))
        End Using
    End Function

    Public Function MyText_CopyrightJahrTorlevia() As String
        Return "TorleVia FlexX PRO ©" & Now.Year.ToString & " torlevia.at Software OG"
    End Function

#End Region

#Region "Dateien und Ordner"

    ''' <summary>Speichert Daten binär (*.bfpdat); die Strukturen sind Serializable.</summary>
    Public Sub Serialize(Of T)(ByVal Datenstrom As Stream, ByVal Daten As T)
        ' BinaryFormatter writes the object graph together with its type information, so
        ' Deserialize needs the same types to read it back. The stream is neither repositioned nor
        ' closed here; the caller owns it.
        Dim Formatierer As New BinaryFormatter
        Formatierer.Serialize(Datenstrom, Daten)
    End Sub

    ''' <summary>
    ''' Reads one object from the current stream position. CType throws an InvalidCastException when
    ''' the stored object is not a T, for example when a file holding another structure is opened.
    ''' </summary>
    Public Function Deserialize(Of T)(ByVal Datenstrom As Stream) As T
        Dim Formatierer As New BinaryFormatter
        Return CType(Formatierer.Deserialize(Datenstrom), T)
    End Function

    ''' <summary>XML in Codepage 1252, wie das PDA-Protokoll es überträgt (Wurzel = Name der Struktur).</summary>
    Public Sub SerializeXml(Of T)(ByVal Datenstrom As Stream, ByVal Daten As T)
        ' Disposing the XmlWriter flushes it but leaves the stream open, because
        ' XmlWriterSettings.CloseOutput defaults to False; the caller closes the stream. Code page
        ' 1252 is also named in the XML declaration.
        Using Schreiber As Xml.XmlWriter = Xml.XmlWriter.Create(Datenstrom, New Xml.XmlWriterSettings With {.Encoding = Encoding.GetEncoding(1252), .Indent = True})
            Dim Serialisierer As New Xml.Serialization.XmlSerializer(GetType(T))
            Serialisierer.Serialize(Schreiber, Daten)
        End Using
    End Sub

    ''' <summary>Kopiert einen Ordner (vorhandene Dateien werden überschrieben), optional mit Unterordnern.</summary>
    Public Sub DirectoryCopy(ByVal Quelle As String, ByVal Ziel As String, ByVal MitUnterordnern As Boolean)
        ' Creates the target and any missing parent folders first; CreateDirectory does nothing if
        ' they already exist. Files that are in the target but not in the source are kept.
        Directory.CreateDirectory(Ziel)
        For Each Datei As String In Directory.GetFiles(Quelle)
            File.Copy(Datei, Path.Combine(Ziel, Path.GetFileName(Datei)), True)
        Next
        If MitUnterordnern Then
            For Each Ordner As String In Directory.GetDirectories(Quelle)
                ' The recursive call always passes True, so once subfolders are requested the
                ' whole tree below is copied; for example, Quelle\A\B ends up as Ziel\A\B.
                DirectoryCopy(Ordner, Path.Combine(Ziel, Path.GetFileName(Ordner)), True)
            Next
        End If
    End Sub

    ''' <summary>Freie Bytes des Laufwerks; 0 wenn unbekannt (die Aufrufer werten unter 1 als unbekannt).</summary>
    Public Function GetFreeDiskSpace(ByVal Laufwerk As String) As Long
        Try
            ' DriveInfo accepts a drive letter such as "C" or a root such as "C:\". An invalid
            ' name or a drive that is not ready throws, and the result is 0.
            Return New DriveInfo(Laufwerk).AvailableFreeSpace
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>Markierungsdatei, damit der Ordner auch leer in die Datensicherung kommt.</summary>
    Public Sub SchreibeOrdnerMarkierungsDatei(ByVal Ordner As String)
        Try
            ' The folder is created if missing. The marker file is overwritten with the current
            ' time on every call, and any failure is ignored.
            Directory.CreateDirectory(Ordner)
            File.WriteAllText(Path.Combine(Ordner, "Ordnermarkierung.txt"), Now.ToString)
        Catch
        End Try
    End Sub

    ''' <summary>Legt das Bild verkleinert (Seitenverhältnis bleibt) in die PictureBox und gibt die Bilddatei frei.</summary>
    Public Sub ResizePicture(ByVal Bildfeld As PictureBox, ByVal Bild As Image)
        ' The smaller of the two ratios makes the whole image fit. For example, a 200x100 box and
        ' a 400x400 image give min(0,5; 0,25) = 0,25 and a 100x100 copy. An image smaller than the
        ' box gets a factor above 1 and is enlarged.
        Dim Faktor As Double = Math.Min(Bildfeld.Width / Bild.Width, Bildfeld.Height / Bild.Height)
        ' The copy is at least 1x1 pixel, so extreme aspect ratios never give a zero size. Because
        ' the picture box holds the new Bitmap, the original can be disposed right after, which
        ' also releases a file it was loaded from.
        Bildfeld.Image = New Bitmap(Bild, Math.Max(1, CInt(Bild.Width * Faktor)), Math.Max(1, CInt(Bild.Height * Faktor)))
        Bild.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the number as the entire content of Ausgabenummer.txt in the data folder, replacing
    ''' any earlier content; write errors are ignored.
    ''' </summary>
    Public Sub ExportiereAusgabenummer(ByVal Ausgabenummer As String)
        Try
            File.WriteAllText(Path.Combine(FlexX_Datenverzeichnis, "Ausgabenummer.txt"), Ausgabenummer)
        Catch
        End Try
    End Sub

    ''' <summary>Speichert die Smart-Benutzer (Name, Rechte, Anzeige) als SmartBenutzer.xml im Datenordner.</summary>
    Public Sub SchreibeSmartBenutzer()
        ' FileMode.Create truncates an existing file, so the file holds only the current
        ' SmartBenutzer data. Exceptions from opening or serializing reach the caller.
        Using Datei As New FileStream(Path.Combine(FlexX_Datenverzeichnis, "SmartBenutzer.xml"), FileMode.Create, FileAccess.Write)
            SerializeXml(Datei, SmartBenutzer)
        End Using
    End Sub

    ''' <summary>
    ''' Liest die eingecheckten Zimmer aus HS3CASH.OUT der Hotelsoftware: je Zeile "Buchungsnummer";"Zimmer";"Gast".
    ''' Zimmer(1..1000); der erste leere Eintrag beendet die Liste.
    ''' </summary>
    Public Sub LeseHS3CASHOUT()
        ' ReDim without Preserve empties all slots first, so a missing file or a shorter file
        ' leaves no rooms from an earlier read. Slot 0 stays unused, and slot 1001 stays empty, so
        ' it still marks the end after 1000 entries.
        ReDim Zimmer(1001)
        Dim Datei As String = Path.Combine(My.Settings.HotelsoftwareSyncPfad, "HS3CASH.OUT")
        If Not File.Exists(Datei) Then Exit Sub
        Dim Nr As Integer = 0
        ' Encoding.Default reads the file in the system ANSI code page.
        For Each Zeile As String In File.ReadAllLines(Datei, Encoding.Default)
            Dim Felder As String() = Zeile.Split(";"c)
            ' Lines with fewer than three fields or an empty booking number are skipped and use no
            ' slot. Quotes and spaces are trimmed from each field, so "4711";" 12 ";"Name" gives
            ' 4711, 12 and Name.
            If Felder.Length < 3 OrElse Felder(0).Trim(""""c, " "c) = "" Then Continue For
            Nr += 1
            ' Stops after the 1000th entry; any further lines are ignored without notice.
            If Nr > 1000 Then Exit For
            Zimmer(Nr).Buchungsnummer = Felder(0).Trim(""""c, " "c)
            Zimmer(Nr).Zimmernummer = Felder(1).Trim(""""c, " "c)
            Zimmer(Nr).Gastname = Felder(2).Trim(""""c, " "c)
        Next
    End Sub

    ''' <summary>Schreibt die Spalten und Zeilen einer ListView als CSV (Trennzeichen aus CSVTrennzeichen, UTF-16).</summary>
    Public Function ExportListViewToCSV(ByVal Datei As String, ByVal Liste As ListView) As Boolean
        Dim Trenner As String = My.Settings.CSVTrennzeichen
        ' The setting stores a tab separator as the word "Tab", which is turned into the tab
        ' character here.
        If Trenner = "Tab" Then Trenner = ControlChars.Tab
        Try
            ' Encoding.Unicode writes UTF-16 little endian with a byte order mark, and False
            ' overwrites an existing file.
            Using sw As New StreamWriter(Datei, False, Encoding.Unicode)
                ' The first line holds the column headers, then one line follows per item with its
                ' subitems in column order. An item with fewer subitems than columns gives a
                ' shorter line.
                sw.WriteLine(String.Join(Trenner, Liste.Columns.Cast(Of ColumnHeader).Select(Function(s) CsvFeld(s.Text, Trenner))))
                For Each Eintrag As ListViewItem In Liste.Items
                    sw.WriteLine(String.Join(Trenner, Eintrag.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) CsvFeld(s.Text, Trenner))))
                Next
            End Using
            Return True
        Catch ex As Exception
            ' Any error, such as a file locked by another program, is shown to the user and
            ' reported as False; a partly written file may remain.
            MessageboxSelf(ex.Message, "Exportfehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Wraps a field in quotes when it contains the separator, a quote or a line feed, doubling any
    ''' inner quotes: 12" Pizza becomes "12"" Pizza". All other fields are written unchanged.
    ''' </summary>
    Private Function CsvFeld(ByVal Text As String, ByVal Trenner As String) As String
        If Text.Contains(Trenner) Or Text.Contains("""") Or Text.Contains(vbLf) Then Return """" & Text.Replace("""", """""") & """"
        Return Text
    End Function

#End Region

#Region "Combos aus Datenbanken und Listen"

    ''' <summary>
    ''' Builds, but does not open, a Jet 4.0 OLE DB connection to a database file in the data
    ''' folder. The caller opens it and disposes it through Using. The Jet provider exists only as a
    ''' 32-bit component, so the process must run as 32 bit.
    ''' </summary>
    Private Function Verbindung(ByVal Datenbank As String, ByVal Passwort As String) As OleDbConnection
        Return New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, Datenbank) & "; Jet OLEDB:Database Password=" & Passwort & ";")
    End Function

    ''' <summary>Installierte Drucker, danach der Eintrag "add printer ..." (öffnet bei den Aufrufern frm_drucker).</summary>
    Public Sub BefuelleComboMitDruckern(ByVal Auswahl As ComboBox)
        Auswahl.Items.Clear()
        ' InstalledPrinters lists local and connected network printers by the names Windows uses;
        ' these are the names PrinterExists later compares against.
        For Each Drucker As String In Printing.PrinterSettings.InstalledPrinters
            Auswahl.Items.Add(Drucker)
        Next
        Auswahl.Items.Add("add printer ...")
    End Sub

    ''' <summary>
    ''' Tagesabschlüsse der Umsatzdatenbank als "Nr | Start - Ende" (Zeiten dd.MM.yyyy HH:mm:ss, 19 Zeichen) und
    ''' Tagabliste(Nr). Neueste zuerst, außer Aufsteigend; MitOffenen hängt "0 | noch offen" an
    ''' (Tagabliste(0) = seit dem letzten Abschluss).
    ''' </summary>
    Public Sub BefuelleComboMitTagesabschluessen(ByVal Auswahl As ComboBox, ByVal Datenbank As String, ByVal Aufsteigend As Boolean, ByVal MitOffenen As Boolean)
        Auswahl.Items.Clear()
        ' Resets the list to just entry 0 on every call; the loop then enlarges it up to the
        ' highest closing number read.
        ReDim Tagabliste(0)
        If Datenbank = "" Then Datenbank = "Umsaetze.bfp"
        Try
            Using Con As OleDbConnection = Verbindung(Datenbank, DatenbankPasswort), Cmd As New OleDbCommand("SELECT TagabNr, StartDatum, EndDatum, Summe FROM Tagesabschluesse ORDER BY TagabNr" & If(Aufsteigend, "", " DESC"), Con)
                Con.Open()
                Using Leser As OleDbDataReader = Cmd.ExecuteReader
                    While Leser.Read
                        Dim Nr As Integer = CInt(Leser("TagabNr"))
                        ' ReDim Preserve grows the array so that Tagabliste(Nr) holds closing Nr,
                        ' and numbers that do not occur leave empty entries. In the default
                        ' descending order, the first record already sets the final size.
                        If Nr > UBound(Tagabliste) Then ReDim Preserve Tagabliste(Nr)
                        Tagabliste(Nr).Tagabnummer = Nr
                        Tagabliste(Nr).von = CDate(Leser("StartDatum"))
                        Tagabliste(Nr).bis = CDate(Leser("EndDatum"))
                        Tagabliste(Nr).summe = CDbl(Leser("Summe"))
                        ' Entry 0 collects the latest end time of all closings, which is the start
                        ' of the still open period. For example, closings that end at 22:00 and
                        ' 23:15 leave Tagabliste(0).von at 23:15.
                        If Tagabliste(Nr).bis > Tagabliste(0).von Then Tagabliste(0).von = Tagabliste(Nr).bis
                        ' The number comes first, then the two times in a fixed 19-character
                        ' format that does not depend on the culture.
                        Auswahl.Items.Add(Nr.ToString & " | " & Tagabliste(Nr).von.ToString("dd.MM.yyyy HH:mm:ss") & " - " & Tagabliste(Nr).bis.ToString("dd.MM.yyyy HH:mm:ss"))
                    End While
                End Using
            End Using
        Catch ex As Exception
            ' A read error is only logged. The combo keeps whatever was added so far, and entry 0
            ' is still filled in below.
            ErrorLog("Tagesabschlüsse aus " & Datenbank & " nicht lesbar: " & ex.Message, False)
        End Try
        ' Without any closing, the open period starts at midnight today; in every case it ends
        ' now.
        If Tagabliste(0).von = Date.MinValue Then Tagabliste(0).von = Today
        Tagabliste(0).bis = Now
        If MitOffenen Then Auswahl.Items.Add("0 | noch offen")
    End Sub

    ''' <summary>Die Steuersätze 1 bis 4 im Format der Steuerfelder (z.B. "20,00").</summary>
    Public Sub BefuelleComboMitSteuersatz(ByVal Auswahl As ComboBox)
        Auswahl.Items.Clear()
        For i As Integer = 1 To 4
            ' FormatNumber uses the current culture, so German settings give "20,00". Equal rates
            ' appear only once, so a combo index does not necessarily match the rate's index 1 to
            ' 4.
            If Not Auswahl.Items.Contains(FormatNumber(Steuersatz(i), 2)) Then Auswahl.Items.Add(FormatNumber(Steuersatz(i), 2))
        Next
    End Sub

    ''' <summary>Umsaetze.bfp und die Archive Umsaetze*.bfp des Datenordners; das Gesamtarchiv nur mit MitGesamtarchiv.</summary>
    Public Sub BefuelleComboMitUmsatzDatenbanken(ByVal Auswahl As ComboBox, ByVal MitGesamtarchiv As Boolean)
        ' The current text is remembered before the list is cleared. It is restored if that file
        ' still exists; otherwise the combo falls back to Umsaetze.bfp.
        Dim Bisher As String = Auswahl.Text
        Auswahl.Items.Clear()
        Auswahl.Items.Add("Umsaetze.bfp")
        Dim Archive As New List(Of String)
        For Each Datei As String In Directory.GetFiles(FlexX_Datenverzeichnis, "*.bfp")
            Dim Name As String = Path.GetFileName(Datei)
            ' Only Umsaetze*.bfp files count, compared without regard to case. Umsaetze.bfp itself
            ' is skipped here because it was already added as the first entry.
            If Not Name.StartsWith("Umsaetze", StringComparison.OrdinalIgnoreCase) OrElse Name.Equals("Umsaetze.bfp", StringComparison.OrdinalIgnoreCase) Then Continue For
            ' Any name containing "Gesamtarchiv" is left out unless MitGesamtarchiv is True.
            If Name.IndexOf("Gesamtarchiv", StringComparison.OrdinalIgnoreCase) >= 0 And Not MitGesamtarchiv Then Continue For
            Archive.Add(Name)
        Next
        ' Only the archives are sorted; Umsaetze.bfp stays first whatever its name would sort as.
        Archive.Sort()
        Auswahl.Items.AddRange(Archive.ToArray)
        Auswahl.Text = If(Bisher <> "" AndAlso Auswahl.Items.Contains(Bisher), Bisher, "Umsaetze.bfp")
    End Sub

    ''' <summary>Eintrag i ist Zahlungsart i+1 (die Aufrufer rechnen mit SelectedIndex + 1).</summary>
    Public Sub BefuelleComboMitZahlarten(ByVal Auswahl As ComboBox)
        Auswahl.Items.Clear()
        For i As Integer = 1 To MaxZahlungsartenAnzahl
            ' All MaxZahlungsartenAnzahl entries are added, empty names included, so SelectedIndex
            ' + 1 always points to the right payment type. The & "" turns a name of Nothing into
            ' an empty entry.
            Auswahl.Items.Add(Zahlungsarten(i).Bezeichnung & "")
        Next
    End Sub

    ''' <summary>Bedienernamen aus User.bfp; Eintrag i ist Bediener i (Datenbank-ID), Lücken bleiben leer.</summary>
    Public Sub BefuelleComboMitBediener(ByVal Auswahl As ComboBox)
        Auswahl.Items.Clear()
        Try
            Using Con As OleDbConnection = Verbindung("User.bfp", ""), Cmd As New OleDbCommand("SELECT ID, Name FROM bediener ORDER BY ID", Con)
                Con.Open()
                Using Leser As OleDbDataReader = Cmd.ExecuteReader
                    While Leser.Read
                        ' Empty placeholders are inserted until the item count equals the ID, so
                        ' each name lands at index ID; IDs 1 and 3 give "", name 1, "", name 3.
                        ' This needs each ID only once, and the ORDER BY supplies the ascending
                        ' order.
                        While Auswahl.Items.Count < CInt(Leser("ID"))
                            Auswahl.Items.Add("")
                        End While
                        Auswahl.Items.Add(Leser("Name") & "")
                    End While
                End Using
            End Using
        Catch ex As Exception
            ErrorLog("Bediener nicht lesbar: " & ex.Message, False)
        End Try
    End Sub

    ''' <summary>Kunden aus Gast.bfp, die als Lieferant markiert sind (Firma, sonst Vor- und Nachname).</summary>
    Public Sub BefuelleComboMitLieferant(ByVal Auswahl As ComboBox)
        Auswahl.Items.Clear()
        Dim Namen As New List(Of String)
        Try
            Using Con As OleDbConnection = Verbindung("Gast.bfp", ""), Cmd As New OleDbCommand("SELECT Firma, Vorname, Nachname FROM Gast WHERE Lieferant = ?", Con)
                ' OleDb binds the ? placeholders by position, so the parameter name is only a
                ' label. True selects the records marked as supplier.
                Cmd.Parameters.AddWithValue("@Lieferant", True)
                Con.Open()
                Using Leser As OleDbDataReader = Cmd.ExecuteReader
                    While Leser.Read
                        ' & "" turns a DBNull field into an empty text before trimming. Without a
                        ' company name, first and last name are used instead, so "" / "A" / "B"
                        ' gives "A B".
                        Dim Name As String = CStr(Leser("Firma") & "").Trim
                        If Name = "" Then Name = CStr(Leser("Vorname") & " " & Leser("Nachname")).Trim
                        ' Names that stay empty are dropped, and a name already seen is added only
                        ' once, so two suppliers with the same company appear as one entry.
                        If Name <> "" AndAlso Not Namen.Contains(Name) Then Namen.Add(Name)
                    End While
                End Using
            End Using
            ' Sorted before adding, so the combo is alphabetical. After a read error the combo
            ' stays empty, because the names are added only at the end.
            Namen.Sort()
            Auswahl.Items.AddRange(Namen.ToArray)
        Catch ex As Exception
            ErrorLog("Lieferanten nicht lesbar: " & ex.Message, False)
        End Try
    End Sub

    ''' <summary>Druckformulare wie Zahlungsarten sie speichern: Bezeichnung & " " & IndividuelleBezeichnung.</summary>
    Public Sub BefuelleComboMitFormularen(ByVal Auswahl As ComboBox)
        Auswahl.Items.Clear()
        For i As Integer = 1 To UBound(DruckFormular)
            ' Slots with an empty Bezeichnung are skipped, so a combo index does not match the
            ' DruckFormular index. An empty IndividuelleBezeichnung still leaves the space, so
            ' "Rechnung" becomes "Rechnung " with a trailing space.
            If DruckFormular(i).Bezeichnung <> "" Then Auswahl.Items.Add(DruckFormular(i).Bezeichnung & " " & DruckFormular(i).IndividuelleBezeichnung)
        Next
    End Sub

    ''' <summary>Lagerzugänge aus Lagerzugang.bfp, je Nummer ein Eintrag "Nr | Datum | Lieferant", neueste zuerst.</summary>
    Public Sub BefuelleComboMitLagerzugaengen(ByVal Auswahl As ComboBox)
        Auswahl.Items.Clear()
        Try
            ' Several rows can share one receipt number. Sorting by number descending and then by
            ' date puts them next to each other, so the first row of each number, the one with the
            ' earliest date, gives the entry.
            Using Con As OleDbConnection = Verbindung("Lagerzugang.bfp", ""), Cmd As New OleDbCommand("SELECT LagerZugangsNummer, Datum, Lieferant FROM Lagerzugang ORDER BY LagerZugangsNummer DESC, Datum", Con)
                Con.Open()
                Using Leser As OleDbDataReader = Cmd.ExecuteReader
                    Dim Vorige As Long = -1
                    While Leser.Read
                        Dim Nr As Long = CLng(Leser("LagerZugangsNummer"))
                        ' Rows that repeat the previous number are skipped; the start value of -1
                        ' lets the first row through.
                        If Nr = Vorige Then Continue While
                        Vorige = Nr
                        Auswahl.Items.Add(Nr.ToString & " | " & CDate(Leser("Datum")).ToString("dd.MM.yyyy HH:mm") & " | " & Leser("Lieferant"))
                    End While
                End Using
            End Using
        Catch ex As Exception
            ErrorLog("Lagerzugänge nicht lesbar: " & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the group names from index 1 upwards and leaves out empty names, so a combo index does
    ''' not map to a group index.
    ''' </summary>
    Public Sub BefuelleComboMitArtikelgruppen(ByVal Auswahl As ComboBox)
        Auswahl.Items.Clear()
        ' The groups are loaded only when the array is Nothing; an array that is already loaded is
        ' not reloaded here.
        If Artikelgruppen Is Nothing Then LadeArtikelgruppen()
        For i As Integer = 1 To UBound(Artikelgruppen)
            If Artikelgruppen(i).Name <> "" Then Auswahl.Items.Add(Artikelgruppen(i).Name)
        Next
    End Sub

    Public Sub FuelleComboBoxMitComSchnittstellen(ByVal Auswahl As ComboBox)
        Auswahl.Items.Clear()
        ' GetPortNames returns the port names registered in Windows, such as "COM1" or "COM3", in
        ' no guaranteed order.
        Auswahl.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
    End Sub

#End Region

#Region "Artikelprüfungen"

    ''' <summary>Artikel, deren Steuer1 keinem der Steuersätze 1 bis 4 entspricht; "" wenn alle stimmen.</summary>
    Public Function PruefeSteuersaetze() As String
        ' Goes through the loaded articles 1 to MaxArtikelAnzahlLoaded and adds one line for each
        ' article whose first tax rate GetSteuerIndex cannot match, such as "100 Cola: 19,00%".
        ' Because that comparison is exact, a rate off by a tiny fraction is listed too.
        Dim Fehler As New StringBuilder
        For i As Integer = 1 To MaxArtikelAnzahlLoaded
            If GetSteuerIndex(Artikelliste(i).Steuer1) = 0 Then Fehler.AppendLine(Artikelliste(i).Artikelnummer & " " & Artikelliste(i).Artikelbezeichnung & ": " & FormatNumber(Artikelliste(i).Steuer1, 2) & "%")
        Next
        Return Fehler.ToString
    End Function

    ''' <summary>
    ''' Warnt vor Artikeln, deren Speisenfolge keine der Speisenfolgen 1 bis 10 ist (auf Bons nach Speisenfolge
    ''' werden sie nicht gedruckt); liefert die Liste, "" wenn alle stimmen.
    ''' </summary>
    Public Function PruefeSpeisenfolgen() As String
        Dim Fehler As New StringBuilder
        For i As Integer = 1 To MaxArtikelAnzahlLoaded
            ' Array.IndexOf with start 1 and count 10 searches only Speisenfolgen(1) to
            ' Speisenfolgen(10), so the array must have at least 11 elements. & "" turns Nothing
            ' into an empty text before the comparison.
            If Array.IndexOf(Speisenfolgen, Artikelliste(i).Speisenfolge & "", 1, 10) < 0 Then Fehler.AppendLine(Artikelliste(i).Artikelnummer & " " & Artikelliste(i).Artikelbezeichnung & ": " & Artikelliste(i).Speisenfolge)
        Next
        ' The warning appears only when something was found, and the same list is returned, so
        ' callers get "" exactly when all articles match.
        If Fehler.Length > 0 Then MessageboxSelf("Diese Artikel haben eine unbekannte Speisenfolge und werden auf Bons nach Speisenfolgen nicht gedruckt:" & vbCrLf & vbCrLf & Fehler.ToString, "Speisenfolgen prüfen", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return Fehler.ToString
    End Function

    ''' <summary>Behält von der Komma-Liste nur vorhandene Artikelnummern; entfernte bleiben als leere Stelle.</summary>
    Public Function PruefeObFolgeartikelExistieren(ByVal Folgeartikel As String) As String
        ' Each comma-separated part is trimmed and looked up with a linear search over the loaded
        ' articles. Kept parts lose their surrounding spaces and missing ones become empty, so
        ' "A1, X9 ,B2" with X9 unknown gives "A1,,B2". The number of commas never changes, so
        ' positions in the list stay the same.
        Dim Teile As String() = Folgeartikel.Split(","c)
        For t As Integer = 0 To Teile.Length - 1
            Dim Gefunden As Boolean = False
            For i As Integer = 1 To MaxArtikelAnzahlLoaded
                If Artikelliste(i).Artikelnummer = Teile(t).Trim Then Gefunden = True : Exit For
            Next
            Teile(t) = If(Gefunden, Teile(t).Trim, "")
        Next
        Return String.Join(",", Teile)
    End Function

#End Region

#Region "Drucker, PDF, Listen- und Belegdruck"

    ''' <summary>
    ''' Compares exactly and with case against the names Windows lists, so a stored printer name
    ''' must match character for character.
    ''' </summary>
    Public Function PrinterExists(ByVal Drucker As String) As Boolean
        For Each Name As String In Printing.PrinterSettings.InstalledPrinters
            If Name = Drucker Then Return True
        Next
        Return False
    End Function

    ''' <summary>Installiert und nicht offline gemeldet (Windows-Druckerstatus, wo verfügbar).</summary>
    Public Function isPrinterOnline(ByVal Drucker As String) As Boolean
        If Not PrinterExists(Drucker) Then Return False
        Try
            ' Asks WMI for the printer's WorkOffline flag. A printer WMI does not list, or any WMI
            ' error, falls through to True, so only an explicit offline flag counts as offline.
            For Each Eintrag As Management.ManagementObject In New Management.ManagementObjectSearcher("SELECT Name, WorkOffline FROM Win32_Printer").Get()
                If CStr(Eintrag("Name")) = Drucker Then Return Not CBool(Eintrag("WorkOffline"))
            Next
        Catch
        End Try
        Return True
    End Function

    ''' <summary>Der im Bonlayout eingetragene Reservedrucker, wenn er online ist; sonst "".</summary>
    Public Function ErsatzDruckerVon(ByVal Drucker As String) As String
        ' Without a printer hardware table there is no substitute.
        If DruckerHardware Is Nothing Then Return ""
        For i As Integer = 0 To UBound(DruckerHardware)
            ' Only the first entry with this name counts. Its substitute is used only if it is
            ' set, is a different printer and is online itself; the substitute's own substitute is
            ' not tried here.
            If DruckerHardware(i).Druckername = Drucker Then
                Dim Ersatz As String = DruckerHardware(i).Ersatzdrucker & ""
                If Ersatz <> "" AndAlso Ersatz <> Drucker AndAlso isPrinterOnline(Ersatz) Then Return Ersatz
                Return ""
            End If
        Next
        Return ""
    End Function

    ''' <summary>Zeigt das geschriebene PDF: mit PDFExtern im externen Reader, sonst in der Vorschau des Berichts.</summary>
    Public Sub ZeigePDF(ByVal Datei As String, ByVal Report As VpeControl)
        ' With PDFExtern, Process.Start opens the file with the program Windows associates with
        ' PDF files. If that fails, the error is logged and the report preview is shown instead.
        If My.Settings.PDFExtern Then
            Try
                Process.Start(Datei)
                Exit Sub
            Catch ex As Exception
                ErrorLog("PDF " & Datei & " nicht extern anzeigbar: " & ex.Message, False)
            End Try
        End If
        Report.Preview()
    End Sub

    ' Eine Tabellenzeile: Spalten mit Breite 0 entfallen; liefert die Unterkante der höchsten Zelle.
    Private Function SchreibeZeile(ByVal Report As VpeControl, ByVal Links As Double, ByVal Oben As Double, ByVal Breiten As Double(), ByVal Texte As String(), ByVal Ausrichtungen As TextAlignment()) As Double
        ' Every cell starts at the same top. VFREE lets each box grow with its text, and nHeight
        ' gives the height of the box just written, so the row ends below its tallest cell; cells
        ' of 0,4 and 0,8 cm starting at 5,0 give 5,8.
        Dim Unten As Double = Oben
        For i As Integer = 0 To Breiten.Length - 1
            If Breiten(i) <= 0 Then Continue For
            Report.TextAlignment = Ausrichtungen(i)
            ' Missing texts at the end print as empty cells, so the text array may be shorter than
            ' the widths. The alignment array must be at least as long as the widths.
            Report.WriteBox(Links, Oben, Links + Breiten(i), VpeControl.VFREE, If(i < Texte.Length, Texte(i), ""))
            Unten = Math.Max(Unten, Oben + Report.nHeight)
            Links += Breiten(i)
        Next
        ' Alignment is set back to Left after the row, so the caller's next WriteBox calls are
        ' left-aligned again.
        Report.TextAlignment = TextAlignment.Left
        Return Unten
    End Function

    ''' <summary>
    ''' Passes all arguments unchanged to DruckeListeA4Universal.
    ''' </summary>
    Public Sub DruckeListeA4(ByVal Liste As ListView, ByVal Titel As String, ByVal Untertitel As String, ByVal Faktor As Double, ByVal Schriftgroesse As Double)
        DruckeListeA4Universal(Liste, Titel, Untertitel, Faktor, Schriftgroesse)
    End Sub

    ''' <summary>
    ''' Druckt eine ListView auf A4 quer: Spaltenbreite = Pixelbreite * Faktor in cm (bei Überbreite auf die
    ''' Seite verkleinert), Kopfzeile auf jeder Seite; als Liste.pdf im PDF-Ordner angezeigt.
    ''' </summary>
    Public Sub DruckeListeA4Universal(ByVal Liste As ListView, ByVal Titel As String, ByVal Untertitel As String, ByVal Faktor As Double, ByVal Schriftgroesse As Double)
        Dim Report As New VpeControl
        Report.OpenDoc()
        Report.PageFormat = PageFormat.A4
        ' Width and height are swapped compared with portrait A4, which makes the page landscape:
        ' 29,7 cm wide and 21 cm high.
        Report.PageWidth = 29.7
        Report.PageHeight = 21.0
        Dim Spalten As Integer = Liste.Columns.Count
        Dim Breiten(Spalten - 1) As Double, Kopf(Spalten - 1) As String, Ausrichtungen(Spalten - 1) As TextAlignment
        For i As Integer = 0 To Spalten - 1
            ' ListView widths are in pixels, so a 100-pixel column with Faktor 0,03 is 3 cm wide.
            ' A column of width 0 also stays hidden in print, because SchreibeZeile skips it.
            Breiten(i) = Liste.Columns(i).Width * Faktor
            Kopf(i) = Liste.Columns(i).Text
            Ausrichtungen(i) = If(Liste.Columns(i).TextAlign = HorizontalAlignment.Right, TextAlignment.Right, If(Liste.Columns(i).TextAlign = HorizontalAlignment.Center, TextAlignment.Center, TextAlignment.Left))
        Next
        Dim Gesamt As Double = Breiten.Sum
        ' The usable width is the page minus a 1 cm margin on each side. If the columns are wider,
        ' all are scaled by the same ratio: 30 cm of columns become 27,7 cm, each column
        ' multiplied by 27,7 / 30.
        If Gesamt > Report.PageWidth - 2 Then
            For i As Integer = 0 To Spalten - 1
                Breiten(i) = Breiten(i) * (Report.PageWidth - 2) / Gesamt
            Next
        End If
        Report.SetFont("Arial", 14)
        Report.TextBold = True
        Report.WriteBox(1, 1, Report.PageWidth - 1, VpeControl.VFREE, Titel)
        ' Title, optional subtitle and print time are stacked using nHeight, so each starts below
        ' the previous one however many lines it took.
        Dim y As Double = 1 + Report.nHeight
        Report.SetFont("Arial", 10)
        Report.TextBold = False
        If Untertitel <> "" Then Report.WriteBox(1, y, Report.PageWidth - 1, VpeControl.VFREE, Untertitel) : y += Report.nHeight
        Report.WriteBox(1, y, Report.PageWidth - 1, VpeControl.VFREE, "gedruckt am " & Now.ToString) : y += Report.nHeight + 0.3
        Report.SetFont("Arial", Schriftgroesse)
        Report.TextBold = True
        y = SchreibeZeile(Report, 1, y, Breiten, Kopf, Ausrichtungen) + 0.1
        Report.TextBold = False
        For Each Eintrag As ListViewItem In Liste.Items
            ' Checked before each row, so a new page starts once y passes 19,5 cm, and it begins
            ' with the header row at 1 cm.
            If y > Report.PageHeight - 1.5 Then
                Report.PageBreak()
                Report.TextBold = True
                y = SchreibeZeile(Report, 1, 1, Breiten, Kopf, Ausrichtungen) + 0.1
                Report.TextBold = False
            End If
            ' The subitems supply the cell texts in column order; the first subitem is the item's
            ' own text.
            y = SchreibeZeile(Report, 1, y, Breiten, Eintrag.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray, Ausrichtungen)
        Next
        ' Every list print overwrites Liste.pdf.
        Dim Datei As String = Path.Combine(FlexX_Datenverzeichnis, "PDF", "Liste.pdf")
        Report.WriteDoc(Datei)
        ZeigePDF(Datei, Report)
    End Sub

    ''' <summary>
    ''' Bericht der erweiterten Belegsuche aus der Abfrage SQL (Rechnungen oder Umsaetze) der gewählten Datenbank:
    ''' Kopf mit Titel, Zeitraum und Filtern, je Datensatz eine Zeile, am Ende Anzahl und Summe. Ohne Daten oder
    ''' bei Fehlern wird GlobalerBerichtsabbruch gesetzt; BelegsucheAbbrechen bricht ab. NurSumme lässt die
    ''' Einzelzeilen weg.
    ''' </summary>
    Public Sub ErweiterterBelegDruck(ByVal Report As VpeControl, ByVal SQL As String, ByVal Von As Date, ByVal Bis As Date, ByVal AufBonDrucker As Boolean, ByVal Titel As String, ByVal Datenbank As String, ByVal Drucker As String, ByVal Bedienernummer As Integer, ByVal NurSumme As Boolean, ByVal NurGutscheine As Boolean)
        ' Both flags are cleared at the start; BelegsucheAbbrechen can be set during the DoEvents
        ' calls in the loop below.
        BelegsucheAbbrechen = False
        GlobalerBerichtsabbruch = False
        Dim Daten As New DataTable
        Try
            ' The whole result is loaded into a DataTable before printing starts; an empty
            ' Datenbank means Umsaetze.bfp.
            Using Con As OleDbConnection = Verbindung(If(Datenbank = "", "Umsaetze.bfp", Datenbank), DatenbankPasswort), Adapter As New OleDbDataAdapter(SQL, Con)
                Adapter.Fill(Daten)
            End Using
        Catch ex As Exception
            MessageboxSelf("Die Abfrage für den Bericht brachte einen Fehler:" & vbCrLf & vbCrLf & SQL & vbCrLf & vbCrLf & ex.Message, "Bericht nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Error)
            GlobalerBerichtsabbruch = True
            Exit Sub
        End Try
        If Daten.Rows.Count = 0 Then
            MessageboxSelf("Für diese Auswahl gibt es keine Belege.", "Keine Daten", MessageBoxButtons.OK, MessageBoxIcon.Information)
            GlobalerBerichtsabbruch = True
            Exit Sub
        End If

        ' Only those listed columns that the query actually returned are printed, in this fixed
        ' order whatever the SELECT order; any other returned columns are ignored.
        Dim Spalten As String() = New String() {"Datum", "Rechnungsnummer", "Tisch", "BedienerName", "Zahlart", "PLU", "Bezeichnung", "Menge", "Verkaufspreis", "SummeBar", "SummeUnbar"}.Where(Function(s) Daten.Columns.Contains(s)).ToArray
        Dim Gewichte As New Dictionary(Of String, Double) From {{"Datum", 3.2}, {"Rechnungsnummer", 1.8}, {"Tisch", 1}, {"BedienerName", 2.5}, {"Zahlart", 2.5}, {"PLU", 1.8}, {"Bezeichnung", 4.5}, {"Menge", 1.2}, {"Verkaufspreis", 1.8}, {"SummeBar", 1.8}, {"SummeUnbar", 1.8}}
        Dim Seitenbreite As Double = If(AufBonDrucker, 7.2, 19.0)
        Dim Links As Double = If(AufBonDrucker, 0, 1)
        ' The weights are scaled to fill the text width. With only Datum 3,2, Bezeichnung 4,5,
        ' Menge 1,2 and Verkaufspreis 1,8 present, the weights sum to 10,7, and on A4 (19 cm)
        ' Datum gets 3,2 * 19 / 10,7 ≈ 5,68 cm. On the receipt printer the same columns share 7,2
        ' cm.
        Dim Breiten As Double() = Spalten.Select(Function(s) Gewichte(s)).ToArray
        Dim Summe As Double = Breiten.Sum
        For i As Integer = 0 To Breiten.Length - 1
            Breiten(i) = Breiten(i) * Seitenbreite / Summe
        Next
        ' Quantity, price and the sum columns are right-aligned; all others are left-aligned.
        Dim Ausrichtungen As TextAlignment() = Spalten.Select(Function(s) If(s = "Menge" Or s = "Verkaufspreis" Or s.StartsWith("Summe"), TextAlignment.Right, TextAlignment.Left)).ToArray

        ' A document still open in the passed control is closed first, so each report starts
        ' empty.
        If Report.IsOpen Then Report.CloseDoc()
        Report.OpenDoc()
        ' The receipt printer gets an 8 cm wide user-defined page with text from 0 to 7,2 cm. A4
        ' uses a 1 cm left margin and 19 cm of text.
        If AufBonDrucker Then
            Report.PageFormat = PageFormat.UserDefined
            Report.PageWidth = 8
        Else
            Report.PageFormat = PageFormat.A4
        End If
        If Drucker <> "" Then Report.Device = Drucker
        Report.SetFont("Arial", If(AufBonDrucker, 10, 14))
        Report.TextBold = True
        Report.WriteBox(Links, 1, Links + Seitenbreite, VpeControl.VFREE, Titel)
        Report.SetFont("Arial", If(AufBonDrucker, 7, 9))
        Report.TextBold = False
        Dim Kopf As String = "Zeitraum: " & Von.ToString & " - " & Bis.ToString & vbCrLf & "Datenbank: " & Datenbank
        ' The employee line appears only for a number inside the Bediener array; 0 or an
        ' out-of-range number leaves it out.
        If Bedienernummer > 0 And Bedienernummer <= UBound(Bediener) Then Kopf &= vbCrLf & "Mitarbeiter: " & Bediener(Bedienernummer).Name
        If NurGutscheine Then Kopf &= vbCrLf & "nur Gutscheine"
        Dim Oben As Double = 1 + Report.nHeight
        Report.WriteBox(Links, Oben, Links + Seitenbreite, VpeControl.VFREE, Kopf)
        Report.SetFont("Arial", If(AufBonDrucker, 6, 8))
        Report.TextBold = True
        ' The header row prints the column names themselves, below the filter block.
        Dim y As Double = SchreibeZeile(Report, Links, Oben + Report.nHeight + 0.3, Breiten, Spalten, Ausrichtungen) + 0.1
        Report.TextBold = False

        Dim Gesamtsumme As Double = 0
        Dim Anzahl As Integer = 0
        For Each Zeile As DataRow In Daten.Rows
            Anzahl += 1
            ' The total uses SummeBar plus SummeUnbar when those columns exist, and otherwise
            ' quantity times price for each row; Menge 2 and Verkaufspreis 3,50 add 7,00. With
            ' neither, the sum stays 0 and only the count is filled.
            If Daten.Columns.Contains("SummeBar") Then
                Gesamtsumme += Zahl(Zeile("SummeBar")) + If(Daten.Columns.Contains("SummeUnbar"), Zahl(Zeile("SummeUnbar")), 0)
            ElseIf Daten.Columns.Contains("Verkaufspreis") And Daten.Columns.Contains("Menge") Then
                Gesamtsumme += Zahl(Zeile("Menge")) * Zahl(Zeile("Verkaufspreis"))
            End If
            ' Every 200 rows, DoEvents keeps the window responsive and gives BelegsucheAbbrechen a
            ' chance to be set. An abort leaves the document without the final totals line.
            If Anzahl Mod 200 = 0 Then
                Application.DoEvents()
                If BelegsucheAbbrechen Then Exit Sub
            End If
            ' With NurSumme, rows still count toward Anzahl and the total; only their lines are
            ' not printed.
            If NurSumme Then Continue For
            ' Only A4 breaks pages, at 27,5 cm; receipt paper is treated as one continuous page.
            If Not AufBonDrucker And y > 27.5 Then
                Report.PageBreak()
                Report.TextBold = True
                y = SchreibeZeile(Report, Links, 1, Breiten, Spalten, Ausrichtungen) + 0.1
                Report.TextBold = False
            End If
            ' Double values are printed with two decimals in the current culture. Other values use
            ' ToString, so a DBNull gives an empty cell.
            y = SchreibeZeile(Report, Links, y, Breiten, Spalten.Select(Function(s) If(TypeOf Zeile(s) Is Double, FormatNumber(Zeile(s), 2), Zeile(s).ToString)).ToArray, Ausrichtungen)
        Next
        Report.SetFont("Arial", If(AufBonDrucker, 7, 9))
        Report.TextBold = True
        ' The totals line follows the last printed row. This method only builds the document;
        ' printing or preview is left to the caller.
        Report.WriteBox(Links, y + 0.3, Links + Seitenbreite, VpeControl.VFREE, "Anzahl: " & Anzahl.ToString & "    Summe: " & My.Settings.Waehrungskuerzel & " " & FormatNumber(Gesamtsumme, 2))
        Report.TextBold = False
    End Sub

    ''' <summary>
    ''' Converts a field for the totals: DBNull and Nothing count as 0, and other values go through
    ''' CDbl, so a text such as "3,5" is read in the current culture.
    ''' </summary>
    Private Function Zahl(ByVal Wert As Object) As Double
        If IsDBNull(Wert) OrElse Wert Is Nothing Then Return 0
        Return CDbl(Wert)
    End Function

    ''' <summary>
    ''' Druckt unter die Rechnung den EPC-QR-Code (GiroCode) zum Bezahlen mit der Banking-App: Empfänger, IBAN und BIC
    ''' aus den BMC-Einstellungen, Betrag auf 2 Stellen, Verwendungszweck nach BMC_Verwendungszweck (1 Nummer,
    ''' 2 "Rechnung Nummer", 3 dazu das Datum). Liefert die neue Höhe.
    ''' </summary>
    Public Function DruckeZahlCode(ByVal Report As VpeControl, ByVal RenderHoehe As Double, ByVal Rechnungsnummer As Long, ByVal Betrag As Double, ByVal FormularIndex As Integer, ByVal Papierbreite As Double) As Double
        ' Amounts below one cent, negative ones included, print no code and leave the height
        ' unchanged.
        If Betrag < 0.01 Then Return RenderHoehe
        Dim Zweck As String = Rechnungsnummer.ToString
        If My.Settings.BMC_Verwendungszweck = "2" Then Zweck = "Rechnung " & Zweck
        If My.Settings.BMC_Verwendungszweck = "3" Then Zweck = "Rechnung " & Zweck & " " & Now.ToString("dd.MM.yyyy")
        ' The lines are joined with LF in the fixed order of the payment-code format; the two
        ' empty lines hold the places of unused fields before the purpose text. Spaces are removed
        ' from the IBAN, and the amount is written with a point and two decimals, so 12,5 gives
        ' "EUR12.50".
        Dim Inhalt As String = String.Join(vbLf, "BCD", "002", "2", "SCT", My.Settings.BMC_BIC, My.Settings.BMC_Empfaenger, My.Settings.BMC_IBAN.Replace(" ", ""),
                                           "EUR" & RoundCorrect(Betrag, 2).ToString("0.00", CultureInfo.InvariantCulture), "", "", Zweck)
        Report.TextAlignment = TextAlignment.Center
        ' The caption is centered over the paper width, 0,2 cm below the previous content. The
        ' code starts 0,1 cm below the caption, and DruckeQrCode returns the height below it.
        Report.WriteBox(0, RenderHoehe + 0.2, Papierbreite, VpeControl.VFREE, "Zahlen mit Code (QR-Code)")
        Report.TextAlignment = TextAlignment.Left
        Return DruckeQrCode(Report, RenderHoehe + 0.2 + Report.nHeight + 0.1, Papierbreite, My.Settings.QRCodeSize, Inhalt)
    End Function

    ''' <summary>Erstellt den QR-Code als Bild im PDF-Ordner (QRCode.png) und zeigt ihn an.</summary>
    Public Sub ErstelleQRCode(ByVal Inhalt As String)
        Dim Datei As String = Path.Combine(FlexX_Datenverzeichnis, "PDF", "QRCode.png")
        ' The PDF folder is created if missing, since ErstelleSmartQRCode writes the image into
        ' it.
        Directory.CreateDirectory(Path.GetDirectoryName(Datei))
        ErstelleSmartQRCode(Inhalt, Datei)
        Try
            ' Opens the image with the viewer Windows associates with it; if that fails, the user
            ' is shown the path instead.
            Process.Start(Datei)
        Catch ex As Exception
            MessageboxSelf("Der QR-Code wurde erstellt: " & Datei, "QR-Code", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>Prüft beim Start, ob der Windows-Druckspooler läuft, und startet ihn sonst (nur unter Windows).</summary>
    Public Sub DruckSpoolerPruefung()
        ' Only Windows NT platforms have the spooler service checked here.
        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Exit Sub
        ' Any running spoolsv process counts as a running spooler.
        If Process.GetProcessesByName("spoolsv").Length > 0 Then Exit Sub
        ErrorLog("Druckspooler lief nicht - wird gestartet", False)
        Try
            ' Runs "net start spooler" without a window and waits at most 30 seconds for it; an
            ' exception while starting net is logged.
            Process.Start(New ProcessStartInfo("net", "start spooler") With {.CreateNoWindow = True, .UseShellExecute = False}).WaitForExit(30000)
        Catch ex As Exception
            ErrorLog("Druckspooler konnte nicht gestartet werden: " & ex.Message, False)
        End Try
    End Sub

#End Region

#Region "Kundenanzeige, Bildschirmtastatur, Ton"

    ''' <summary>
    ''' Zwei Zeilen zu je 20 Zeichen auf die Kundenanzeige: "#" zeigt die Standardzeilen aus den Einstellungen.
    ''' Art 0-3 über die COM-Schnittstelle (0/1 EPSON, sonst Zeilen mit CR/LF), 4 und 5 auf der virtuellen Anzeige.
    ''' Gleicher Inhalt wie zuletzt wird nicht erneut gesendet (KundenAnzeigeZeile1Old).
    ''' </summary>
    Public Sub KundenAnzeigeAusgabe(ByVal Zeile1 As String, ByVal Zeile2 As String)
        ' Does nothing while the customer display is switched off in the settings.
        If Not My.Settings.KundenDisplayAktiv Then Exit Sub
        If Zeile1 = "#" Then Zeile1 = My.Settings.KundenDisplayZeile1
        If Zeile2 = "#" Then Zeile2 = My.Settings.KundenDisplayZeile2
        ' Each line is padded with spaces and cut to exactly 20 characters: "Summe 12,50" gets 9
        ' trailing spaces, and a 25-character text loses its last 5.
        Zeile1 = Left((Zeile1 & "").PadRight(20), 20)
        Zeile2 = Left((Zeile2 & "").PadRight(20), 20)
        ' Both lines together (40 characters) are compared with the last output, so repeated calls
        ' with the same text send nothing.
        If Zeile1 & Zeile2 = KundenAnzeigeZeile1Old Then Exit Sub
        KundenAnzeigeZeile1Old = Zeile1 & Zeile2
        ' IstInKundenAnzeige is True while the output runs and is reset in Finally even when the
        ' output fails.
        IstInKundenAnzeige = True
        Try
            ' Types 4 and up write the text to the virtual display form and show it if it is
            ' hidden.
            If My.Settings.KundenDisplayArt >= 4 Then
                FRM_VirtuelleKundenanzeige.Label_Zeile1.Text = Zeile1
                FRM_VirtuelleKundenanzeige.Label_Zeile2.Text = Zeile2
                If Not FRM_VirtuelleKundenanzeige.Visible Then FRM_VirtuelleKundenanzeige.Show()
            Else
                ' The port is opened for this one output and closed again, at 9600 baud with 8
                ' data bits, no parity and one stop bit. Code page 437 decides which byte each
                ' umlaut becomes.
                Using Anschluss As New IO.Ports.SerialPort(My.Settings.KundenDisplayComPort, 9600, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One)
                    Anschluss.Encoding = Encoding.GetEncoding(437)
                    Anschluss.Open()
                    ' Types 0 and 1 each send their own control sequence before the lines; all
                    ' other types separate the two lines with CR LF.
                    Select Case My.Settings.KundenDisplayArt
                        Case 0
                            Anschluss.Write(Chr(12) & Zeile1 & Zeile2)
                        Case 1
                            Anschluss.Write(Chr(27) & "@" & Chr(12) & Chr(11) & Zeile1 & Chr(31) & "$" & Chr(1) & Chr(2) & Zeile2)
                        Case Else
                            Anschluss.Write(Chr(12) & Zeile1 & vbCrLf & Zeile2)
                    End Select
                    Anschluss.Close()
                End Using
            End If
        Catch
        Finally
            IstInKundenAnzeige = False
        End Try
    End Sub

    ''' <summary>Startet die Bildschirmtastatur (Tastatur.exe im Programmordner), falls sie nicht schon läuft.</summary>
    Public Sub ZeigeOnScreenTastatur()
        ' A keyboard still running from an earlier call is kept, so repeated calls do not start
        ' more copies.
        If OnScreenTastatur IsNot Nothing AndAlso Not OnScreenTastatur.HasExited Then Exit Sub
        Try
            ' Tastatur.exe is taken from the program folder. If it is missing or cannot start, the
            ' error is logged and the field keeps its old value.
            OnScreenTastatur = Process.Start(Path.Combine(My.Application.Info.DirectoryPath, "Tastatur.exe"))
        Catch ex As Exception
            ErrorLog("Bildschirmtastatur nicht startbar: " & ex.Message, False)
        End Try
    End Sub

    ''' <summary>Beendet die mit ZeigeOnScreenTastatur gestartete Bildschirmtastatur.</summary>
    Public Sub VerbergeOnScreenTastatur()
        Try
            If OnScreenTastatur IsNot Nothing AndAlso Not OnScreenTastatur.HasExited Then
                ' First asks the window to close. If the process has no main window or has not
                ' ended after one second, it is killed.
                If Not OnScreenTastatur.CloseMainWindow() OrElse Not OnScreenTastatur.WaitForExit(1000) Then OnScreenTastatur.Kill()
            End If
        Catch
        End Try
        ' Cleared in every case, so the next ZeigeOnScreenTastatur starts a new keyboard.
        OnScreenTastatur = Nothing
    End Sub

    ''' <summary>Spielt den in My.Settings.sound gewählten Ton 1-5 (0 = kein Sound).</summary>
    Public Sub PlayFerndisplaySound()
        Try
            ' Values other than 1 to 5 play nothing. Background playback returns at once while the
            ' sound plays, and any playback error is ignored.
            Select Case My.Settings.sound
                Case 1 : My.Computer.Audio.Play(My.Resources.sound1, AudioPlayMode.Background)
                Case 2 : My.Computer.Audio.Play(My.Resources.sound2, AudioPlayMode.Background)
                Case 3 : My.Computer.Audio.Play(My.Resources.sound3, AudioPlayMode.Background)
                Case 4 : My.Computer.Audio.Play(My.Resources.sound4, AudioPlayMode.Background)
                Case 5 : My.Computer.Audio.Play(My.Resources.sound5, AudioPlayMode.Background)
            End Select
        Catch
        End Try
    End Sub

#End Region

#Region "Zeiterfassung"

    ''' <summary>
    ''' Cuts the current time down to the full second, so 12:34:56,789 becomes 12:34:56 and stored
    ''' login and logout times carry no fractions of a second.
    ''' </summary>
    Private Function JetztSekundengenau() As Date
        Dim Ticks As Long = Now.Ticks
        Return New Date(Ticks - Ticks Mod TimeSpan.TicksPerSecond)
    End Function

    ''' <summary>Hat der Bediener in Zeiterfassung.bfp eine offene Anmeldung (Angemeldet = 1)?</summary>
    Public Function IstZeiterfassungAngemeldet(ByVal Bedienernummer As Integer) As Boolean
        Try
            ' The ? placeholders are filled by position: first the employee number, then 1 for an
            ' open login.
            Using Con As OleDbConnection = Verbindung("Zeiterfassung.bfp", ""), Cmd As New OleDbCommand("SELECT COUNT(*) FROM Zeiterfassung WHERE BedienerNummer = ? AND Angemeldet = ?", Con)
                Cmd.Parameters.AddWithValue("@BedienerNummer", Bedienernummer)
                Cmd.Parameters.AddWithValue("@Angemeldet", 1)
                Con.Open()
                ' Any count above 0 gives True, so several open logins of one employee also count
                ' as logged in. A read error is logged and reported as not logged in.
                Return CInt(Cmd.ExecuteScalar) > 0
            End Using
        Catch ex As Exception
            ErrorLog("Zeiterfassung nicht lesbar: " & ex.Message, False)
            Return False
        End Try
    End Function

    ''' <summary>Neue Anmeldung jetzt; Automatisch (bei der Bedieneranmeldung) wird in Flag1 vermerkt.</summary>
    Public Sub ZeiterfassungAnmelden(ByVal Bedienernummer As Integer, ByVal Automatisch As Boolean)
        Try
            ' The ten values must be added in the order of the column list, because OleDb binds
            ' them by position, not by name.
            Using Con As OleDbConnection = Verbindung("Zeiterfassung.bfp", ""), Cmd As New OleDbCommand("INSERT INTO Zeiterfassung (DatumAngemeldet, Angemeldet, BedienerName, BedienerNummer, ManuellGeaendert, ManuellGeaendertvon, Aenderungsgrund, Flag1, Flag2, Flag3) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", Con)
                Cmd.Parameters.AddWithValue("@DatumAngemeldet", JetztSekundengenau())
                Cmd.Parameters.AddWithValue("@Angemeldet", 1)
                ' Bediener(Bedienernummer) is read before the connection opens, so an invalid
                ' number throws here and the error is logged without any row written.
                Cmd.Parameters.AddWithValue("@BedienerName", Bediener(Bedienernummer).Name & "")
                Cmd.Parameters.AddWithValue("@BedienerNummer", Bedienernummer)
                Cmd.Parameters.AddWithValue("@ManuellGeaendert", False)
                Cmd.Parameters.AddWithValue("@ManuellGeaendertvon", "")
                Cmd.Parameters.AddWithValue("@Aenderungsgrund", "")
                ' Flag1 is 1 for an automatic login and 0 for a manual one; Flag2 and Flag3 are
                ' always 0.
                Cmd.Parameters.AddWithValue("@Flag1", If(Automatisch, 1, 0))
                Cmd.Parameters.AddWithValue("@Flag2", 0)
                Cmd.Parameters.AddWithValue("@Flag3", 0)
                Con.Open()
                Cmd.ExecuteNonQuery()
            End Using
            ' The in-memory flag is set only after the insert succeeded. A call while a login is
            ' already open adds another open row, and ZeiterfassungAbmelden closes all of them
            ' together.
            Bediener(Bedienernummer).ArbeitsZeitAngemeldet = True
        Catch ex As Exception
            ErrorLog("Zeiterfassung Anmeldung fehlgeschlagen: " & ex.Message, False)
        End Try
    End Sub

    ''' <summary>Schließt alle offenen Anmeldungen des Bedieners mit der Abmeldezeit jetzt.</summary>
    Public Sub ZeiterfassungAbmelden(ByVal Bedienernummer As Integer)
        Try
            ' All open rows of the employee are closed in one statement with the same logout time.
            Using Con As OleDbConnection = Verbindung("Zeiterfassung.bfp", ""), Cmd As New OleDbCommand("UPDATE Zeiterfassung SET Angemeldet = ?, DatumAbgemeldet = ? WHERE BedienerNummer = ? AND Angemeldet = ?", Con)
                Cmd.Parameters.AddWithValue("@Angemeldet", 0)
                Cmd.Parameters.AddWithValue("@DatumAbgemeldet", JetztSekundengenau())
                Cmd.Parameters.AddWithValue("@BedienerNummer", Bedienernummer)
                ' The fourth placeholder gets 1 for the open state; its name does not matter
                ' because OleDb binds by position.
                Cmd.Parameters.AddWithValue("@Offen", 1)
                Con.Open()
                Cmd.ExecuteNonQuery()
            End Using
            ' The flag is cleared only after the update ran without error.
            Bediener(Bedienernummer).ArbeitsZeitAngemeldet = False
        Catch ex As Exception
            ErrorLog("Zeiterfassung Abmeldung fehlgeschlagen: " & ex.Message, False)
        End Try
    End Sub

#End Region

#Region "Server, Netzwerk, Start- und Lizenzprüfungen"

    ''' <summary>
    ''' SMS über die SMS-API (Adresse SMSServerURL, Schlüssel SMSAPI als X-Api-Key; Antwort "100" = versendet).
    ''' Liefert den Ergebnistext.
    ''' </summary>
    Public Function SendeSMS(ByVal Empfaenger As String, ByVal Absender As String, ByVal Text As String) As String
        Try
            Using Client As New Net.WebClient
                ' The API key travels in the X-Api-Key header of the request.
                Client.Headers.Add("X-Api-Key", My.Settings.SMSAPI)
                ' UploadValues sends the three fields as a form-encoded POST; the reply bytes are
                ' read as UTF-8 and trimmed before the comparison.
                Dim Antwort As String = Encoding.UTF8.GetString(Client.UploadValues(My.Settings.SMSServerURL, New Specialized.NameValueCollection From {{"to", Empfaenger}, {"from", Absender}, {"text", Text}})).Trim
                ' Only the exact reply "100" counts as sent. Any other reply is returned inside
                ' the failure text, and network or HTTP errors come back as text too, so the
                ' function does not throw.
                If Antwort = "100" Then Return "SMS an " & Empfaenger & " wurde versendet."
                Return "SMS Versand fehlgeschlagen (Antwort: " & Antwort & ")"
            End Using
        Catch ex As Exception
            Return "SMS Versand fehlgeschlagen: " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Gleicht die Lizenz mit dem Lizenzserver (LizenzServerURL) ab. Der Abgleich kann die Lizenz nur sperren
    ''' (Antwort "GESPERRT" schaltet in den Demomodus), nie freischalten. Im Demomodus entfällt er.
    ''' </summary>
    Public Sub UebermittleLizenzdaten()
        ' If no network interface is up, no request is attempted.
        If DemoModus Or Not Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then Exit Sub
        Try
            Dim Anfrage As Net.HttpWebRequest = CType(Net.WebRequest.Create(My.Settings.LizenzServerURL), Net.HttpWebRequest)
            Anfrage.Method = "POST"
            ' Waits at most 5 seconds, so a server that does not answer delays the caller by no
            ' more than that for the response.
            Anfrage.Timeout = 5000
            Anfrage.ContentType = "application/x-www-form-urlencoded"
            ' The values are URL-escaped, and the remaining days are sent as a plain number, so 12
            ' days gives "&tage=12" at the end.
            Dim Daten As Byte() = Encoding.UTF8.GetBytes("seriennummer=" & Uri.EscapeDataString(Programmseriennummer.Seriennummer & "") & "&kasse=" & Uri.EscapeDataString(GlobalHDDSN & "") & "&tage=" & Programmseriennummer.AnzahlVerbleibenderTage.ToString)
            Anfrage.ContentLength = Daten.Length
            Using Strom As Stream = Anfrage.GetRequestStream()
                Strom.Write(Daten, 0, Daten.Length)
            End Using
            Using Antwort As Net.WebResponse = Anfrage.GetResponse(), Leser As New StreamReader(Antwort.GetResponseStream())
                ' Compared after trimming and upper-casing, so "gesperrt" counts as well; any
                ' other reply leaves the mode unchanged.
                If Leser.ReadToEnd.Trim.ToUpper = "GESPERRT" Then
                    DemoModus = True
                    ErrorLog("Lizenzabgleich: Lizenz " & Programmseriennummer.Seriennummer & " ist gesperrt", False)
                End If
            End Using
        Catch ex As Exception
            ' Network and server errors are only logged; the licence state is left untouched.
            ErrorLog("Lizenzabgleich nicht möglich: " & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Mit gestecktem Lizenzmodul: ist die Lizenzlaufzeit abgelaufen, erscheint FRM_Lizenzlaufzeit (beendet das
    ''' Programm ab 51 Tagen nach Ablauf).
    ''' </summary>
    Public Sub PruefeAblaufDerLizenz()
        ' Skipped in demo mode and when the five-digit prefix of the serial number is 11111.
        If DemoModus Or Programmseriennummer.Prefix5Stellig = 11111 Then Exit Sub
        ' The check runs only when the serial read from the licence module equals the stored one;
        ' otherwise this method does nothing.
        If Programmseriennummer.DongleSeriennummerAusHardware <> Programmseriennummer.DongleSeriennummer Then Exit Sub
        ' A negative number of remaining days opens the modal form, and what happens next is
        ' decided there.
        If Programmseriennummer.AnzahlVerbleibenderTage < 0 Then FRM_Lizenzlaufzeit.ShowDialog()
    End Sub

    ''' <summary>Legt den Treiber des Lizenzmoduls (lc.dll) in den Programmordner, falls er fehlt.</summary>
    Public Sub InstalliereDongleTreiber()
        ' BaseDirectory is the program folder. The file is written from the embedded resource only
        ' when missing; an existing lc.dll is never replaced.
        Dim Datei As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "lc.dll")
        Try
            ' Writing into the program folder can fail without write permission there; the error
            ' is logged and the caller carries on.
            If Not File.Exists(Datei) Then File.WriteAllBytes(Datei, My.Resources.lc)
        Catch ex As Exception
            ErrorLog("Lizenzmodul-Treiber nicht installierbar: " & ex.Message, False)
        End Try
    End Sub

    ''' <summary>Vermerkt laufende Fremdanwendungen, die den Kassenbetrieb stören (Cloud-Sync, Fernwartung), in IsRunningString.</summary>
    Public Sub PreufeFremdAnwendungen()
        IsRunningString = ""
        ' Process names are given without ".exe". Each running one is appended with a trailing
        ' space, and the final Trim leaves the names separated by single spaces, or "" when none
        ' is running.
        For Each Anwendung As String In New String() {"OneDrive", "Dropbox", "TeamViewer"}
            If Process.GetProcessesByName(Anwendung).Length > 0 Then IsRunningString &= Anwendung & " "
        Next
        IsRunningString = IsRunningString.Trim
    End Sub

    ''' <summary>Warnt, wenn der Windows-Schnellstart (Hiberboot) aktiv ist; er stört die Signatureinheit am USB.</summary>
    Public Sub PruefeHyberboot()
        Try
            ' GetValue returns the default 0 if the value is missing and Nothing if the key is
            ' missing, which CInt turns into 0. Only the value 1 shows the warning, and registry
            ' errors are ignored.
            If CInt(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\Session Manager\Power", "HiberbootEnabled", 0)) = 1 Then
                ErrorLog("Windows Schnellstart ist aktiviert", False)
                MessageboxSelf("Der Windows-Schnellstart ist aktiviert. Mit Signatureinheit muss er deaktiviert werden (Energieoptionen - 'Schnellstart aktivieren' ausschalten), sonst wird die Signatureinheit nach dem Hochfahren möglicherweise nicht erkannt.", "Windows-Schnellstart aktiv", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>True, wenn eine aktive WLAN-Verbindung besteht.</summary>
    Public Function PruefeObWLANVerbunden() As Boolean
        Try
            ' True as soon as any wireless interface is up; an error while listing interfaces
            ' counts as not connected.
            Return Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces().Any(Function(n) n.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Wireless80211 AndAlso n.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>Im Akkubetrieb z.B. "Akkubetrieb 75%", am Netz "".</summary>
    Public Function PruefeBatteriestand() As String
        Try
            ' BatteryLifePercent is a fraction from 0 to 1, so 0,754 becomes 75 and the text
            ' "Akkubetrieb 75%". An Online or Unknown line status gives "".
            If SystemInformation.PowerStatus.PowerLineStatus = PowerLineStatus.Offline Then Return "Akkubetrieb " & CInt(SystemInformation.PowerStatus.BatteryLifePercent * 100).ToString & "%"
        Catch
        End Try
        Return ""
    End Function

#End Region

End Module
