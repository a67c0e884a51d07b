' Implements the back-office menu and button handlers: a data backup to a ZIP archive, full resets
' of bookings and customer data, and launchers that open the other setup dialogs modally. The
' backup runs in a fixed order. It exports signature-device data when enabled, copies filtered
' files from the data directory into a temp staging folder, measures that folder through the
' shared SpeicherMenge value, compresses it into the chosen folder and then stores the chosen path
' and time in My.Settings. The reset handlers are gated by confirmation dialogs and typed codes,
' archive or delete .bfp files in FlexX_Datenverzeichnis, and log through
' SchreibeAenderungsProtokollEintrag, ErrorLog and AdminLog. With Option Compare Text, string
' comparisons in this file ignore case.
Option Compare Text
Imports System.IO
Imports System.IO.Compression
Partial Public Class frm_backoffice
    Inherits System.Windows.Forms.Form

    Public Sub DatensicherungDurchführenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DatensicherungDurchführenToolStripMenuItem.Click

        ' These four calls run before the folder dialog opens, so they happen even when the user
        ' cancels the backup.
        SchreibeOrdnerMarkierungsDatei(Path.Combine(FlexX_Datenverzeichnis, "Tische"))
        SchreibeOrdnerMarkierungsDatei(Path.Combine(FlexX_Datenverzeichnis, "Temp"))
        SchreibeOrdnerMarkierungsDatei(Path.Combine(FlexX_Datenverzeichnis, "PDF"))
        SchreibeOrdnerMarkierungsDatei(Path.Combine(FlexX_Datenverzeichnis, "Produktfotos"))

        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' The last used target folder is preselected; it is written back to the settings after a
        ' backup attempt.
        FolderBrowserDialog1.SelectedPath = My.Settings.DatensicherungsPfad
        'vorschlag
        Dim FreierSpeicher As Long
        ' Everything below up to the settings update runs only when the user confirms a folder;
        ' the UI restore at the end also runs on cancel.
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
            ' The Double result is converted to Integer for Left, which centres the panel
            ' horizontally, e.g. form 1024 and panel 400 give 312.
            Panel_Sicherung.Left = (Me.Width - Panel_Sicherung.Width) / 2
            Panel_Sicherung.Visible = True
            Panel_Sicherung.BringToFront()
            ' Both settings must be True; the export is shown as step 2 of the progress bar before
            ' the file copy begins.
            If My.Settings.EFSTA_active And My.Settings.TSEDatenSichern Then
                lbl_Sicherungstext.Text = "Exportiere EFR-Daten ..."
                ProgressBar_Sicherung.Value = 2
                Application.DoEvents()
                ' An EFSTA_Land of 0 selects EFSTABackupV2; any other value selects
                ' EfstaDEPExportD. Both write into the data directory, so their output is picked
                ' up by the copy below.
                If My.Settings.EFSTA_Land = 0 Then

                    EFSTABackupV2(FlexX_Datenverzeichnis)
                Else
                    EfstaDEPExportD(FlexX_Datenverzeichnis)
                End If

            End If

            lbl_Sicherungstext.Text = "Überprüfe freien Speicherplatz ..."
            ProgressBar_Sicherung.Value = 5
            Warte(1)
            ' Free space is only read for drive-letter paths such as "D:\Sicherung", where
            ' DriveInfo gets "D". For other paths, such as UNC shares, FreierSpeicher stays 0, so
            ' the low-space notice below appears whenever anything was staged.
            If Mid(FolderBrowserDialog1.SelectedPath, 2, 1) = ":" Then
                Dim lzDrive As New DriveInfo(Mid(FolderBrowserDialog1.SelectedPath, 1, 1))
                FreierSpeicher = lzDrive.AvailableFreeSpace 'in Byte
            End If
            ' The staging folder under the user temp path is emptied first so files from an
            ' earlier run are not zipped again. Deletion errors, including a missing folder, are
            ' ignored, so any file that survives the delete ends up in the archive.
            Dim TmpRootPath As String = Path.Combine(System.IO.Path.GetTempPath, "FlexXSicherung")
            Try
                Directory.Delete(TmpRootPath, True)
            Catch ex As Exception

            End Try


            If Not Directory.Exists(TmpRootPath) Then Directory.CreateDirectory(TmpRootPath)

            Try
            Dim Pfad As String()
            ' All files below the data directory are listed recursively before filtering; an
            ' exception here or in the copy loop lands in the outer Catch.
            Pfad = Directory.GetFiles(My.Settings.FlexX_Datenverzeichnis, "*.*", SearchOption.AllDirectories)
            Dim Eintrag2 As String = ""
            Dim Eintrag3 As String = ""
            Dim Eintrag4 As String = ""
            Dim Unterordner As String = ""
            For Each Eintrag As String In Pfad
                Eintrag2 = Eintrag
                ' Strips the data directory prefix by length to get the path relative to it. For
                ' example, with "C:\FlexX\" (9 chars), the file "C:\FlexX\Tische\T1.bfp" (22
                ' chars) becomes "Tische\T1.bfp".
                Eintrag3 = Strings.Right(Eintrag2, Len(Eintrag2) - Len(FlexX_Datenverzeichnis))
                ' A file is skipped when its full path contains any of these fragments anywhere,
                ' case-insensitive. "\Hand" matches any folder or file name starting with Hand,
                ' and ".exe" also excludes a name such as "Kasse.exe.config".
                If InStr(Eintrag2, "\Download\", CompareMethod.Text) = 0 And InStr(Eintrag2, "\Hand", CompareMethod.Text) = 0 And InStr(Eintrag2, "\PDF\", CompareMethod.Text) = 0 And InStr(Eintrag2, "\Mobile\", CompareMethod.Text) = 0 And InStr(Eintrag2, "\Temp\", CompareMethod.Text) = 0 And InStr(Eintrag2, ".exe", CompareMethod.Text) = 0 And InStr(Eintrag2, ".ico", CompareMethod.Text) = 0 And InStr(Eintrag2, ".tmp", CompareMethod.Text) = 0 And InStr(Eintrag2, ".dll", CompareMethod.Text) = 0 Then
                    Eintrag4 = System.IO.Path.GetFileName(Eintrag3)
                    ' Cuts the file name off the relative path to get the subfolder, e.g.
                    ' "Tische\T1.bfp" minus "T1.bfp" gives "Tische\". The subfolder is created in
                    ' the staging tree before the copy.
                    Unterordner = Strings.Left(Eintrag3, Len(Eintrag3) - Len(Eintrag4))
                    If Not Directory.Exists(Path.Combine(TmpRootPath, Unterordner)) Then Directory.CreateDirectory(Path.Combine(TmpRootPath, Unterordner))
                    FileCopy(Eintrag2, Path.Combine(TmpRootPath, Eintrag3))

                End If
            Next
            ' SpeicherMenge is shared state, so it is zeroed before GetSize measures the staging
            ' folder. The checks below treat it as bytes.
            SpeicherMenge = 0
            GetSize(TmpRootPath)

            ' Converts bytes to MB; the size notice is informational only. For example,
            ' 367,001,600 bytes is 350 MB and exceeds 300.
            If (SpeicherMenge / 1024 / 1024) > 300 Then
#Disable Warning BC42016 ' Conversion from "Double" to "String".
                MessageboxSelf("Der TorleVia FlexX Ordner ist ungewöhnlich groß (" & FormatNumber(SpeicherMenge / 1024 / 1024, 2) & " MB)!" & vbCrLf & vbCrLf & "Sie sollten den Inhalt überprüfen und unnötige Dateien daraus entfernen. Machen Sie keinesfalls Datensicherungen IN diesen Ordner.", "Hinweis auf große Datenmenge", MessageBoxButtons.OK, MessageBoxIcon.Information)
#Enable Warning BC42016 ' Conversion from "Double" to "String".
            End If


            If SpeicherMenge > FreierSpeicher Then
#Disable Warning BC42016 ' Conversion from "Double" to "String".
                ' The estimate shown halves the staged size, assuming about 2:1 compression, e.g.
                ' 200 MB staged is reported as about 100 MB. The backup still proceeds afterwards.
                MessageboxSelf("Auf dem Zieldatenträger befindet sich womöglich zu wenig Platz für die Datensicherung (ca." & FormatNumber(SpeicherMenge / 1024 / 1024 / 2, 2) & " MB komprimierte Daten)!" & vbCrLf & "Es wird dennoch versucht die Datensicherung durchzuführen.", "Wenig Speicher", MessageBoxButtons.OK, MessageBoxIcon.Information)
#Enable Warning BC42016 ' Conversion from "Double" to "String".
                lbl_Sicherungstext.Text += vbCrLf & "womöglich zu wenig Platz auf Zieldatenträger ..."
                ProgressBar_Sicherung.Value = 10
                Warte(0.1)
            End If
            ' The archive name uses the machine name and the current short date, with "/" replaced
            ' by "-" so the date is valid in a file name. A second backup on the same day produces
            ' the same name.
            Dim ZielDateiname = "FlexX_Sicherung_" & Environment.MachineName & "_" & Now.ToShortDateString.Replace("/", "-") & ".zip"
#Disable Warning BC42016 ' Conversion from "Double" to "String".
            lbl_Sicherungstext.Text += vbCrLf & "Sicherung von " & FormatNumber(SpeicherMenge / 1024 / 1024, 2) & " MB wird durchgeführt ..."
#Enable Warning BC42016 ' Conversion from "Double" to "String".
            ProgressBar_Sicherung.Value = 10
            Application.DoEvents()

            ' Deletes an existing archive with the same name first, so a same-day backup replaces
            ' the earlier one instead of failing in CreateFromDirectory.
            If File.Exists(Path.Combine(FolderBrowserDialog1.SelectedPath, ZielDateiname)) Then File.Delete(Path.Combine(FolderBrowserDialog1.SelectedPath, ZielDateiname))
            Try
                ' Passing False for includeBaseDirectory stores entries relative to the staging
                ' folder, e.g. "Tische\T1.bfp". Entry names are encoded with code page 850.
                ZipFile.CreateFromDirectory(TmpRootPath, Path.Combine(FolderBrowserDialog1.SelectedPath, ZielDateiname), CompressionLevel.Optimal, False, System.Text.Encoding.GetEncoding(850))
                lbl_Sicherungstext.Text += vbCrLf & "Datensicherung abgeschlossen!"
                ProgressBar_Sicherung.Value = 100
                ' The change log records the archive name only after the ZIP was written
                ' successfully.
                SchreibeAenderungsProtokollEintrag(0, 0, 0, 0, "Datensicherung " & ZielDateiname, "", 0)
                Warte(2)
            Catch ex As Exception
                MessageboxSelf("Es ist ein Problem bei der Datensicherung aufgetreten:" & vbCrLf & vbCrLf & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
            Catch ex As Exception
                MessageboxSelf("Es ist ein Problem bei der Datensicherung aufgetreten:" & vbCrLf & vbCrLf & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try

            ' This is reached whether or not the archive was written, because both Catch blocks
            ' only show a message. The folder and time are stored even after a failed attempt.
            My.Settings.DatensicherungsPfad = FolderBrowserDialog1.SelectedPath
            My.Settings.LetzteDatensicherung = Now
        End If

        ' This restores the cursor and form state on both the cancel and the completed path.
        Me.Cursor = Cursors.Default
        Panel_Sicherung.Visible = False
        Me.Enabled = True
    End Sub
    Private Sub DatenImportUndExportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        frm_importexport.ShowDialog()
    End Sub
    ''' <summary>
    ''' The back office stays hidden while the modal dialog is open and reappears when it closes.
    ''' The other launchers below use the same pattern.
    ''' </summary>
    Private Sub btn_Preisebenen_Click(sender As System.Object, e As System.EventArgs) Handles btn_Preisebenen.Click
        Me.Visible = False
        frm_Preisebenen.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub ImportExportToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        frm_importexport.ShowDialog()
    End Sub
    Private Sub btn_Zahlarte_Click(sender As System.Object, e As System.EventArgs) Handles btn_Zahlarten.Click
        Me.Visible = False
        frm_Zahlungsarten.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub btn_Tagesabschluss_Click(sender As System.Object, e As System.EventArgs) Handles btn_Tagesabschluss.Click
        Me.Visible = False
' TagabNeustart is cleared before each showing. If frm_tagesabschluss sets it to True, the jump
' reopens the dialog until a pass ends without that flag.
TAGABSCHLUSS_NEU: TagabNeustart = 0
        frm_tagesabschluss.ShowDialog()
        If TagabNeustart = True Then GoTo TAGABSCHLUSS_NEU
        Me.Visible = True

    End Sub
    Private Sub btn_System_Click(sender As System.Object, e As System.EventArgs) Handles btn_System.Click
        Me.Visible = False
        ' The setup dialog is given a fixed 1024×768 size before it is shown.
        frm_SystemSetup.Width = 1024
        frm_SystemSetup.Height = 768
        frm_SystemSetup.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub btn_benutzer_Click(sender As System.Object, e As System.EventArgs) Handles btn_benutzer.Click
        Me.Visible = False
        frm_BenutzerSetup.Width = 1024
        frm_BenutzerSetup.Height = 768
        frm_BenutzerSetup.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub btn_Tische_Click(sender As System.Object, e As System.EventArgs) Handles btn_Tische.Click
        Me.Visible = False

        frm_TischSetup.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub btn_grafischerTischplan_Click(sender As System.Object, e As System.EventArgs) Handles btn_grafischerTischplan.Click
        Me.Visible = False

        ' Clears AktiverPlanInBearbeitung before the plan editor opens.
        AktiverPlanInBearbeitung = 0

        frm_GrafischerTischplan.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub btn_PDAKonfig_Click(sender As System.Object, e As System.EventArgs) Handles btn_PDATischplan.Click
        ' The PDA table plan dialog is refused while frm_PDAUeberwachung is visible, i.e. when
        ' running as the PDA sync instance.
        If frm_PDAUeberwachung.Visible Then
            MessageboxSelf("Dieser Dialog kann nur direkt aus einer Kasseninstanz aufgerufen werden - nicht bei laufendem PDA-Sync Programm!", "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End If

        Me.Visible = False
        frm_PDAGrafischerTischplan.ShowDialog()
        Me.Visible = True

    End Sub
    Private Sub btn_TouchscreentastenPDA_Click(sender As System.Object, e As System.EventArgs) Handles btn_TouchscreentastenPDA.Click
        Me.Visible = False
        frm_PDAFlexXTasten.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub btn_Druckerkonfiguration_Click(sender As System.Object, e As System.EventArgs) Handles btn_Druckerkonfiguration.Click
        Me.Visible = False
        frm_drucker.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub btn_Rechnungslayout_Click(sender As System.Object, e As System.EventArgs) Handles btn_Rechnungslayout.Click
        Me.Visible = False
        frm_Rechnungslayout.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub DatenImportUndExportToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles DatenImportUndExportToolStripMenuItem.Click
        Me.Visible = False
        frm_importexport.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub btn_Kundendaten_Click(sender As System.Object, e As System.EventArgs) Handles btn_Kundendaten.Click
        Me.Visible = False
        ' Clears GlobalKundennummer before frm_gast opens.
        GlobalKundennummer = ""
        frm_gast.ShowDialog()
        Me.Visible = True
    End Sub
    ''' <summary>
    ''' Resets all bookings after four gates. These are: no customer balance may be non-zero, the
    ''' sync window must not be found, the user must confirm, and the typed code must match. An
    ''' active EFSTA setting adds an admin code check. Six booking files are then archived and
    ''' deleted, logs, table files and PDFs are cleared, table records are reset, and the
    ''' application terminates.
    ''' </summary>
    Private Sub BuchungenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BuchungenToolStripMenuItem.Click
        Dim Antwort As Long
        Dim Resultat As DialogResult
        Dim Antwortstring As String

        ' The customer list is loaded with a filter on non-zero balances. Any remaining entry with
        ' a balance other than 0 aborts the reset before anything is changed.
        LadeKundenDatenbank("", "WHERE Kontostand <> 0", "")
        For i = 1 To MaxKundenAnzahl
            If KundenListe(i).Kontostand <> 0 Then
                MessageboxSelf("Bei einigen Kundenkarten sind noch Guthaben oder Verbindlichkeiten offen." & vbCrLf & "Ein Buchungsreset kann aus Sicherheitsgründen nur bei 0-Kundenkontoständen durchgeführt werden. Ändern Sie die Kunden-Kontostände über die Kundenverwaltung.", "Kundenguthaben vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next
        Dim ZeichenA As String = Nothing
        Dim ZeichenB As String = "TorleVia FlexX PRO TCP Überwachung für Mobile Geräte"
        ' With a null class name, FindWindow matches by window title alone; a non-zero handle
        ' means a window with exactly this title is open.
        Antwort = FindWindow(ZeichenA, ZeichenB)
        If Antwort <> 0 Then
            MessageboxSelf("TorleVia FlexX PRO PDA Sync läuft im Hintergrund. Bitte zuerst beenden!", "Sync läuft", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub

        End If
        Resultat = MessageboxSelf("Möchten Sie alle bisher gebuchten Daten wirklich unwiderruflich löschen und die Kasse 'scharf' schalten?" & vbCrLf & vbCrLf & "Es werden folgende Daten gelöscht:" & vbCrLf & "- Umsätze" & vbCrLf & "- Änderungsprotokoll" & vbCrLf & "- Kassenbuch" & vbCrLf & "- Zeiterfassung" & vbCrLf & "- Lagerzugänge" & vbCrLf & "- Ferndisplaydaten" & vbCrLf & "- Offene Tische" & vbCrLf & "- TSE wird deaktiviert", "Buchungsdaten löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If Resultat = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        If My.Settings.EFSTA_active Then
            ' Answering No here cancels; Yes only leads on to the admin code prompt, and a
            ' non-matching entry also cancels.
            Resultat = MessageboxSelf("#####Sie haben eine technische Sicherheitseinrichtung aktiviert und bereits Rechnungen digital signiert! #####" & vbCrLf & vbCrLf & "Einen Reset bei aktiver technischen Sicherheitseinrichtung kann nur ein torlevia.at Software Techniker durchführen!", "Buchungsdaten löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
            If Resultat = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Antwortstring = InputboxSelf("Geben Sie den Admin-Code ein!", "Zugang nur für torlevia.at Software Techniker!", "", False)
            If Antwortstring <> "**********" Then Exit Sub


        End If

        ' The reset only proceeds when the typed text equals the code shown in the prompt; any
        ' other input ends the handler silently.
        Antwortstring = InputboxSelf("Geben Sie als Sicherheitsbestätigung den Code '124578' ein!", "Sicherheitsabfrage alle Buchungen löschen", "", False)
        If Antwortstring = "124578" Then
            Dim Uebergabe = ""
            Uebergabe += Programmseriennummer.Seriennummer & vbCrLf
            Uebergabe += Programmseriennummer.AnzahlVerbleibenderTage.ToString & " Tage Restlaufzeit" & vbCrLf
            Uebergabe += "EFSTA Infos vor dem Reset: " & My.Settings.EFSTA_Kassennummer & "/" & EFSTA_STATE_SC & "/" & EFSTA_STATE_version & vbCrLf
            Uebergabe += RTFTexteFuerRechnungen(0) & vbCrLf
            Uebergabe += RTFTexteFuerRechnungen(1) & vbCrLf
            Uebergabe += "Backoffice > Manueller Reset aller Buchungen" & vbCrLf
            Uebergabe += "User: " & Bediener(BedienerIndex).Name & vbCrLf
            ' AdminLog receives the serial number, remaining licence days, EFSTA state before the
            ' reset, both RTF invoice texts and the operator name before any data is touched.
            AdminLog(Uebergabe)
            Me.Cursor = Cursors.WaitCursor
            ' All six copies run before any delete, so if a source file is missing, File.Copy
            ' throws out of the handler while every original is still in place. Copies overwrite
            ' existing targets, so a second reset on the same day replaces that day's archived
            ' copies.
            File.Copy(Path.Combine(FlexX_Datenverzeichnis, "Protokoll.bfp"), Path.Combine(FlexX_Datenverzeichnis, "Protokoll_bis_" & Now.ToString("dd.MM.yyy") & "_reset.bfp"), True)
            File.Copy(Path.Combine(FlexX_Datenverzeichnis, "Umsaetze.bfp"), Path.Combine(FlexX_Datenverzeichnis, "Umsaetze_bis_" & Now.ToString("dd.MM.yyy") & "_reset.bfp"), True)
            File.Copy(Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp"), Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay_bis_" & Now.ToString("dd.MM.yyy") & "_reset.bfp"), True)
            File.Copy(Path.Combine(FlexX_Datenverzeichnis, "Zeiterfassung.bfp"), Path.Combine(FlexX_Datenverzeichnis, "Zeiterfassung_bis_" & Now.ToString("dd.MM.yyy") & "_reset.bfp"), True)
            File.Copy(Path.Combine(FlexX_Datenverzeichnis, "Lagerzugang.bfp"), Path.Combine(FlexX_Datenverzeichnis, "Lagerzugang_bis_" & Now.ToString("dd.MM.yyy") & "_reset.bfp"), True)
            File.Copy(Path.Combine(FlexX_Datenverzeichnis, "Kassenbuch.bfp"), Path.Combine(FlexX_Datenverzeichnis, "Kassenbuch_bis_" & Now.ToString("dd.MM.yyy") & "_reset.bfp"), True)
            File.Delete(Path.Combine(FlexX_Datenverzeichnis, "Protokoll.bfp"))
            File.Delete(Path.Combine(FlexX_Datenverzeichnis, "Umsaetze.bfp"))
            File.Delete(Path.Combine(FlexX_Datenverzeichnis, "Ferndisplay.bfp"))
            File.Delete(Path.Combine(FlexX_Datenverzeichnis, "Zeiterfassung.bfp"))
            File.Delete(Path.Combine(FlexX_Datenverzeichnis, "Lagerzugang.bfp"))
            File.Delete(Path.Combine(FlexX_Datenverzeichnis, "Kassenbuch.bfp"))
            ' Turns the EFSTA setting off, as announced in the confirmation text. It is persisted
            ' by the explicit Save further down.
            My.Settings.EFSTA_active = False

            ' Only files are deleted, recursively; the ZVT_Logs and Tische subfolders themselves
            ' remain.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(Path.Combine(FlexX_Datenverzeichnis, "ZVT_Logs"), Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                File.Delete(foundFile)
            Next

            For Each foundFile As String In My.Computer.FileSystem.GetFiles(Path.Combine(FlexX_Datenverzeichnis, "Tische"), Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                File.Delete(foundFile)
            Next

            ' The table records are loaded, reset in memory for indices 1 to MaxTischAnzahlEver,
            ' and written back as one range below. Both timestamps are set to the current time.
            LadeTischDatenbank(0)
            For i = 1 To MaxTischAnzahlEver
                Tischliste(i).belegt = False
                Tischliste(i).Buchungs_ID = ""
                Tischliste(i).Ausgabenummer = 0
                Tischliste(i).BedienerIndex = 0
                Tischliste(i).BedienerName = ""
                Tischliste(i).Erstellungsdatum = Now
                Tischliste(i).Gesperrt = False
                Tischliste(i).GesperrtDurch = ""
                Tischliste(i).Kundenname = ""
                Tischliste(i).Kundennummer = ""
                Tischliste(i).LetzteAenderung = Now
                Tischliste(i).MultiTisch = False
                Tischliste(i).Summe = 0
            Next
            For Each Datei In Directory.GetFiles(Path.Combine(FlexX_Datenverzeichnis, "PDF"))
                File.Delete(Datei)
            Next

            SchreibeTischDatenbankRange(1, MaxTischAnzahlEver, "", TempTischStruct)


            ' The settings are saved explicitly because End below terminates the process at once,
            ' without the normal shutdown path.
            My.Settings.TagesEnde = "00:01"
            My.Settings.nichtbeendet = False
            My.Settings.Save()
            Me.Cursor = Cursors.Default

            ErrorLog("Manueller Reset aller Buchungen", False)
            MessageboxSelf("Die Daten wurden gelöscht. Starten Sie die Anwendung bitte neu.", "Neustart erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End
        End If
    End Sub
    ''' <summary>
    ''' Deletes the customer database after a Yes answer and the typed confirmation code, then
    ''' recreates an empty one and reloads it so the in-memory list matches.
    ''' </summary>
    Private Sub KundenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles KundenToolStripMenuItem.Click
        Dim Resultat As DialogResult
        Dim Antwortstring As String
        Resultat = MessageboxSelf("Möchten Sie die Kundendaten wirklich unwiderruflich löschen?", "Kundendaten löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        If Resultat = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Antwortstring = InputboxSelf("Geben Sie als Sicherheitsbestätigung den Code '124578' ein!", "Sicherheitsabfrage Kundendaten löschen", "", False)
        If Antwortstring = "124578" Then

            File.Delete(Path.Combine(FlexX_Datenverzeichnis, "Gast.bfp"))
            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Kundendaten gelöscht", "", 0)
        Else
            Exit Sub
        End If

        Dim KundenDatenbankPfad = Path.Combine(FlexX_Datenverzeichnis, "Gast.bfp")

        ' Right after the delete the file is normally absent, so an empty "Gast" database is
        ' created with the KundenInfo layout before reloading.
        If Not File.Exists(KundenDatenbankPfad) Then
            ErstelleDatenbank(KundenDatenbankPfad, "", KundenInfo, "Gast")
            Application.DoEvents()
        End If

        LadeKundenDatenbank("", "", "")
        ErrorLog("Manuelles löschen aller Kundendaten", False)
        MessageboxSelf("Die Kundendaten wurden gelöscht.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    Private Sub btn_aenderungsprotokoll_Click(sender As System.Object, e As System.EventArgs) Handles btn_aenderungsprotokoll.Click
        Me.Visible = False
        frm_Aenderungsprotokoll.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub btn_ErweiterteBelegsuche_Click(sender As System.Object, e As System.EventArgs) Handles btn_ErweiterteBelegsuche.Click
        Me.Visible = False
        frm_belegsuche.ShowDialog()
        Me.Visible = True
    End Sub
    Private Sub btn_aktualisieren_Click(sender As System.Object, e As System.EventArgs)
        ' Re-checks the dongle, updates DemoModus with the result and refreshes the licence
        ' display.
        DemoModus = PruefeDongle()
        ZeigeLizenzStatus()


    End Sub
    Private Sub DatenträgerbereitstellungNachGDPduUnd131BAOToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DatenträgerbereitstellungNachGDPduUnd131BAOToolStripMenuItem.Click
        Me.Visible = False
        frm_Finanzexport.ShowDialog()

        Me.Visible = True
    End Sub
    Private Sub TagesbeginnTagesendeÄndernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TagesbeginnTagesendeÄndernToolStripMenuItem.Click
        FRM_BuchungsTagBeginnt.ShowDialog()
        ' Logs the current TagesEnde setting after the dialog closes, whether or not it was
        ' changed.
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Tagesende Zeit auf " & My.Settings.TagesEnde & " gesetzt", "", 0)
        ErrorLog("Tagesende Zeit auf " & My.Settings.TagesEnde & " gesetzt", False)
    End Sub

    Private Sub BedienerberichtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BedienerberichtToolStripMenuItem.Click
        Me.Visible = False
        frm_bedienerabrechnung.ShowDialog()
        Me.Visible = True
    End Sub
End Class
