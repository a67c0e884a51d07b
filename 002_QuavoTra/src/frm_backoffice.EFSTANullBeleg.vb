' Partial form code for the back office menu. It copies the data folder into a temporary staging
' folder and zips it to a folder the user picks. It also prints a zero receipt after sending an
' empty transaction through SendEFSTA_V2, deletes and recreates the cash book database, opens
' report and open-item forms, and checks one network registry value. The handlers share state
' through My.Settings and the EFSTA_STATE_* and EFSTA_TRAC_* fields. Option Compare Text makes the
' Mid and InStr comparisons below case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports Bytescout
Imports System.Threading.Thread
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports System.IO.Compression
Imports IDEALSoftware
Imports IDEALSoftware.VpeProfessional

Imports System
Imports System.Net.Http


Partial Public Class frm_backoffice
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes a marker file into four data subfolders, copies the data folder into a temporary
    ''' staging folder and zips it into the chosen folder. Progress is shown on Panel_Sicherung. The
    ''' form stays disabled until the last three lines restore it, and those lines also run when the
    ''' dialog is cancelled.
    ''' </summary>
    Private Sub ToolStripMenuItem19_Click(sender As Object, e As EventArgs)
        'Tischverzeichnis
        SchreibeOrdnerMarkierungsDatei(IO.Path.Combine(FlexX_Datenverzeichnis, "Tische"))
        'Temp
        SchreibeOrdnerMarkierungsDatei(IO.Path.Combine(FlexX_Datenverzeichnis, "Temp"))
        'PDF
        SchreibeOrdnerMarkierungsDatei(IO.Path.Combine(FlexX_Datenverzeichnis, "PDF"))
        'Produktfotos
        SchreibeOrdnerMarkierungsDatei(IO.Path.Combine(FlexX_Datenverzeichnis, "Produktfotos"))

        FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.Desktop
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' The dialog opens at the last used backup folder, which is saved again at the end once
        ' the backup has been attempted.
        FolderBrowserDialog1.SelectedPath = My.Settings.DatensicherungsPfad
        Dim DS_Ziel_Drive As System.IO.DriveInfo
        Dim SpeicherPlatz As Int64 = 0
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Cursor = Cursors.WaitCursor
            Enabled = False
            Panel_Sicherung.Left = (Width - Panel_Sicherung.Width) / 2
            Panel_Sicherung.Visible = True
            lbl_Sicherungstext.Text = "Überprüfe freien Speicherplatz ..."
            ProgressBar_Sicherung.Value = 5

            Warte(1)

            'freien Speicher überprüfen:
            If Mid(FolderBrowserDialog1.SelectedPath, 2, 1) = ":" Then
                ' Only a path with a drive letter, such as D:\Backup, yields a DriveInfo for "D".
                ' For UNC paths SpeicherPlatz stays 0, so the later space check warns whenever any
                ' data was copied.
                DS_Ziel_Drive = New System.IO.DriveInfo(Mid(FolderBrowserDialog1.SelectedPath, 1, 1))
                SpeicherPlatz = DS_Ziel_Drive.AvailableFreeSpace
            End If
            Dim DS_Temp As String = IO.Path.Combine(IO.Path.GetTempPath(), "FlexXSicherung")

            'Temp Directory completely löschen und neu erstellen:
            Try
                ' The staging folder is cleared so the previous run's files do not end up in the
                ' new zip. A failed delete is ignored, for example when the folder does not exist
                ' yet, and the folder is then created if it is missing.
                IO.Directory.Delete(DS_Temp, True)
            Catch ex As Exception
                'Sicherung kann so auch laufen
            End Try
            If Not IO.Directory.Exists(DS_Temp) Then
                IO.Directory.CreateDirectory(DS_Temp)
            End If


            ' The outer Try covers enumerating and copying the files, so a locked or unreadable
            ' file aborts the whole copy with a message instead of crashing the form.
            Try
            'Alle Dateien finden:
            Dim FileList() As String = System.IO.Directory.GetFiles(My.Settings.FlexX_Datenverzeichnis, "*.*", IO.SearchOption.AllDirectories)

            Dim GefundeneDatei As String = ""
            Dim Datei As String = ""
            Dim Dateiname As String = ""
            Dim Verzeichnis As String = ""
            ' Every file is filtered by substring match anywhere in its full path. "\Hand" is a
            ' prefix match, so a folder such as \Handy\ is skipped too. ".txt" also matches a name
            ' like x.txt.bak.
            For Each Datei In FileList
                ' This strips the data folder prefix by length. With a data folder of C:\Data\ (8
                ' characters), the path C:\Data\Tische\a.dat becomes Tische\a.dat.
                GefundeneDatei = Strings.Right(Datei, Len(Datei) - Len(FlexX_Datenverzeichnis))

                'Nicht kopieren: Download, Mobile, VerlaufsDateien, Temp - Dateien, EXE Dateien und Icons
                If InStr(Datei, "\Download\", CompareMethod.Text) = 0 And InStr(Datei, "\Hand") = 0 And
                   InStr(Datei, "\PDF\") = 0 And InStr(Datei, "\Mobile\") = 0 And InStr(Datei, "\Temp\") = 0 And
                   InStr(Datei, ".exe", CompareMethod.Text) = 0 And
                   InStr(Datei, ".ico", CompareMethod.Text) = 0 And
                   InStr(Datei, ".tmp", CompareMethod.Text) = 0 And
                   InStr(Datei, ".txt", CompareMethod.Text) = 0 Then

                    'Pfad feststellen
                    Dateiname = Path.GetFileName(GefundeneDatei)
                    ' The folder part is what is left after removing the file name. Tische\a.dat
                    ' gives Verzeichnis Tische\, which is created under the staging folder before
                    ' the copy.
                    Verzeichnis = Strings.Left(GefundeneDatei, Len(GefundeneDatei) - Len(Dateiname))

                    'Verzeichnis prüfen
                    If Not IO.Directory.Exists(IO.Path.Combine(DS_Temp, Verzeichnis)) Then IO.Directory.CreateDirectory(IO.Path.Combine(DS_Temp, Verzeichnis))
                    'Datei kopieren
                    FileCopy(Datei, IO.Path.Combine(DS_Temp, GefundeneDatei))
                End If
            Next

            'Größe des Temp Verzeichnis prüfen
            SpeicherMenge = 0
            ' SpeicherMenge is reset first because the staged size is read from it right after
            ' GetSize.
            GetSize(DS_Temp)

            ' This only warns and does not stop the backup. Exactly 314,572,800 bytes equals 300
            ' MB and gives no warning; one byte more does.
            If SpeicherMenge / 1024 / 1024 > 300 Then
                MessageboxSelf("Der TorleVia FlexX Ordner ist ungewöhnlich groß (" & FormatNumber(SpeicherMenge / 1024 / 1024, 2) & " MB)!" & vbNewLine & vbNewLine & "Sie sollten den Inhalt überprüfen und unnötige Dateien daraus entfernen. Machen Sie keinesfalls Datensicherungen IN diesen Ordner.", "Hinweis auf große Datenmenge", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            If SpeicherMenge > SpeicherPlatz Then
                ' The message assumes the zip is about half the staged size, so 600 MB staged is
                ' reported as about 300 MB compressed. The backup still proceeds after this
                ' message.
                MessageboxSelf("Auf dem Zieldatenträger befindet sich womöglich zu wenig Platz für die Datensicherung (ca." & FormatNumber(SpeicherMenge / 1024 / 1024 / 2, 2) & " MB komprimierte Daten)!" & vbNewLine & "Es wird dennoch versucht die Datensicherung durchzuführen.", "Wenig Speicher", MessageBoxButtons.OK, MessageBoxIcon.Information)
                lbl_Sicherungstext.Text &= vbNewLine & "womöglich zu wenig Platz auf Zieldatenträger ..."
                ProgressBar_Sicherung.Value = 10

                Warte(0.1)
            End If

            'Vor dem Speichervorgang:
            Dim Dateiname_Ziel As String = "FlexX_Sicherung_" & System.Environment.MachineName & "_" & Now.ToShortDateString.Replace("/", "-") & ".zip"

            lbl_Sicherungstext.Text &= vbNewLine & "Sicherung von " & FormatNumber(SpeicherMenge / 1024 / 1024, 2) & " MB wird durchgeführt ..."
            ProgressBar_Sicherung.Value = 10
            Application.DoEvents()

            ' An existing zip with the same name is deleted first, because CreateFromDirectory
            ' fails if the target file already exists.
            If System.IO.File.Exists(IO.Path.Combine(FolderBrowserDialog1.SelectedPath, Dateiname_Ziel)) Then IO.File.Delete(IO.Path.Combine(FolderBrowserDialog1.SelectedPath, Dateiname_Ziel))
            Try
                ' Setting includeBaseDirectory to False puts the staged subfolders at the zip
                ' root. Entry names are encoded with code page 850, so names with umlauts are
                ' stored in that code page.
                ZipFile.CreateFromDirectory(DS_Temp, IO.Path.Combine(FolderBrowserDialog1.SelectedPath, Dateiname_Ziel), CompressionLevel.Optimal, False, System.Text.Encoding.GetEncoding(850))

                lbl_Sicherungstext.Text &= vbNewLine & "Datensicherung abgeschlossen!"
                ProgressBar_Sicherung.Value = 100

                ' A change-log entry is written only when the zip was created without an
                ' exception.
                SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "Datensicherung " & Dateiname_Ziel, "", 0)

                Warte(2)
            Catch ex As Exception
                MessageboxSelf("Es ist ein Problem bei der Datensicherung aufgetreten:" & vbNewLine & vbNewLine & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
            Catch ex As Exception
                MessageboxSelf("Es ist ein Problem bei der Datensicherung aufgetreten:" & vbNewLine & vbNewLine & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try

            ' The chosen folder is stored even when the backup failed, so the next run opens the
            ' dialog there again.
            My.Settings.DatensicherungsPfad = FolderBrowserDialog1.SelectedPath
        End If

        Cursor = Cursors.Default
        Panel_Sicherung.Visible = False
        Enabled = True
    End Sub


    Private Sub NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NullbelegStartbelegMonatsbelegJahresbelegDruckenToolStripMenuItem.Click
        ' This menu item does nothing unless the fiscal connection is enabled in the settings, and
        ' it asks for confirmation before printing.
        If Not My.Settings.EFSTA_active Then Exit Sub
        Dim result = MessageboxSelf("Möchten Sie wirklich einen Startbeleg/Monatsbeleg/Jahresbeleg erstellen?", "Nullbeleg erstellen", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.No Then Exit Sub
        ErstelleEFSTANullBeleg()
    End Sub

    ''' <summary>
    ''' Prints a one-page zero receipt with a VPE document. It queries the fiscal status first and
    ''' then asks for a printer. It then writes the header and status lines and sends an empty
    ''' transaction. Finally it draws the returned code as a QR code. The VPE control is disposed on
    ''' both the cancel path and the print path.
    ''' </summary>
    Sub ErstelleEFSTANullBeleg()
        Dim Y_Pos As Double = 2
        Dim VPE_Auswahl As New IDEALSoftware.VpeProfessional.VpeControl
        Dim X_Pos As Double = 1
        ' The status query runs before the printer dialog. The EFSTA_STATE_* fields printed below
        ' are read only after this call.
        Dim EFSTA_State_Ausgabe As String = GetEFSTA_STATE_V2()

        If PrintDialog1.ShowDialog() <> DialogResult.OK Then
            VPE_Auswahl.Dispose()
            Exit Sub
        End If
        If VPE_Auswahl.IsOpen = True Then VPE_Auswahl.CloseDoc()
        VPE_Auswahl.OpenDoc()
        VPE_Auswahl.SaveFileName = "Nullbeleg_TorleViaFlexX.pdf"
        VPE_Auswahl.DevCopies = 1
        VPE_Auswahl.Device = PrintDialog1.PrinterSettings.PrinterName
        VPE_Auswahl.SetFont("Arial", 12)
        VPE_Auswahl.TextBold = True
        VPE_Auswahl.TextItalic = False
        VPE_Auswahl.PenSize = 0
        'Überschrift
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 20, VpeControl.VFREE, RTFTexteFuerRechnungen(0))
        ' nHeight is the height of the box just written, so adding it moves Y_Pos below that box;
        ' the extra 1 adds a gap.
        Y_Pos += VPE_Auswahl.nHeight + 1
        VPE_Auswahl.SetFont("Arial", 16)
        VPE_Auswahl.TextAlignment = IDEALSoftware.VpeProfessional.TextAlignment.Left

        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, "Nullbeleg")
        Y_Pos += VPE_Auswahl.nHeight
        VPE_Auswahl.SetFont("Arial", 12)
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, "Start- Monats- Jahresbeleg")
        Y_Pos += VPE_Auswahl.nHeight + 1

        VPE_Auswahl.SetFont("Arial", 8)
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, "Datum: " & Format(Now(), "dd. MMMM yyyy HH:mm:ss"))
        Y_Pos += VPE_Auswahl.nHeight + 1


        VPE_Auswahl.TextBold = True
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, "EFSTA aktiv (" & Now.ToString & "):")
        Y_Pos += VPE_Auswahl.nHeight
        VPE_Auswahl.TextBold = False
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, "Kassen-ID:")
        ' Each label and its value share one Y_Pos, with the value offset 3 to the right. Y_Pos
        ' advances once per pair.
        VPE_Auswahl.WriteBox(X_Pos + 3, Y_Pos, 19, VpeControl.VFREE, My.Settings.EFSTA_Kassennummer)
        Y_Pos += VPE_Auswahl.nHeight
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, "Kassen-IP: ")
        VPE_Auswahl.WriteBox(X_Pos + 3, Y_Pos, 19, VpeControl.VFREE, mdl_TCP.Serveradresse)
        Y_Pos += VPE_Auswahl.nHeight
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, "EFR-Server-IP:")
        VPE_Auswahl.WriteBox(X_Pos + 3, Y_Pos, 19, VpeControl.VFREE, My.Settings.EFSTA_IP & ":" & My.Settings.EFSTA_Port)
        Y_Pos += VPE_Auswahl.nHeight
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, "EFR Version: ")
        VPE_Auswahl.WriteBox(X_Pos + 3, Y_Pos, 19, VpeControl.VFREE, EFSTA_STATE_version)
        Y_Pos += VPE_Auswahl.nHeight
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, "EFR Recorder: ")
        VPE_Auswahl.WriteBox(X_Pos + 3, Y_Pos, 19, VpeControl.VFREE, EFSTA_STATE_Recorder & " (" & EFSTA_STATE_Online & ")")
        Y_Pos += VPE_Auswahl.nHeight
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, "EFR Register: ")
        VPE_Auswahl.WriteBox(X_Pos + 3, Y_Pos, 19, VpeControl.VFREE, EFSTA_STATE_RNcloud)
        Y_Pos += VPE_Auswahl.nHeight
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, "Smartcard: ")
        Y_Pos += VPE_Auswahl.nHeight
        ' A missing smartcard value prints as an empty line instead of failing on Nothing.
        VPE_Auswahl.WriteBox(X_Pos, Y_Pos, 19, VpeControl.VFREE, If(EFSTA_STATE_SC Is Nothing, "", EFSTA_STATE_SC))
        Y_Pos += VPE_Auswahl.nHeight + 1

        Dim EFSTA_Zuruechnummer As String = ""
        Dim BuchungsZeit As String = "'" & Format(Now(), "yyyy-MM-ddTHH:mm:ss") & "'"
        Dim BeginnNullbelegNr As String = Format(Now(), "yyMMddHHmmss")
        ' The transaction has an empty ESR element, so it carries no lines. D is the booking time
        ' in single quotes and TT is the register number. TN is "Nullbeleg" followed by the
        ' twelve-digit yyMMddHHmmss stamp, so two receipts created in the same second share a TN.
        Dim RKSV_XML_Daten1 As String = "<Tra><ESR D=" & BuchungsZeit & " TT='" & My.Settings.EFSTA_Kassennummer & "' TN='Nullbeleg" & BeginnNullbelegNr & "'></ESR></Tra>"
        EFSTA_Zuruechnummer = SendEFSTA_V2(RKSV_XML_Daten1)
        Y_Pos += 0.5
        ' The QR code content is read from EFSTA_TRAC_Code after the send. The TRAC fields are
        ' cleared only after drawing, so the next receipt does not reuse this response.
        VPE_Auswahl.QRCode(X_Pos, Y_Pos, X_Pos + 5, Y_Pos + 5, EFSTA_TRAC_Code)
        EFSTA_TRAC_ResultRC = ""
        EFSTA_TRAC_Link = ""
        EFSTA_TRAC_Code = ""
        EFSTA_TRAC_Label = ""
        EFSTA_TRAC_Warning = ""
        EFSTA_TRAC_UserMessage = ""


        Y_Pos += VPE_Auswahl.nHeight + 6
        ' PrintDoc(False) prints without another setup dialog, to the device chosen in
        ' PrintDialog1 above.
        VPE_Auswahl.PrintDoc(False)
        VPE_Auswahl.CloseDoc()
        VPE_Auswahl.Dispose()
    End Sub

    Private Sub OffenePostenVerwaltungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OffenePostenVerwaltungToolStripMenuItem.Click
        ' The back office form is hidden while the open-items dialog is modal and shown again
        ' after it closes.
        Visible = False
        frm_OffenePosten.ShowDialog()
        Visible = True
    End Sub

    Private Sub MitarbeiterBonierberichtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MitarbeiterBonierberichtToolStripMenuItem.Click
        frm_bonierbericht.ShowDialog()
    End Sub

    Private Overloads Sub ToolStripMenuItem19_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem19.Click
        Dim result = MessageboxSelf("Möchten Sie das Kassenbuch wirklich unwiderruflich löschen?", "Kassenbuch löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If result = DialogResult.No Then Exit Sub
        ' The file is deleted only if the typed code matches exactly. Any other input, including
        ' an empty one, leaves the cash book untouched.
        Dim Passwort As String = InputboxSelf("Geben Sie als Sicherheitsbestätigung den Code '124578' ein!", "Sicherheitsabfrage Kassenbuch löschen", "", False)
        If Passwort = "124578" Then
            IO.File.Delete(System.IO.Path.Combine(FlexX_Datenverzeichnis, "Kassenbuch.bfp"))
            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Kassenbuch gelöscht", "", 0)
        Else
            Exit Sub
        End If
        Dim KassenbuchDateiname As String = System.IO.Path.Combine(FlexX_Datenverzeichnis, "Kassenbuch.bfp")
        If Not File.Exists(KassenbuchDateiname) Then
            ' After deletion the file no longer exists, so an empty cash book database is
            ' recreated under the same name with Kassenbuchstruktur. Later bookings then have a
            ' file to write to.
            mdl_Datenbank.ErstelleDatenbank(KassenbuchDateiname, DatenbankPasswort, Kassenbuchstruktur, "kassenbuch")
            Application.DoEvents()
        End If
        ErrorLog("Manuelles löschen des Kassenbuches", False)
        MessageboxSelf("Das Kassenbuch wurde gelöscht.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub ArtikelgruppenberichtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArtikelgruppenberichtToolStripMenuItem.Click
        frm_Artikelgruppenbericht.ShowDialog()
    End Sub


    Private Sub WindowsEinstellungennurAdminToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim result = InputboxSelf("Admin Code eingeben!", "Diese Funktion ist ausschließlich torlevia.at Software Technikern vorbehalten!", "", False)
        If result <> "**********" Then Exit Sub

        ' Registry.GetValue returns the default 0 when the value is missing. When the key itself
        ' is missing it returns Nothing, which also converts to 0 in the Long. Either case leads
        ' to the prompt.
        Dim NetwintRegAuthInsecureGuest As Long = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\LanmanWorkstation\Parameters", "AllowInsecureGuestAuth", 0)

        'Netzwerk Registryeinträge:
        If NetwintRegAuthInsecureGuest = 0 Then
            Dim NetwintRegResult = MessageboxSelf("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\LanmanWorkstation\Parameters\AllowInsecureGuestAuth=0" & vbNewLine & vbNewLine & "Soll der Wert auf 1 gesetzt werden um den Netzwerkzugriff auch ohne lokale Anmeldung zuzulassen?", "Registry Eintrag setzen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If NetwintRegResult = DialogResult.Yes Then
                Try
                    ' Writing under HKEY_LOCAL_MACHINE needs administrator rights. Without them
                    ' SetValue throws and the message asks to restart with elevation.
                    Microsoft.Win32.Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\LanmanWorkstation\Parameters", "AllowInsecureGuestAuth", 1)
                Catch ex As Exception
                    MsgBox("Fehler: Sie müssen TorleVia FlexX als Administrator starten um diese Funktion ausführen zu können!")
                End Try
                ' The value is read back to confirm the write, since the caught exception alone
                ' does not show whether the value changed.
                NetwintRegAuthInsecureGuest = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\LanmanWorkstation\Parameters", "AllowInsecureGuestAuth", 0)
                If NetwintRegAuthInsecureGuest = 0 Then MsgBox("Hat nicht funktioniert!")
            End If
        Else
            MsgBox("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\LanmanWorkstation\Parameters\AllowInsecureGuestAuth=1" & vbNewLine & vbNewLine & "Wert ist bereits korrekt gesetzt")
        End If
    End Sub

End Class
