' Imports a folder of exported back-office data into the local data directory, and adds four menu
' handlers that open configuration dialogs. The import asks for a folder and checks that it holds
' the main table-plan export. It then walks the folder's files: database files are copied across,
' and each known text export is parsed into a shared in-memory array. That array is then written
' out through Serialize or a save routine. After the loop the copied article database gets its
' schema adjusted, article groups are written into it, and tables and payment types are reloaded,
' changed and saved. Option Compare Text makes every = comparison of strings here
' case-insensitive, while Contains, StartsWith and Replace stay case-sensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Imports System.Data.Common
Imports Microsoft.SqlServer.Server

Partial Public Class frm_backoffice
    Inherits System.Windows.Forms.Form

    Private Sub BFImportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BFImportToolStripMenuItem.Click
        ' The desktop becomes the root of the folder tree, so the user can only pick folders below
        ' it.
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop

        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' The main table-plan export works as a marker file: a folder without it is rejected
            ' before anything is copied or overwritten.
            If Not File.Exists(Path.Combine(FolderBrowserDialog1.SelectedPath, "TischplanMain.exp")) Then
                MsgBox("Das ist kein TorleVia FlexX Export Ordner!")
                Exit Sub
            End If

            ' The form is disabled so the user cannot start other actions while shared arrays and
            ' files are rewritten; the outer Finally re-enables it even when the import throws.
            Me.Enabled = False
            Try

            ' Only the top level of the chosen folder is read, and the order of the returned files
            ' is not fixed. No branch below depends on another file having been handled first.
            Dim Alledateien As String() = System.IO.Directory.GetFiles(FolderBrowserDialog1.SelectedPath)
            For Each datei In Alledateien
                Dim FileName As String = System.IO.Path.GetFileName(datei)
                Dim FileExtension As String = System.IO.Path.GetExtension(datei)

                ' Because of Option Compare Text, ".BFP" or ".Bfp" match here too. Existing files
                ' in the data directory are overwritten.
                If FileExtension = ".bfp" Then
                    File.Copy(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName), Path.Combine(FlexX_Datenverzeichnis, FileName), True)
                ElseIf FileExtension = ".datexp" Then
                    ' The copy is renamed, for example "X.datexp" becomes "X.dat". Replace acts on
                    ' every occurrence of "datexp" in the name.
                    File.Copy(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName), Path.Combine(FlexX_Datenverzeichnis, FileName.Replace("datexp", "dat")), True)
                ElseIf FileExtension = ".exp" Then 'EXP Dateien laden!
                    ' The If blocks below are separate, not ElseIf, so a name that matches several
                    ' patterns runs each matching block.
                    If FileName.Contains("PDATischplan") Then
                        'Tischplan laden und Nummer finden
                        Dim Tischnr As String = ""
                        Tischnr = FileName.Replace("PDATischplan", "")
                        Tischnr = Tischnr.Replace(".exp", "")
                        ' The number is taken from the file name: "PDATischplan12.exp" gives "12"
                        ' and then 12. The implicit conversion throws if what remains is not
                        ' numeric.
                        Dim Tischnummer As Integer = Tischnr
                        Dim lines As String() = System.IO.File.ReadAllLines(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName))
                        Dim counter As Integer = 0
                        ' Each of the 200 elements takes 11 lines: ten fields plus one reserve
                        ' line that is skipped. The file therefore needs at least 2200 lines, or
                        ' lines(counter) throws. This block does not ReDim TischplanElemente, so
                        ' it fills indexes 1 to 200 of whatever array is current.
                        For Zeile As Integer = 1 To 200
                            TischplanElemente(Zeile).Tischnummer = lines(counter)
                            counter += 1

                            TischplanElemente(Zeile).Tischname = lines(counter)
                            counter += 1

                            ' The line holds a whole ARGB value as an integer, which is converted
                            ' implicitly before Color.FromArgb.
                            TischplanElemente(Zeile).Color = System.Drawing.Color.FromArgb(lines(counter))
                            counter += 1
                            TischplanElemente(Zeile).TextColor = System.Drawing.Color.FromArgb(lines(counter))
                            counter += 1

                            TischplanElemente(Zeile).links = lines(counter)
                            counter += 1
                            TischplanElemente(Zeile).oben = lines(counter)
                            counter += 1
                            TischplanElemente(Zeile).breite = lines(counter)
                            counter += 1
                            TischplanElemente(Zeile).hoehe = lines(counter)
                            counter += 1
                            TischplanElemente(Zeile).Aktiv = lines(counter)
                            counter += 1
                            TischplanElemente(Zeile).BackgroundImageBeschreibung = lines(counter)
                            counter += 1

                            'Reserve
                            counter += 1

                        Next
                        'Tischplan WICHTIG, da Tischplandateiname neu initialisiert
                        Dim DateiStream2 As New FileStream(FlexX_Datenverzeichnis & "Touch\PDATischplan" & Tischnummer.ToString & ".bfpdat", FileMode.Create, FileAccess.Write) 'creating a new File
                        ' The output name is built by concatenation, not Path.Combine, so the data
                        ' directory value has to end with a separator for the file to land in the
                        ' Touch subfolder.
                        Serialize(DateiStream2, TischplanElemente)
                        DateiStream2.Dispose
                    End If
                    If FileName.Contains("Artikelgruppen") Then
                        ' The array is cleared first so that entries above 200 are empty; the loop
                        ' writes up to index 200, so MaxArtikelGruppenEver must be at least 200.
                        ReDim Artikelgruppen(MaxArtikelGruppenEver)
                        Dim lines As String() = System.IO.File.ReadAllLines(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName))
                        Dim counter As Integer = 0
                        ' Each group takes two lines, name and printer, so 400 lines are read.
                        ' Position is set to the loop index, and every color starts as white
                        ' before the scheme is applied.
                        For Zeile As Integer = 1 To 200
                            Artikelgruppen(Zeile).Name = lines(counter)
                            counter += 1

                            Artikelgruppen(Zeile).Position = Zeile
                            Artikelgruppen(Zeile).Farbe = Color.White

                            Artikelgruppen(Zeile).Bondrucker = lines(counter)
                            counter += 1

                            Artikelgruppen(Zeile).ReserveDBL = 0
                            Artikelgruppen(Zeile).Reserve = ""
                        Next

                        ' The entries of the chosen color scheme are separated by commas and
                        ' handed out in turn to the named groups only.
                        Dim myFarbcombinationen As String() = Split(myColorSchemes(My.Settings.StandardFarbSchema), ",", , vbTextCompare)
                        Dim FarbenPosition As Integer = 0
                        For i As Integer = 1 To MaxArtikelGruppenEver
                            If Not Artikelgruppen(i).Name = "" Then
                                ' Each entry loses its first two characters before HEXtoColor
                                ' converts it. For example, with three entries and named groups 1,
                                ' 2, 5 and 7, the groups get entries 0, 1, 2 and then 0 again.
                                Artikelgruppen(i).Farbe = HEXtoColor(myFarbcombinationen(FarbenPosition).Substring(2))
                                FarbenPosition += 1
                                ' Wrapping back to 0 reuses the scheme from the start when there
                                ' are more named groups than entries.
                                If FarbenPosition > myFarbcombinationen.Length - 1 Then FarbenPosition = 0
                            End If
                        Next

                        SpeichereArtikelgruppen()
                    End If
                    If FileName.Contains("PDATouchEbenen") Then
                        Dim lines As String() = System.IO.File.ReadAllLines(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName))
                        Dim counter As Integer = 0
                        ' 199 levels of two lines each (name and link key) are read, 398 lines in
                        ' all. The existing PDAEbenen array is overwritten in place.
                        For Zeile As Integer = 1 To 199
                            PDAEbenen(Zeile).EbeneName = lines(counter)
                            counter += 1

                            PDAEbenen(Zeile).LinkTaste = lines(counter)
                            counter += 1

                        Next
                        Dim DateiStream2 As New FileStream(Path.Combine(FlexX_Datenverzeichnis, "Touch", "PDATouchEbenen.bfpdat"), FileMode.Create, FileAccess.Write) 'creating a new File
                        Serialize(DateiStream2, PDAEbenen)
                        DateiStream2.Dispose()
                    End If
                    If FileName.Contains("PDATouchTasten") Then
                        ' Indexes 0 to 3601 exist, and the loop fills 1 to 3600. Each key takes 9
                        ' lines, so the file needs 32400 lines.
                        ReDim PDAFlexXTasten(3601)
                        Dim lines As String() = System.IO.File.ReadAllLines(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName))
                        Dim counter As Integer = 0
                        For Zeile As Integer = 1 To 3600
                            PDAFlexXTasten(Zeile).Artikelnummer = lines(counter)
                            counter += 1

                            PDAFlexXTasten(Zeile).Funktionsart = lines(counter)
                            counter += 1
                            PDAFlexXTasten(Zeile).Funktionsunterart = lines(counter)
                            counter += 1
                            PDAFlexXTasten(Zeile).Tastenbeschriftung = lines(counter)
                            counter += 1
                            PDAFlexXTasten(Zeile).Menge = lines(counter)
                            counter += 1

                            PDAFlexXTasten(Zeile).Zielebene = lines(counter)
                            counter += 1

                            PDAFlexXTasten(Zeile).Farbe = System.Drawing.Color.FromArgb(lines(counter))
                            counter += 1

                            PDAFlexXTasten(Zeile).nurManager = lines(counter)
                            counter += 1
                            PDAFlexXTasten(Zeile).nurSonderberechtigung2 = lines(counter)
                            counter += 1
                        Next
                        Dim DateiStream2 As New FileStream(Path.Combine(FlexX_Datenverzeichnis, "Touch", "PDATouchTasten.bfpdat"), FileMode.Create, FileAccess.Write) 'creating a new File
                        Serialize(DateiStream2, PDAFlexXTasten)
                        DateiStream2.Dispose()
                    End If


                    ' This StartsWith also skips the PDATischplan files, which begin with "PDA".
                    ' The equality test excludes the marker file in any letter case.
                    If FileName.StartsWith("Tischplan") And Not FileName = "TischplanMain.exp" Then
                        'Tischplan laden und Nummer finden
                        Dim Tischnr As String = ""
                        ' "Tischplan3.exp" becomes "3", and the result is written to
                        ' "Tischplan3.bfpdat" in the Touch folder.
                        Tischnr = FileName.Replace("Tischplan", "")
                        Tischnr = Tischnr.Replace(".exp", "")
                        Dim Tischnummer As Integer = Tischnr
                        Dim lines As String() = System.IO.File.ReadAllLines(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName))
                        Dim counter As Integer = 0
                        ' Unlike the PDA table-plan branch, this one reallocates TischplanElemente
                        ' to indexes 0 to 200 before reading 200 records of 11 lines each.
                        ReDim TischplanElemente(200)
                        For Zeile As Integer = 1 To 200
                            TischplanElemente(Zeile).Tischnummer = lines(counter)
                            counter += 1

                            TischplanElemente(Zeile).Tischname = lines(counter)
                            counter += 1

                            TischplanElemente(Zeile).Color = System.Drawing.Color.FromArgb(lines(counter))
                            counter += 1
                            TischplanElemente(Zeile).TextColor = System.Drawing.Color.FromArgb(lines(counter))
                            counter += 1

                            TischplanElemente(Zeile).links = lines(counter)
                            counter += 1
                            TischplanElemente(Zeile).oben = lines(counter)
                            counter += 1
                            TischplanElemente(Zeile).breite = lines(counter)
                            counter += 1
                            TischplanElemente(Zeile).hoehe = lines(counter)
                            counter += 1
                            TischplanElemente(Zeile).Aktiv = lines(counter)
                            counter += 1

                            TischplanElemente(Zeile).BackgroundImageBeschreibung = lines(counter)
                            counter += 1

                            'Reserve
                            counter += 1
                        Next
                        'Tischplan WICHTIG, da Tischplandateiname neu initialisiert
                        Dim DateiStream2 As New FileStream(FlexX_Datenverzeichnis & "Touch\Tischplan" & Tischnummer.ToString & ".bfpdat", FileMode.Create, FileAccess.Write) 'creating a new File
                        Serialize(DateiStream2, TischplanElemente)
                        DateiStream2.Dispose

                    End If

                    ' StartsWith("TouchEbene") would also match "TouchEbenenMain.exp", which has
                    ' its own branch below, so that name is excluded here.
                    If FileName.StartsWith("TouchEbene") And Not FileName = "TouchEbenenMain.exp" Then
                        'Touchebenen-Datei laden und Ebenen-Nummer finden
                        Dim Tastenebene As String = ""
                        Tastenebene = FileName.Replace("TouchEbene", "")
                        Tastenebene = Tastenebene.Replace(".exp", "")
                        ' The level number taken from the name is later passed to
                        ' SpeichereTouchscreenTasten to choose where the keys are stored.
                        Dim Touchebenennummer As Integer = Tastenebene
                        'Alle Tasten durchgehen und speichern
                        ReDim Touchtasten(MaxTastenProEbene + 1)
                        Dim lines As String() = System.IO.File.ReadAllLines(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName))
                        Dim counter As Integer = 0
                        ' Each of the 100 keys takes 15 lines, 1500 in all. That includes three
                        ' font lines, read by offset and then skipped together.
                        For Zeile As Integer = 1 To 100
                            Touchtasten(Zeile).Farbe = System.Drawing.Color.FromArgb(lines(counter))
                            counter += 1

                            ' Line breaks in a label are stored as "<br>" in the export and
                            ' restored here as CR LF.
                            Touchtasten(Zeile).Beschriftung = Replace(lines(counter), "<br>", ControlChars.CrLf)
                            counter += 1


                            Touchtasten(Zeile).WertEnabled = lines(counter)
                            counter += 1
                            Touchtasten(Zeile).Visible = lines(counter)
                            counter += 1

                            ' The font name is at counter, the size at counter+1 and the bold flag
                            ' at counter+2; the text line is converted to Boolean for this
                            ' comparison.
                            If lines(counter + 2) = True Then
                                Touchtasten(Zeile).Font = New System.Drawing.Font(lines(counter), CInt(lines(counter + 1)), FontStyle.Bold)
                            Else
                                Touchtasten(Zeile).Font = New System.Drawing.Font(lines(counter), CInt(lines(counter + 1)), FontStyle.Regular)
                            End If
                            ' The three increments step past the font name, size and bold flag,
                            ' which were already read above by offset.
                            counter += 1
                            counter += 1
                            'Fontbold ist 2 weiter
                            counter += 1


                            Touchtasten(Zeile).Zielebene = lines(counter)
                            counter += 1
                            Touchtasten(Zeile).Zielbereich = lines(counter)
                            counter += 1

                            Touchtasten(Zeile).Artikelnummer = lines(counter)
                            counter += 1

                            Touchtasten(Zeile).Menge = lines(counter)
                            counter += 1


                            Touchtasten(Zeile).FunktionsArt = lines(counter)

                            counter += 1
                            Touchtasten(Zeile).FunktionsUnterArt = lines(counter)
                            counter += 1

                            Touchtasten(Zeile).ZeigeNurWennSonderberechtigung2 = lines(counter)
                            counter += 1

                            Touchtasten(Zeile).ZeigeNurWennManager = lines(counter)
                            counter += 1

                        Next
                        SpeichereTouchscreenTasten(Touchebenennummer)
                    End If
                    ' Five button records of six lines each are read, 30 lines in all. Only the
                    ' label and the color are taken; the image line and three further lines are
                    ' skipped, and the image file name is cleared.
                    If FileName = "TischplanMain.exp" Then
                        Dim lines As String() = System.IO.File.ReadAllLines(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName))
                        Dim counter As Integer = 0
                        For i As Integer = 1 To 5 'Achtung! Muss buttonMax sein
                            Tischplan(i).Beschriftung = lines(counter)
                            counter += 1
                            Tischplan(i).BildDateiName = ""
                            counter += 1
                            Tischplan(i).buttonColor = System.Drawing.Color.FromArgb(lines(counter))
                            counter += 1
                            counter += 1
                            counter += 1
                            counter += 1
                        Next
                        TischplanSpeichern()
                    End If

                    If FileName = "TouchEbenenMain.exp" Then
                        Dim lines As String() = System.IO.File.ReadAllLines(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName))
                        Dim counter As Integer = 0
                        ' 199 levels of three lines each (name, default area, key count) are read
                        ' into Touchebenen and then saved as a whole.
                        For i As Integer = 1 To 199
                            Touchebenen(i).Name = lines(counter)
                            counter += 1
                            Touchebenen(i).Standardbereich = lines(counter)
                            counter += 1
                            Touchebenen(i).MaxTastenAnzahl = lines(counter)
                            counter += 1
                        Next
                        SpeichereTouchscreenEbenen()
                    End If

                    If FileName = "Tische.exp" Then
                        ' 2000 tables of eight lines each are read, 16000 lines in all; the
                        ' button-text and table-number lines are skipped.
                        ReDim Tischliste(2000)
                        Dim lines As String() = System.IO.File.ReadAllLines(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName))
                        Dim counter As Integer = 0
                        For i As Integer = 1 To 2000 'Achtung! Muss MaxRechnungsnummer sein
                            Tischliste(i).NameBildschirm = lines(counter)
                            counter += 1
                            Tischliste(i).Buttonindex = lines(counter)
                            counter += 1
                            'Nebenbuttontext
                            counter += 1
                            'Tischnummer
                            counter += 1

                            Tischliste(i).aktiv = lines(counter)
                            counter += 1
                            Tischliste(i).IstStammgast = lines(counter)
                            counter += 1
                            Tischliste(i).Kundenname = lines(counter)
                            counter += 1
                            Tischliste(i).StammgastKundennummer = lines(counter)
                            counter += 1
                        Next
                        ' The stored range runs to MaxTischAnzahlEver, while the loop above fills
                        ' indexes up to 2000.
                        SchreibeTischDatenbankRange(1, MaxTischAnzahlEver, "", TempTischStruct)
                    End If
                    If FileName = "Zahlungsarten.exp" Then
                        ' Each of the 200 payment types takes 18 lines, 3600 in all; index 201
                        ' exists but stays empty.
                        ReDim Zahlungsarten(201)
                        Dim lines As String() = System.IO.File.ReadAllLines(Path.Combine(FolderBrowserDialog1.SelectedPath, FileName))
                        Dim counter As Integer = 0
                        For i As Integer = 1 To 200
                            Zahlungsarten(i).Nummer = lines(counter)
                            counter += 1
                            Zahlungsarten(i).Bezeichnung = lines(counter)
                            counter += 1
                            Zahlungsarten(i).Drucker = lines(counter)
                            counter += 1
                            Zahlungsarten(i).Formular = lines(counter)
                            counter += 1
                            Zahlungsarten(i).Exemplare = lines(counter)
                            counter += 1
                            Zahlungsarten(i).BeschriftungAmBon = lines(counter)
                            counter += 1
                            Zahlungsarten(i).Prefix = lines(counter)
                            counter += 1
                            Zahlungsarten(i).Berechtigung = lines(counter)
                            counter += 1
                            Zahlungsarten(i).Unbar = lines(counter)
                            counter += 1
                            Zahlungsarten(i).AufZimmer = lines(counter)
                            counter += 1
                            Zahlungsarten(i).Prozentabzug = lines(counter)
                            counter += 1
                            Zahlungsarten(i).VariableProzente = lines(counter)
                            counter += 1
                            Zahlungsarten(i).AusserHaus = lines(counter)
                            counter += 1
                            Zahlungsarten(i).GegebenRueckgeld = lines(counter)
                            counter += 1
                            Zahlungsarten(i).Kassenlade = lines(counter)
                            counter += 1
                            Zahlungsarten(i).Zahlungsterminal = lines(counter)
                            counter += 1
                            Zahlungsarten(i).Infoprint = lines(counter)
                            counter += 1
                            Zahlungsarten(i).NichtLoeschbar = lines(counter)
                            counter += 1
                        Next
                        SpeichereZahlungsarten()
                    End If
                End If
            Next
            'Artikel.bfp in Access
            'Schankanlagennummer Artikel Drop Field
            SpalteInDatenbankEinfuegen(Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"), DatenbankPasswort, "artikel", "Waagenartikel", "YESNO")
            ' These calls run after the loop, so they act on the Artikel.bfp just copied from the
            ' export folder. SpalteInDatenbankEinfuegen gets the path, password, table, column
            ' name and type.
            SpalteInDatenbankEinfuegen(Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"), DatenbankPasswort, "artikel", "KeinRabatt", "YESNO")
            SpalteInDatenbankEinfuegen(Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"), DatenbankPasswort, "artikel", "KeinAHPreis", "YESNO")
            SpalteInDatenbankEinfuegen(Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"), DatenbankPasswort, "artikel", "Webtext", "TEXT")
            SpalteInDatenbankEinfuegen(Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"), DatenbankPasswort, "artikel", "Shopreihung", "INTEGER")

            'Schankanlagennummer löschen
            Using myConnBizTMG2 As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp") & "; Jet OLEDB:Database Password=" & DatenbankPasswort & ";")
            myConnBizTMG2.Open()
            ' Both DROP COLUMN statements run on one connection, first for Schankanlagennummer and
            ' then for FarbeGroesseInfo. An exception from either one propagates to the outer
            ' Finally, and the second drop and everything after it do not run.
            Dim myStrSQLXX As String = "ALTER TABLE artikel DROP COLUMN Schankanlagennummer;"
            Dim myComBizTMGXX As New OleDbCommand(myStrSQLXX, myConnBizTMG2)
            Try
            myComBizTMGXX.ExecuteNonQuery()
            myStrSQLXX = "ALTER TABLE artikel DROP COLUMN FarbeGroesseInfo;"
            myComBizTMGXX.Dispose()
            ' The first command is disposed before the variable is pointed at the second command,
            ' and the inner Finally disposes whichever command is current.
            myComBizTMGXX = New OleDbCommand(myStrSQLXX, myConnBizTMG2)
            myComBizTMGXX.ExecuteNonQuery()
            myConnBizTMG2.Close()
            Finally
            myComBizTMGXX.Dispose()
            End Try
            myConnBizTMG2.Dispose()
            End Using

            ' This uses the groups in memory, filled by the Artikelgruppen export if the folder
            ' had one. Each named group's index, as text, and its name go to the article database.
            For i As Integer = 1 To MaxArtikelGruppenEver
                If Not Artikelgruppen(i).Name = "" Then
                    ErsetztArtikelGruppeInArtikeldatenbank(i.ToString, Artikelgruppen(i).Name)
                End If
            Next

            'Speichere alle Tische in DB, alles neu anmelden können
            Call LadeTischDatenbank(0)
            ' The table data is loaded fresh from storage before the flags are set, so the changes
            ' apply to the stored tables rather than to what the import loop left in memory.
            For i As Integer = 1 To 1999
                Tischliste(i).aktiv = True 'Damit wieder 2000 KEs offen haben (muss für evtl. alte Tische dazugerechnet werden) 
            Next
            SchreibeTischDatenbankRange(1, 1999, "", TempTischStruct)

            ' Payment types are reloaded from storage after any earlier save. Only types 3 to 8
            ' are then marked for the split function, and the result is saved again.
            LadeZahlungsarten()
            For i As Integer = 3 To 8
                Zahlungsarten(i).ZeigeInSplittFunktion = True
            Next
            SpeichereZahlungsarten()

            Finally
            Me.Enabled = True
            End Try
            ' This is reached only when the import finished without an exception; after a failure
            ' the form is enabled again but no message is shown.
            MessageboxSelf("Der Import der Grunddaten wurde abgeschlossen. Bitte beachten Sie nun die Hinweise im Handbuch für die weitere Vorgangsweise zur Wiederherstellung/Neugenerierung der Daten.", "Import abgeschlossen", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' The back-office form is hidden while the modal dialog is open. ShowDialog blocks until that
    ''' dialog closes, and then the form is shown again.
    ''' </summary>
    Private Sub TSEModulUndEFSTAKonfigurierenDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TSEModulUndEFSTAKonfigurierenDToolStripMenuItem.Click
        Me.Visible = False
        frm_EFSTAKonfigD.ShowDialog()
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' Same pattern: the form stays hidden for as long as the modal hotel-interface dialog is open.
    ''' </summary>
    Private Sub HotelsoftwareToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles HotelsoftwareToolStripMenuItem.Click
        Me.Visible = False
        frm_Hotelsoftwareanbindung.ShowDialog()
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' Same pattern for the modal payment-terminal dialog.
    ''' </summary>
    Private Sub ZahlungsterminalToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ZahlungsterminalToolStripMenuItem.Click
        Me.Visible = False
        frm_ZVT.ShowDialog()
        Me.Visible = True
    End Sub

    ''' <summary>
    ''' Same pattern for the modal kitchen and remote display dialog.
    ''' </summary>
    Private Sub KüchendisplayFerndisplayToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles KüchendisplayFerndisplayToolStripMenuItem.Click
        Me.Visible = False
        frm_Ferndisplay.ShowDialog()
        Me.Visible = True
    End Sub

End Class
