' Lets the operator replace all register data with one of three bundled demo data sets
' (Restaurant, Handel, Dienstleistung) and pick a country whose tax rates are applied afterwards.
' The load handler writes the embedded archives to the Download folder and enables one button per
' archive found there. A click runs DemoArtikelEinspielen, which guards with prompts, writes
' layout settings, unpacks the archive into a temp folder, clears table and touch files, copies
' the unpacked tree into the data folder and sets the tax rates. It ends the process so the new
' data is loaded on restart. Option Compare Text makes every string comparison here, including the
' typed codes and Select Case, case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.IO

Public Class frm_importexport
    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Close()
    End Sub

    ''' <summary>
    ''' DemoSatz must be one of the three names in the Select Case below; the button handlers pass
    ''' exactly these.
    ''' </summary>
    Public Sub DemoArtikelEinspielen(DemoSatz As String)

        'Einspielen der Demoartikel
        '-----------------------------------------

        Dim EingabeBedienerCode As String

        ' With EFSTA active the import goes on only if the typed code matches the admin code; a
        ' cancelled or wrong input returns without changing anything.
        If My.Settings.EFSTA_active Then
            'Bei aktiviertem EFSTA kann kein Demodatenimport stattfinden!
            EingabeBedienerCode = InputboxSelf("Bei aktiviertem EFSTA Register kann kein Demodatenimport gestartet werden. Nur für Admins zugelassen!", "Demodatensätze nicht möglich", "", False)
            If EingabeBedienerCode <> "**********" Then
                Exit Sub
            End If
        End If

        Dim ergebnis As DialogResult
        ' Both confirmation prompts are asked only when Artikel.bfp already exists, so a data
        ' folder without article data is overwritten without asking.
        If System.IO.File.Exists(Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp")) Then
            ergebnis = MessageboxSelf("Möchten Sie wirklich den Demodatensatz für " & DemoSatz & " einspielen? Damit überschreiben Sie alle Daten und Einstellungen auf der Kasse!", "Wirklich alle Daten mit den Demodaten überschreiben?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

            If ergebnis = DialogResult.No Then
                Exit Sub
            End If

            Dim eingabe As String = InputboxSelf("Geben Sie als Sicherheitsbestätigung den Code '124578' ein!", "Sicherheitsabfrage Demodaten einspielen.", "", False)
            If eingabe <> "124578" Then
                Exit Sub
            End If

        End If

        ' The form stays disabled with a wait cursor until the import ends; both the error path
        ' and the success path restore it.
        Cursor = Cursors.WaitCursor
        Enabled = False

        Dim DemoDateiname As String = ""
        Dim TempPath As String = Path.Combine(Path.GetTempPath(), "DemoDaten")
        ' A leftover temp folder is removed first, because ExtractToDirectory throws when a target
        ' file already exists.
        If Directory.Exists(TempPath) Then Directory.Delete(TempPath, True)

        'Mit Einlesen der Demo-Datensätze eigene Überschreibungen
        Select Case DemoSatz
            ' Each case saves its layout and mode settings before extraction, so they stay
            ' persisted even if the extraction below fails. Any other DemoSatz leaves
            ' DemoDateiname empty.
            Case "Restaurant"
                DemoDateiname = "Restaurant.zip"
                My.Settings.ButtonsY0 = 10
                My.Settings.ButtonsX0 = 6
                My.Settings.ButtonsX1 = 3
                My.Settings.ButtonsY2 = 2
                My.Settings.ButtonsX2 = 4

                My.Settings.TischButtonBreite = 110
                My.Settings.TischButtonHoehe = 64

                My.Settings.WelcherPlanIstAktiv = 2
                My.Settings.ZeigePDAFertig = True

                My.Settings.Handelskassenmodus = 0
                My.Settings.Tischanmeldungerforderlich = True
                My.Settings.ZahlenBlockFixiert = False
                My.Settings.Ziffernblock_left = 337
                My.Settings.Ziffernblock_top = 446
                My.Settings.ZiffernblockVisible = False

                My.Settings.PDASplittEbene = 30
                My.Settings.MaxTischAnzahlEver = 200

                My.Settings.Belegdruck = True
                My.Settings.ImmerAngemeldet = 1
                My.Settings.Save()
            Case "Handel"
                DemoDateiname = "Handel.zip"
                My.Settings.ButtonsY0 = 10
                My.Settings.ButtonsX0 = 6
                My.Settings.ButtonsX1 = 3
                My.Settings.ButtonsY2 = 2
                My.Settings.ButtonsX2 = 4

                My.Settings.TischButtonBreite = 110
                My.Settings.TischButtonHoehe = 64

                My.Settings.Handelskassenmodus = 3
                My.Settings.Tischanmeldungerforderlich = False
                My.Settings.ZahlenBlockFixiert = True
                My.Settings.Ziffernblock_left = 337
                My.Settings.Ziffernblock_top = 446
                My.Settings.ZiffernblockVisible = True

                My.Settings.MaxTischAnzahlEver = 50

                My.Settings.Belegdruck = False
                My.Settings.ImmerAngemeldet = 1
                My.Settings.Save()

            Case "Dienstleistung"
                DemoDateiname = "Dienstleistung.zip"
                My.Settings.ButtonsY0 = 10
                My.Settings.ButtonsX0 = 6
                My.Settings.ButtonsX1 = 3
                My.Settings.ButtonsY2 = 2
                My.Settings.ButtonsX2 = 3

                My.Settings.TischButtonBreite = 110
                My.Settings.TischButtonHoehe = 64

                My.Settings.Handelskassenmodus = 3
                My.Settings.Tischanmeldungerforderlich = False
                My.Settings.ZahlenBlockFixiert = False
                My.Settings.Ziffernblock_left = 337
                My.Settings.Ziffernblock_top = 446
                My.Settings.ZiffernblockVisible = False

                My.Settings.MaxTischAnzahlEver = 50
                My.Settings.Belegdruck = False
                My.Settings.ImmerAngemeldet = 1
                My.Settings.Save()
        End Select

        Try
            ' With an empty DemoDateiname the path names the Download folder itself, which is not
            ' an archive, so extraction throws and the Catch path runs before any file is deleted.
            System.IO.Compression.ZipFile.ExtractToDirectory(Path.Combine(FlexX_Datenverzeichnis, "Download", DemoDateiname), TempPath)
            Try
                ' The main window's background image is released before data files are replaced, so
                ' only after the archive was unpacked. Any error is swallowed so it never blocks the import.
                If frm_hauptform.Visible And frm_hauptform.BackgroundImage IsNot Nothing Then frm_hauptform.BackgroundImage.Dispose() : frm_hauptform.BackgroundImage = Nothing
            Catch
            End Try

            ' Table files are cleared only after the archive was unpacked. The Tische folder must
            ' exist, or GetFiles throws.
            For Each datei As String In My.Computer.FileSystem.GetFiles(Path.Combine(FlexX_Datenverzeichnis, "Tische"), FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                File.Delete(datei)
            Next

            ' The folder name is built from the TouchLayout setting, e.g. a value of 2 gives the
            ' folder Touch2; only Touch*.bfpdat and, in the next loop, PDATouch*.bfpdat files are
            ' deleted there.
            For Each datei As String In My.Computer.FileSystem.GetFiles(Path.Combine(FlexX_Datenverzeichnis, "Touch" & My.Settings.TouchLayout), FileIO.SearchOption.SearchAllSubDirectories, "Touch*.bfpdat")
                File.Delete(datei)
            Next

            For Each datei As String In My.Computer.FileSystem.GetFiles(Path.Combine(FlexX_Datenverzeichnis, "Touch" & My.Settings.TouchLayout), FileIO.SearchOption.SearchAllSubDirectories, "PDATouch*.bfpdat")
                File.Delete(datei)
            Next

            ' Passes the temp folder as source and the data folder as target, so the unpacked
            ' files land in the data folder after the old table and touch files were removed.
            mdl_AllgemeineFunktionen.DirectoryCopy(TempPath, FlexX_Datenverzeichnis, True)

            If Directory.Exists(TempPath) Then Directory.Delete(TempPath, True)

        Catch ex As Exception

            ' Any failure from extraction up to the copy ends here; files already deleted or
            ' copied by then are not restored.
            MessageboxSelf("Fehler beim Extrahieren der Datensätze. Möglicherweise ist der Datensatz beschädigt oder nicht vorhanden oder eine Datei noch von der Anwendung verwendet. Versuchen Sie es nach einem Programm-Neustart erneut." & vbCrLf & vbCrLf & ex.Message, "Nicht möglich", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Cursor = Cursors.Default
            Enabled = True

            ' Records the failed import under the current operator before leaving.
            SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Demoartikel einspielen fehlerhaft", "", 0)

            Exit Sub
        End Try

        ' Price levels and level-28 functions are rebuilt from the newly copied data before the
        ' form is re-enabled.
        LadePreisEbenen()
        SchreibeFunktionenAufEbene28()

        Cursor = Cursors.Default
        Enabled = True

        ' Cleared and saved so the next start is treated as a normal one.
        My.Settings.nichtbeendet = False
        My.Settings.Save()


        Dim ReplacementTax As Double = 0
        Dim anzahl As Integer = 0

        ' The country is read from the button colours set by the three country handlers; if
        ' neither DE nor CH is green, the Austrian branch runs, even when no country button was
        ' clicked.
        If Button_LandDE.BackColor = Color.GreenYellow Then 'Deutschland
            My.Settings.Steuersatz1 = 7 'ErmäßigterSteuer
            My.Settings.Steuersatz2 = 19 'GesetzlicheSteuer
            My.Settings.Steuersatz3 = 0
            My.Settings.Steuersatz4 = 0
            ' The first arguments 10, 20 and 13 are the Austrian rates set in the last branch; for
            ' Germany they are paired with 7, 19 and 0.
            SteuersatzAendernBeiAllenArtikeln(10, 7)
            SteuersatzAendernBeiAllenArtikeln(20, 19)
            SteuersatzAendernBeiAllenArtikeln(13, 0)
            ErrorLog("Demoartikel " & DemoSatz & " (DE) eingespielt", False)
        ElseIf Button_LandCH.BackColor = Color.GreenYellow Then 'Schweiz
            My.Settings.Steuersatz1 = 2.5 'ErmäßigterSteuer
            My.Settings.Steuersatz2 = 7.7 'GesetzlicheSteuer
            My.Settings.Steuersatz3 = 3.7 '0% Satz auf 3.7%
            My.Settings.Steuersatz4 = 0
            ' For Switzerland the same three values are paired with 2.5, 7.7 and 3.7, matching
            ' Steuersatz1 to Steuersatz3 just set.
            SteuersatzAendernBeiAllenArtikeln(10, 2.5)
            SteuersatzAendernBeiAllenArtikeln(20, 7.7)
            SteuersatzAendernBeiAllenArtikeln(13, 3.7)
            ErrorLog("Demoartikel " & DemoSatz & " (CH) eingespielt", False)
        Else 'Österreich
            ' Austria only sets the four rate settings; the article rates are left as they came
            ' from the imported data.
            My.Settings.Steuersatz1 = 10 'ErmäßigterSteuer
            My.Settings.Steuersatz2 = 20 'GesetzlicheSteuer
            My.Settings.Steuersatz3 = 0
            My.Settings.Steuersatz4 = 13
            ErrorLog("Demoartikel " & DemoSatz & " (AT) eingespielt", False)
        End If
        ' After the restart notice the settings are saved and End stops the application at once,
        ' so the imported data is only loaded on the next start.
        MessageboxSelf("Starten Sie nun TorleVia FlexX PRO neu!.", "Neustart erforderlich", MessageBoxButtons.OK, MessageBoxIcon.Information)

        My.Settings.Save()

        End

        Close()

    End Sub

    ''' <summary>
    ''' Cancelling the event stops the default help-cursor mode; the form's Name selects the help
    ''' topic.
    ''' </summary>
    Private Sub frm_importexport_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles MyBase.HelpButtonClicked
        e.Cancel = True
        ZeigeHilfe(Name)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deleting Restaurant.zip and then checking for it makes the two embedded archives be written
    ''' again on each load whenever the delete worked.
    ''' </summary>
    Private Sub frm_importexport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If File.Exists(Path.Combine(FlexX_Datenverzeichnis, "Download", "Restaurant.zip")) Then File.Delete(Path.Combine(FlexX_Datenverzeichnis, "Download", "Restaurant.zip"))
        ' Short pause so the deletion has taken effect before the existence check.
        Warte(0.1)

        If Not File.Exists(Path.Combine(FlexX_Datenverzeichnis, "Download", "Restaurant.zip")) Then
            File.WriteAllBytes(Path.Combine(FlexX_Datenverzeichnis, "Download", "Handel.zip"), My.Resources.DemoDaten0)
            File.WriteAllBytes(Path.Combine(FlexX_Datenverzeichnis, "Download", "Restaurant.zip"), My.Resources.DemoDaten1)
        End If

        ' Each demo button is enabled only if its archive is present; Dienstleistung.zip is not
        ' written here, so its button depends on that file already existing in the Download
        ' folder.
        If File.Exists(Path.Combine(FlexX_Datenverzeichnis, "Download", "Handel.zip")) Then
            Button_Handel.Enabled = True
        Else
            Button_Handel.Enabled = False
        End If

        If File.Exists(Path.Combine(FlexX_Datenverzeichnis, "Download", "Restaurant.zip")) Then
            Button_Restaurant.Enabled = True
        Else
            Button_Restaurant.Enabled = False
        End If

        If File.Exists(Path.Combine(FlexX_Datenverzeichnis, "Download", "Dienstleistung.zip")) Then
            Button_Dienstleistung.Enabled = True
        Else
            Button_Dienstleistung.Enabled = False
        End If

    End Sub

    Private Sub btn_ArtikelimportCSV_Click(sender As Object, e As EventArgs)
        frm_Artikelimport.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each demo button passes the name that the Select Case in DemoArtikelEinspielen maps to its
    ''' archive and settings.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button_Restaurant.Click
        DemoArtikelEinspielen("Restaurant")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button_Handel.Click
        DemoArtikelEinspielen("Handel")
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button_Dienstleistung.Click
        DemoArtikelEinspielen("Dienstleistung")
    End Sub

    ''' <summary>
    ''' The three country handlers keep exactly one button GreenYellow and the others white, which
    ''' is the selection DemoArtikelEinspielen reads.
    ''' </summary>
    Private Sub Button_LandAT_Click(sender As Object, e As EventArgs) Handles Button_LandAT.Click
        Button_LandAT.BackColor = Color.GreenYellow
        Button_LandDE.BackColor = Color.White
        Button_LandCH.BackColor = Color.White
    End Sub

    Private Sub Button_LandDE_Click(sender As Object, e As EventArgs) Handles Button_LandDE.Click
        Button_LandAT.BackColor = Color.White
        Button_LandDE.BackColor = Color.GreenYellow
        Button_LandCH.BackColor = Color.White
    End Sub

    Private Sub Button_LandCH_Click(sender As Object, e As EventArgs) Handles Button_LandCH.Click
        Button_LandAT.BackColor = Color.White
        Button_LandDE.BackColor = Color.White
        Button_LandCH.BackColor = Color.GreenYellow
    End Sub
End Class
