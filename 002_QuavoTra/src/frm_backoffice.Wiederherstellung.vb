' Handles the backoffice form's menu actions: opening other dialogs, unlocking all tables,
' restoring article and touch data from a ZIP backup, and wiping buttons, articles or stock
' levels. Most dialog handlers follow one pattern: hide this form, show the other form modally,
' then show this form again. The handlers that delete buttons, articles or stock levels first ask
' a yes/no question, then act only when the typed confirmation code matches, and record the action
' in the change protocol and/or the error log. Several paths end the process with End or restart
' it, so settings that must persist are saved before that point. Option Compare Text makes = and
' Like comparisons in this file case-insensitive; methods such as EndsWith are not affected.
Option Compare Text

Partial Public Class frm_backoffice
    Inherits System.Windows.Forms.Form

    Private Sub RechnungNachdruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RechnungNachdruckenToolStripMenuItem.Click
        ' Hides the backoffice while the other form runs; ShowDialog blocks until that form
        ' closes, and then the backoffice is shown again. The other handlers built from the same
        ' three lines work the same way.
        Me.Visible = False
        frm_RechnungsNachdruck.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub TischEntsperrenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TischEntsperrenToolStripMenuItem.Click
        ' Aborts on No. Otherwise the lock is cleared on every table flagged Gesperrt, whichever
        ' station set it, which is why the warning asks the user to check other terminals first.
        If MessageboxSelf("Diese Funktion darf nur verwendet werden, wenn Sie aus eine Buchung nicht 'normal' ausgestiegen sind. Beispielsweise Kasse ausgeschaltet, Stromausfall, etc..." & vbNewLine & vbNewLine &
                        "Bei Handheld-Betrieb oder bei Verwendung von mehreren Kassenterminals stellen Sie vorher sicher, dass der Tisch nicht auf einer anderen Station geöffnet und deshalb gesperrt ist. Andernfalls riskiren Sie Doppelbuchungen oder Datenverlußt." _
                        & vbNewLine & vbNewLine &
                        "Möchten Sie diese Funktion wirklich aufrufen?", "Tische/Buchungen entsperren", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub
        LadeTischDatenbank(0)
        ' Tischliste is read only after LadeTischDatenbank(0), and numbering starts at 1, so index
        ' 0 is never visited.
        For n = 1 To MaxTischAnzahlEver
            If Tischliste(n).Gesperrt Then SperreTischNummer(n, False, "")
        Next
        ' The unlock is recorded both in the change protocol and in the error log with the
        ' operator's name. The form then closes so the user returns to the main screen.
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Alle Tische entsperrt", "", 0)
        ErrorLog("Alle Tische entsperrt von " & Bediener(BedienerIndex).Name, False)
        MessageboxSelf("Die Buchungen wurden entsperrt. Sie können nun zur Hauptmaske zurückkehren und weiterarbeiten.", "Alle Buchungen wurden entsperrt", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub LagerstandslisteInventurlisteDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LagerstandslisteInventurlisteDruckenToolStripMenuItem.Click
        Me.Visible = False
        frm_LagerStandListe.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub LagerstandsverwaltungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LagerstandsverwaltungToolStripMenuItem.Click
        Me.Visible = False
        frm_Artikelliste.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub FernwartungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FernwartungToolStripMenuItem.Click
        ' Writes the embedded executable from My.Resources into the Download subfolder of the data
        ' directory and onto the user's desktop. WriteAllBytes overwrites an existing file and
        ' throws if the Download folder does not exist.
        Dim fName As String = IO.Path.Combine(FlexX_Datenverzeichnis, "Download", "AnyDesk Fernwartung.exe")
        IO.File.WriteAllBytes(fName, My.Resources.fernwartung1)
        IO.File.WriteAllBytes(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "AnyDesk Fernwartung.exe"), My.Resources.fernwartung1)
        ' Only the copy in the data directory is launched. The End statement after it terminates
        ' this application at once, without the normal form closing, whether or not the launch
        ' happened.
        If IO.File.Exists(fName) Then
            System.Diagnostics.Process.Start(fName)
        End If
        End
    End Sub

    Private Sub GutschriftErstellenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GutschriftErstellenToolStripMenuItem.Click
        Me.Visible = False
        frm_Gutschrift.ShowDialog()
        Me.Visible = True
        ' Unlike the other dialog handlers, the backoffice closes itself after the credit-note
        ' dialog when LadeTischListeNachBackoffice is set.
        If LadeTischListeNachBackoffice Then Me.Close()
    End Sub

    Private Sub LagerzugangLagerumbuchungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LagerzugangLagerumbuchungToolStripMenuItem.Click
        Me.Visible = False
        frm_Lagerzugang.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub ArtikeletikettenDruckenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArtikeletikettenDruckenToolStripMenuItem.Click
        Me.Visible = False
        frm_Artikeletiketten.ShowDialog()
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' Returns 1 if any table from 1 to MaxTischAnzahlEver is marked belegt. Otherwise it returns 3
    ''' if Rechnungen in umsaetze.bfp has rows with TagAbNr=0, and 0 if neither holds. The table
    ''' check runs first and returns early, so the database is opened only when no table is
    ''' occupied. Example: no occupied tables and five invoices with TagAbNr=0 give COUNT(*)=5, so
    ''' the result is 3.
    ''' </summary>
    Public Function GibtEsOffeneBuchungen() As Integer
        ' FlexX_Datenverzeichnis is joined to the file name by plain concatenation, so it must end
        ' with a path separator for the Data Source to point at the file.
        Dim conn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "umsaetze.bfp; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
        Dim buchung As Integer = 0
        LadeTischDatenbank(0)
        For Tischnummer = 1 To MaxTischAnzahlEver
            If Tischliste(Tischnummer).belegt Then
                buchung = 1
                Exit For
            End If
        Next
        If buchung > 0 Then Return 1

        Dim sql As String = "SELECT COUNT(*) FROM Rechnungen WHERE TagAbNr=0"
        Dim con As New OleDb.OleDbCommand(sql, conn)
        Try
            con.Connection.Open()
            ' ExecuteScalar returns an Object, and COUNT(*) is converted implicitly to Integer.
            ' The Finally block closes the connection even if the query throws, and the exception
            ' still reaches the caller.
            buchung = con.ExecuteScalar()
        Finally
            con.Connection.Close()
            con.Dispose()
        End Try
        If buchung > 0 Then Return 3

        Return 0
    End Function

    ''' <summary>
    ''' Restores only article data and the touch folders from a chosen ZIP backup, then restarts the
    ''' application.
    ''' </summary>
    Public Sub EinzelneDatenWiederherstellen()
        Dim sicher As DialogResult = MessageboxSelf("Möchten Sie wirklich eine Artikeldatenwiederherstellung durchführen?" & vbNewLine &
                                                    "Damit überschreiben Sie vorhandene Artikeldaten, Touchlayouts und Tischpläne!",
                                                    "Wiederherstellung starten?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

        If sicher = System.Windows.Forms.DialogResult.No Then Exit Sub
        Dim SicherungsName As String = ""
        Dim status As Integer = 0
        Dim gueltigeDateiGefunden As Boolean = False
        ' FileName is cleared before the dialog because the dialog result is not checked; an empty
        ' name afterwards means the user cancelled.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "komprimierte Datensicherung|*.zip"
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName = "" Then
            Exit Sub
        End If
        ' From here on, every early exit restores the default cursor and re-enables the form
        ' before leaving.
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        Try
            ' Any exception from disposing the main form's background image is swallowed,
            ' including the one raised when BackgroundImage is Nothing.
            If frm_hauptform.Visible Then frm_hauptform.BackgroundImage.Dispose()
        Catch
        End Try
        Dim ZielOrdner As String = IO.Path.Combine(IO.Path.GetTempPath, "FlexXWiederherstellung")
        ' The temporary folder is removed first because ZipFile.ExtractToDirectory throws when a
        ' file it would extract already exists.
        If IO.Directory.Exists(ZielOrdner) Then IO.Directory.Delete(ZielOrdner, True)
        Try
            IO.Compression.ZipFile.ExtractToDirectory(OpenFileDialog1.FileName, ZielOrdner)
        Catch ex As Exception
            MessageboxSelf("Fehler beim automatischen Extrahieren der ZIP-Datei. Möglicherweise ist diese beschädigt, enthält Dateien mit ungültigen Zeichen oder ist keine TorleVia FlexX PRO Sicherungsdatei." & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & "Sie können alle Dateien (ausgenommen .exe) auch manuell in den QuavoTra Ordner kopieren.", "Wiederherstellung nur manuell möglich", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Exit Sub
        End Try
        'Testen ob es eine gültige Datensicherung ist
        For Each Datei In My.Computer.FileSystem.GetFiles(ZielOrdner)
            ' Only the top-level files of the extracted folder are searched. A backup counts as
            ' valid if one of them ends in Umsaetze.bfp or Protokoll.bfp. EndsWith compares
            ' case-sensitively despite Option Compare Text, so a file named umsaetze.bfp would not
            ' match.
            If Datei.EndsWith("Umsaetze.bfp") Or Datei.EndsWith("Protokoll.bfp") Then
                gueltigeDateiGefunden = True
                Exit For
            End If
        Next
        If Not gueltigeDateiGefunden Then
            MessageboxSelf("Bei dieser ZIP-Datei handelt es sich um keine TorleVia FlexX PRO Sicherungsdatei.", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Exit Sub
        End If
        'Alle Dateien zurückspielen
        If Not IO.File.Exists(IO.Path.Combine(ZielOrdner, "Artikel.bfp")) Then
            ' Artikel.bfp must sit at the top level of the backup. When it is missing, the method
            ' leaves before anything in the data directory has been changed.
            MessageboxSelf("Diese Sicherungsdatei enthält keine Artikeldaten.", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Exit Sub
        End If
        IO.File.Delete(IO.Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"))
        ' The old file is deleted first because File.Copy without overwrite throws if the target
        ' exists. Artikel.bfp is not part of the validity check, so a backup without it is
        ' rejected above.
        IO.File.Copy(IO.Path.Combine(ZielOrdner, "Artikel.bfp"), IO.Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"))
        ' Files matching these five patterns are deleted from the extracted Touch folder before it
        ' is copied, so DirectoryCopy receives none of them from the backup. Example: of
        ' Touch\TouchEbene3.bfpdat, Touch\Logo.png and Touch\Farben.bfpdat, the first two are
        ' removed and only the third is passed on.
        For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch"), FileIO.SearchOption.SearchAllSubDirectories, "Touch*.bfpdat")
            IO.File.Delete(Datei)
        Next
        For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch"), FileIO.SearchOption.SearchAllSubDirectories, "*Touch*.bfpdat")
            IO.File.Delete(Datei)
        Next
        For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch"), FileIO.SearchOption.SearchAllSubDirectories, "*.png")
            IO.File.Delete(Datei)
        Next
        For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch"), FileIO.SearchOption.SearchAllSubDirectories, "Tisch*.*")
            IO.File.Delete(Datei)
        Next
        For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch"), FileIO.SearchOption.SearchAllSubDirectories, "PDATisch*.*")
            IO.File.Delete(Datei)
        Next

        ' The filtered Touch folder is copied into the data directory's Touch folder. This copy
        ' must come after the deletions above, or the removed files would be copied too.
        DirectoryCopy(IO.Path.Combine(ZielOrdner, "Touch"), IO.Path.Combine(FlexX_Datenverzeichnis, "Touch"), True)
        ' GetFiles throws when a folder is missing. A missing folder skips the remaining steps
        ' for that folder only.
        Try
            For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_1"), FileIO.SearchOption.SearchAllSubDirectories, "Touch*.bfpdat")
                IO.File.Delete(Datei)
            Next
            For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_1"), FileIO.SearchOption.SearchAllSubDirectories, "*Touch*.bfpdat")
                IO.File.Delete(Datei)
            Next
            For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_1"), FileIO.SearchOption.SearchAllSubDirectories, "*.png")
                IO.File.Delete(Datei)
            Next
            For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_1"), FileIO.SearchOption.SearchAllSubDirectories, "Tisch*.*")
                IO.File.Delete(Datei)
            Next
            For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_1"), FileIO.SearchOption.SearchAllSubDirectories, "PDATisch*.*")
                IO.File.Delete(Datei)
            Next
            DirectoryCopy(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_1"), IO.Path.Combine(FlexX_Datenverzeichnis, "Touch_Alternativ_1"), True)
        Catch
            'Die Ordner gibt es nicht-Damit ist es nur eine Demoinstallation.
        End Try
        ' This block is independent of the one above, so a missing Touch_Alternativ_1 does not
        ' stop the restore of Touch_Alternativ_2.
        Try
            For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_2"), FileIO.SearchOption.SearchAllSubDirectories, "Touch*.bfpdat")
                IO.File.Delete(Datei)
            Next
            For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_2"), FileIO.SearchOption.SearchAllSubDirectories, "*Touch*.bfpdat")
                IO.File.Delete(Datei)
            Next
            For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_2"), FileIO.SearchOption.SearchAllSubDirectories, "*.png")
                IO.File.Delete(Datei)
            Next
            For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_2"), FileIO.SearchOption.SearchAllSubDirectories, "Tisch*.*")
                IO.File.Delete(Datei)
            Next
            For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_2"), FileIO.SearchOption.SearchAllSubDirectories, "PDATisch*.*")
                IO.File.Delete(Datei)
            Next
            DirectoryCopy(IO.Path.Combine(ZielOrdner, "Touch_Alternativ_2"), IO.Path.Combine(FlexX_Datenverzeichnis, "Touch_Alternativ_2"), True)

        Catch
            'Die Ordner gibt es nicht-Damit ist es nur eine Demoinstallation.
        End Try
        ' The temporary extraction is removed before the restart prompt is shown.
        If IO.Directory.Exists(ZielOrdner) Then IO.Directory.Delete(ZielOrdner, True)
        MessageboxSelf("Datenwiederherstellung abgeschlossen. Starten Sie die Anwendung bitte neu.", "Neustart erforderlich",
                                   MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' After Close, Application.Restart launches a new instance, and the End after it stops
        ' this process at once.
        Me.Close()
        Application.Restart()
        End
    End Sub
    ''' <summary>
    ''' Deletes TouchEbene1 to TouchEbene200 of the active touch layout and rebuilds demo buttons. A
    ''' wrong code does nothing except the settings and cursor reset at the end, and it shows no
    ''' message.
    ''' </summary>
    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        Dim sicher As DialogResult = MessageboxSelf("Möchten Sie die FlexX Tasten wirklich unwiderruflich löschen?", "FlexX Tasten löschen",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If sicher = Windows.Forms.DialogResult.No Then Exit Sub

        Dim Code As String = InputboxSelf("Geben Sie als Sicherheitsbestätigung den Code '124578' ein!", "Sicherheitsabfrage FlexX Tasten löschen", "", False)
        If Code = "124578" Then
            'Alle FlexX Tasten löschen
            For ebene = 1 To 200
                ' The path is data directory + "Touch" + the TouchLayout setting, joined by plain
                ' concatenation, so the data directory must end with a separator. Example: for
                ' ebene 5 the file removed is TouchEbene5.bfpdat inside that layout folder.
                If IO.File.Exists(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbene" & ebene.ToString & ".bfpdat") Then IO.File.Delete(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbene" & ebene.ToString & ".bfpdat")
                ' Levels 1 to 3 are refilled with demo buttons and saved right after their file is
                ' removed.
                If ebene < 4 Then
                    ErstelleDemoTouchTasten(ebene)
                    SpeichereTouchscreenTasten(ebene)
                End If
            Next
            ' Level 1 is created and saved once more after the loop. The level definitions are
            ' then loaded, replaced by demo levels and saved.
            ErstelleDemoTouchTasten(1)
            SpeichereTouchscreenTasten(1)
            LadeTouchscreenEbenen()
            ErstelleDemoTouchEbenen()
            SpeichereTouchscreenEbenen()
            'Löschen der Datei TouchEbenenMain.bfpdat
            If IO.File.Exists(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbenenMain.bfpdat") Then IO.File.Delete(FlexX_Datenverzeichnis & "Touch" & My.Settings.TouchLayout & "\TouchEbenenMain.bfpdat")

            ' TouchEbenenMain.bfpdat is deleted after the demo levels are saved, and
            ' SchreibeFunktionenAufEbene28 runs last among the rebuild steps.
            SchreibeFunktionenAufEbene28()
            ErrorLog("Manuelles löschen aller Touchtasten", False)
            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "FlexX Tasten Kasse gelöscht", "", 0)
            MessageboxSelf("Die Daten wurden gelöscht.", "Löschen erforlgreich", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' nichtbeendet is reset and saved whether or not the code matched.
        My.Settings.nichtbeendet = False
        My.Settings.Save()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateToolStripMenuItem.Click
        ' The update dialog opens without hiding the backoffice, and its start is logged to the
        ' change protocol before it shows.
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Update über Menü Hilfe gestartet", "", 0)
        frm_update.ShowDialog()
    End Sub

    Private Sub OnlineHandbuchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineHandbuchToolStripMenuItem.Click
        ' Opens the online manual address with the system's default handler via Process.Start.
        Diagnostics.Process.Start("https://www.kassen-handbuch.example/handbuch.asp?handbuch=bfp")
    End Sub

    Private Sub KundenumsatzauswertungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KundenumsatzauswertungToolStripMenuItem.Click
        Me.Visible = False
        frm_GastAuswertung.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub ToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem15.Click
        Me.Visible = False
        frm_Artikelimport.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EFSTAKonfigurierenab2016VerfügbarToolStripMenuItem.Click
        Me.Visible = False
        frm_EFSTAKonfig.ShowDialog()
        Me.Visible = True
    End Sub

    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        Dim sicher As DialogResult = MessageboxSelf("Möchten Sie alle Artikel wirklich unwiderruflich löschen?", "Artikel löschen",
                                  MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If sicher = Windows.Forms.DialogResult.No Then Exit Sub

        Dim Code As String = InputboxSelf("Geben Sie als Sicherheitsbestätigung den Code '124578' ein!", "Sicherheitsabfrage Artikel löschen", "", False)
        ' Only an exact code match deletes all articles and reloads the article data; any other
        ' input shows a cancellation message.
        If Code = "124578" Then
            LoescheAlleArtikelAusDatenbank()
            LadeArtikelDatenbank(0, "")
            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Alle Artikel gelöscht", "", 0)
            ErrorLog("Manuelles löschen aller Artikel", False)
            MessageboxSelf("Alle Artikel wurden gelöscht!", "erfolgreich", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageboxSelf("Abgebrochen", "abgebrochen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click
        Dim sicher As DialogResult = MessageboxSelf("Möchten Sie die PDA FlexX Tasten wirklich unwiderruflich löschen?", "PDA FlexX Tasten löschen",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If sicher = Windows.Forms.DialogResult.No Then Exit Sub

        Dim Code As String = InputboxSelf("Geben Sie als Sicherheitsbestätigung den Code '124578' ein!", "Sicherheitsabfrage PDA FlexX Tasten löschen", "", False)
        If Code = "124578" Then
            'Alle PDA-FlexX Tasten löschen
            For Each Datei In My.Computer.FileSystem.GetFiles(IO.Path.Combine(FlexX_Datenverzeichnis, "Touch" & My.Settings.TouchLayout),
                                                              FileIO.SearchOption.SearchAllSubDirectories, "PDATouch*.bfpdat")
                IO.File.Delete(Datei)
            Next
            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "FlexX PDA Tasten gelöscht", "", 0)
            ErrorLog("Manuelles löschen aller PDA Touchtasten", False)
            MessageboxSelf("Die Daten wurden gelöscht. Starten Sie die Anwendung bitte neu.", "Neustart erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Settings are saved before the End below, because End stops the process without the
        ' normal shutdown. End runs only when the code matched, after the restart message.
        My.Settings.nichtbeendet = False
        My.Settings.Save()
        Me.Cursor = Cursors.Default
        If Code = "124578" Then End
    End Sub

    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        Dim sicher As DialogResult = MessageboxSelf("Möchten Sie die Lagerstände aller Artikel wirklich unwiderruflich löschen?", "Lagerstände löschen",
                                  MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If sicher = Windows.Forms.DialogResult.No Then Exit Sub

        Dim Code As String = InputboxSelf("Geben Sie als Sicherheitsbestätigung den Code '124578' ein!", "Sicherheitsabfrage Lagerstände löschen", "", False)
        If Code = "124578" Then
            ' Opens artikel.bfp with its own connection. conn.Open sits outside the Try, so a
            ' failure to open propagates before any command is created.
            Dim conn As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "artikel.bfp; Jet OLEDB:Database Password=;")
            conn.Open()
            ' Sets Lager1, Lager2 and Lager3 to 0 on every row of Artikel, because the UPDATE has
            ' no WHERE clause.
            Dim sql As String = "Update Artikel Set Lager1=0, Lager2=0, Lager3=0;"
            Dim command As New OleDb.OleDbCommand(sql, conn)
            Try
                command.ExecuteNonQuery()
            Finally
                command.Dispose()
                conn.Close()
            End Try
            ' The article data is reloaded after the update. This handler writes only to the error
            ' log, not to the change protocol.
            LadeArtikelDatenbank(0, "")
            ErrorLog("Manuelles löschen aller Lagerstände", False)
            MessageboxSelf("Die Lagerstände wurden gelöscht.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
