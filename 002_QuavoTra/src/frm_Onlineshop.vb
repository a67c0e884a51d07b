' Sends the article database, an optional CSV export and product photos to an FTP host, writes a
' Wix product-import CSV, and copies the same material into a local export folder. FTP and Wix
' options live in My.Settings: Load copies them into the controls, and the close button writes
' them back and calls Save. The Wix export button copies its checkboxes into My.Settings first,
' because WIX_CSV_Export reads only the settings and never the controls. The photo upload and both
' exports walk Artikelliste from index 1 to MaxArtikelAnzahlLoaded after calling
' LadeArtikelDatenbank, and report progress through BODrawProgress on Panel_Progressbar and the
' two labels. With Option Compare Text, = and <> on strings in this file ignore case.
Option Compare Text

Imports System.ComponentModel
Imports System.IO

Public Class frm_Onlineshop
    ''' <summary>
    ''' Save writes every FTP and Wix value to the user settings just before closing, including the
    ''' two checkbox values that the Click handlers below store only in memory.
    ''' </summary>
    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        My.Settings.WIX_Verfuegbarkeiten = CheckBox_WIX_Verfuegbarkeiten.Checked
        My.Settings.WIX_OutOfStock = CheckBox_WIX_OutOfStock.Checked
        My.Settings.WIX_ExakteStueckzahlen = CheckBox_WIX_ExakteStueckzahlen.Checked
        My.Settings.WIX_URL = TextBox_WIX_URL.Text

        My.Settings.FTPHostOrdner = TextBox_hostordner.Text
        My.Settings.FTPServer = TextBox_FTPHost.Text
        My.Settings.FTPBenutzer = TextBox_Benutzer.Text
        My.Settings.FTPPasswort = TextBox_Kennwort.Text

        My.Settings.Save()
        Me.Close()
    End Sub
    Private Sub btn_hochladen_Click(sender As Object, e As EventArgs) Handles btn_hochladen.Click
        ' Host, user and password must all be non-empty, but the folder may be empty, which gives
        ' remote paths such as host & "//database/Artikel.mdb".
        If TextBox_FTPHost.Text = "" Or TextBox_Benutzer.Text = "" Or TextBox_Kennwort.Text = "" Then Label_FortschrittFTPUpload.Text = "Notwendige FTP-Parameter fehlen!" : Exit Sub
        Dim i As String = ""

        Panel_Progressbar.Visible = True
        BODrawProgress(Panel_Progressbar, 0, Nothing, Nothing, 0, 1, "")
        ' Disabling the whole form blocks further clicks while the uploads run one after another
        ' on the UI thread; the flag and the cursor are restored at the end.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        '# Datanbank hochladen
        Dim Quelldatei As String = Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp")
        ' The local file Artikel.bfp is uploaded under the remote name Artikel.mdb, and i collects
        ' each remote path for the summary box shown at the end.
        Label_FortschrittFTPUpload.Text = "Artikel.mdb hochladen: " & TextBox_FTPHost.Text & TextBox_hostordner.Text & "/database/Artikel.mdb ..."
        UploadFile(Quelldatei, TextBox_FTPHost.Text & "/" & TextBox_hostordner.Text & "/database/Artikel.mdb", TextBox_Benutzer.Text, TextBox_Kennwort.Text)
        i = i & TextBox_FTPHost.Text & "/" & TextBox_hostordner.Text & "/database/Artikel.mdb" & vbNewLine & vbNewLine
        BODrawProgress(Panel_Progressbar, 50, Nothing, Nothing, 0, 0, "")

        ' When checked, the Artikel table is exported to Temp\Artikeldaten.csv and uploaded,
        ' followed by Temp\Artikeldaten.xml taken from the same folder as it stands.
        If CheckBox_nurCSV.Checked Then
            'CSV-Datei erstellen
            ExporteNichtAnzeigen = True
            ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"), "SELECT * FROM Artikel", Path.Combine(FlexX_Datenverzeichnis, "Temp", "Artikeldaten.csv"), DatenbankPasswort, "Artikel")
            Warte(0.5)
            '# Artikeldaten.csv hochladen
            Label_FortschrittFTPUpload.Text = "Artikeldaten.csv hochladen: " & TextBox_FTPHost.Text & TextBox_hostordner.Text & "/database/Artikeldaten.csv ..."
            UploadFile(Path.Combine(FlexX_Datenverzeichnis, "Temp", "Artikeldaten.csv"), TextBox_FTPHost.Text & "/" & TextBox_hostordner.Text & "/database/Artikeldaten.csv", TextBox_Benutzer.Text, TextBox_Kennwort.Text)

            '# Artikeldaten.xml hochladen
            Label_FortschrittFTPUpload.Text = "Artikeldaten.xml hochladen: " & TextBox_FTPHost.Text & TextBox_hostordner.Text & "/database/Artikeldaten.xml ..."
            UploadFile(Path.Combine(FlexX_Datenverzeichnis, "Temp", "Artikeldaten.xml"), TextBox_FTPHost.Text & "/" & TextBox_hostordner.Text & "/database/Artikeldaten.xml", TextBox_Benutzer.Text, TextBox_Kennwort.Text)

            i = i & TextBox_FTPHost.Text & "/" & TextBox_hostordner.Text & "/database/Artikeldaten.csv" & vbNewLine & vbNewLine
            i = i & TextBox_FTPHost.Text & "/" & TextBox_hostordner.Text & "/database/Artikeldaten.xml" & vbNewLine
        End If

        ' Both branches end at 100 percent, whether or not the CSV files were sent.
        BODrawProgress(Panel_Progressbar, 100, Nothing, Nothing, 0, 0, "")
        Label_FortschrittFTPUpload.Text = "Upload abgeschlossen!"
        MessageboxSelf(i, "Folgende Dateien wurden hochgeladen:", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The host and folder boxes both refresh the combined URL labels, so the assignments in Load
    ''' fill them as well.
    ''' </summary>
    Private Sub TextBox_FTPHost_TextChanged(sender As Object, e As EventArgs) Handles TextBox_FTPHost.TextChanged
        ZeigeGesamtURL()
    End Sub

    Private Sub frm_Onlineshop_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling the event stops the default help-cursor mode; help for this form is opened by
        ' its Name instead.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_Onlineshop_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each assignment raises the matching TextChanged handler, so the URL labels are filled by
        ' ZeigeGesamtURL without an explicit call.
        TextBox_FTPHost.Text = My.Settings.FTPServer
        TextBox_Benutzer.Text = My.Settings.FTPBenutzer
        TextBox_Kennwort.Text = My.Settings.FTPPasswort
        TextBox_hostordner.Text = My.Settings.FTPHostOrdner
        Label_FortschrittFTPUpload.Text = ""

        Label_WIXexportFortschritt.Text = ""

        CheckBox_WIX_Verfuegbarkeiten.Checked = My.Settings.WIX_Verfuegbarkeiten
        CheckBox_WIX_OutOfStock.Checked = My.Settings.WIX_OutOfStock
        CheckBox_WIX_ExakteStueckzahlen.Checked = My.Settings.WIX_ExakteStueckzahlen
        TextBox_WIX_URL.Text = My.Settings.WIX_URL

        ' Setting Checked in code does not raise the Click handlers below, so loading never writes
        ' these values back to the settings.
        CheckBox_nurCSV.Checked = My.Settings.OnlineShopCSV
        CheckBox_nurBilderVonHeute.Checked = My.Settings.OnlineShopNurBilder
    End Sub

    Private Sub btn_BilderHochladen_Click(sender As Object, e As EventArgs) Handles btn_BilderHochladen.Click
        If TextBox_FTPHost.Text = "" Or TextBox_Benutzer.Text = "" Or TextBox_Kennwort.Text = "" Then Label_FortschrittFTPUpload.Text = "Notwendige FTP-Parameter fehlen!" : Exit Sub

        Panel_Progressbar.Visible = True
        BODrawProgress(Panel_Progressbar, 0, Nothing, Nothing, 0, 1, "")
        Dim i As String = ""
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Label_FortschrittFTPUpload.Text = "Alle Bilder werden hochgeladen:"
        ' DoEvents lets the label repaint before the long loop blocks the UI thread.
        Application.DoEvents()

        LadeArtikelDatenbank(0, "")
        Dim BildPfad As String = ""
        Dim AnzahlBilder As Integer = 0
        For r = 1 To MaxArtikelAnzahlLoaded
            ' The bar advances as 100 / MaxArtikelAnzahlLoaded * r, e.g. 400 articles and r = 100
            ' give 25; with zero articles the loop body never runs.
            BODrawProgress(Panel_Progressbar, CInt(100 / MaxArtikelAnzahlLoaded * r), Nothing, Nothing, 0, 0, "")
            ' Photos are expected as Produktfotos\<Artikelnummer>.jpg; articles without that file
            ' are skipped and not counted.
            BildPfad = Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", Artikelliste(r).Artikelnummer & ".jpg")
            If File.Exists(BildPfad) Then
                If CheckBox_nurBilderVonHeute.Checked Then
                    ' The first 10 characters of the creation time's default string are compared
                    ' with today's date in dd.MM.yyyy form, so a file matches only when created
                    ' today and only when the current culture prints the date in that form first.
                    If Strings.Left(File.GetCreationTime(BildPfad).ToString, 10) = Now.ToString("dd.MM.yyyy") Then
                        Label_FortschrittFTPUpload.Text = Artikelliste(r).Artikelnummer & ".jpg wird hochgeladen ..."
                        Application.DoEvents()
                        i = i & Artikelliste(r).Artikelnummer & ".jpg" & vbNewLine

                        AnzahlBilder = AnzahlBilder + 1
                        UploadFile(BildPfad, TextBox_FTPHost.Text & "/" & TextBox_hostordner.Text & "/produktfotos/" & Artikelliste(r).Artikelnummer & ".jpg", TextBox_Benutzer.Text, TextBox_Kennwort.Text)
                    End If
                Else
                    Label_FortschrittFTPUpload.Text = Artikelliste(r).Artikelnummer & ".jpg wird hochgeladen ..."
                    Application.DoEvents()
                    i = i & Artikelliste(r).Artikelnummer & ".jpg" & vbNewLine
                    AnzahlBilder = AnzahlBilder + 1
                    UploadFile(BildPfad, TextBox_FTPHost.Text & "/" & TextBox_hostordner.Text & "/produktfotos/" & Artikelliste(r).Artikelnummer & ".jpg", TextBox_Benutzer.Text, TextBox_Kennwort.Text)
                End If
            End If
        Next
        ' The list is cut to 200 characters and always gets "..." appended, even when it was
        ' shorter; the title still carries the full AnzahlBilder count.
        i = Strings.Left(i, 200) & vbNewLine & "..."

        Label_FortschrittFTPUpload.Text = "Upload abgeschlossen!"
        MessageboxSelf(i, AnzahlBilder.ToString & " Bilder wurden hochgeladen:", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes a Wix product CSV with one line per article whose Shopreihung is above -1; an empty
    ''' ExportDatei falls back to a file on the user's desktop. Every field is assembled by hand
    ''' from Artikelliste and the Wix settings.
    ''' </summary>
    Sub WIX_CSV_Export(ExportDatei As String)
        LadeArtikelDatenbank(0, "")
        Label_WIXexportFortschritt.Text = "Uploadfortschritt"

        ' FreeFile returns an unused file number; Output mode overwrites any existing file, and
        ' LockWrite keeps other processes from writing to it while it is open.
        Dim iDat As Integer = FreeFile()
        If ExportDatei = "" Then ExportDatei = Path.Combine(My.Computer.FileSystem.SpecialDirectories.Desktop, "TorleVia_FlexX_PRO_WIX_Artikelexport.csv")
        FileOpen(iDat, ExportDatei, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
        Dim i As Integer = 0
        Try

        ' The header has 17 columns, and each iLn built below must produce its fields in exactly
        ' this order.
        PrintLine(iDat, "handleId,fieldType,name,description,productImageUrl,collection,sku,ribbon,price,surcharge,visible,discountMode,discountValue,inventory,weight,additionalInfoTitle1,additionalInfoDescription1")

        Dim iLn As String = ""
        Dim Fotoliste As String = ""
        Dim Preis As String = ""
        Dim bestand As String = ""
        Dim kategorie As String = ""

        For r = 1 To MaxArtikelAnzahlLoaded
            ' Articles with Shopreihung of -1 or lower are left out; i counts only the exported
            ' rows and is shown in the label at the end.
            If Artikelliste(r).Shopreihung > -1 Then
                i = i + 1
                Label_WIXexportFortschritt.Text = "[" & i.ToString & "] " & Artikelliste(r).Artikelbezeichnung
                Label_WIXexportFortschritt.Refresh()
                Label_WIXexportFortschritt.Text = "[" & i.ToString & "] " & Artikelliste(r).Artikelbezeichnung
                Label_WIXexportFortschritt.Refresh()

                ' The price is formatted with two decimals and then turned into a dot-decimal
                ' without grouping, e.g. "1.234,50" becomes "1234,50" and then "1234.50".
                Preis = FormatNumber(Artikelliste(r).Preis1, 2)
                Preis = Replace(Preis, ".", "")
                Preis = Replace(Preis, ",", ".")

                ' With a URL set, Fotoliste is rebuilt for each article from every file named
                ' <Artikelnummer>.jpg under Produktfotos and its subfolders, each written as
                ' URL/Produktfotos/name followed by ";"; with no URL it stays "" from its
                ' initialisation.
                If My.Settings.WIX_URL <> "" Then
                    Fotoliste = ""
                    Dim ImgArray() As String = System.IO.Directory.GetFiles(Path.Combine(FlexX_Datenverzeichnis, "Produktfotos"), Artikelliste(r).Artikelnummer & ".jpg", System.IO.SearchOption.AllDirectories)
                    For Each Bild As String In ImgArray
                        Fotoliste = Fotoliste & My.Settings.WIX_URL & "/Produktfotos/" & System.IO.Path.GetFileName(Bild) & ";"
                    Next
                End If

                bestand = ""
                ' With availabilities off, every row says InStock; otherwise InStock is the
                ' default, replaced by OutOfStock or an exact count below.
                If My.Settings.WIX_Verfuegbarkeiten = False Then
                    bestand = "InStock"
                Else
                    bestand = "InStock" 'Standardmäßig vorausfüllen
                    If My.Settings.WIX_OutOfStock Then
                        If Artikelliste(r).Lager1 + Artikelliste(r).Lager2 + Artikelliste(r).Lager3 < 1 Then
                            bestand = "OutOfStock"
                        End If
                    End If

                    ' A count replaces the earlier value only when the three stock fields sum
                    ' above zero; the thousands separator is removed, e.g. 1234 becomes "1.234"
                    ' and then "1234".
                    If My.Settings.WIX_ExakteStueckzahlen = True And (Artikelliste(r).Lager1 + Artikelliste(r).Lager2 + Artikelliste(r).Lager3) > 0 Then
                        bestand = FormatNumber(Artikelliste(r).Lager1 + Artikelliste(r).Lager2 + Artikelliste(r).Lager3, 0)
                        bestand = Replace(bestand, ".", "")
                    End If
                End If

                kategorie = Artikelliste(r).Artikelgruppe

                ' Fields in order: quoted Artikelnummer as handleId, the name with double quotes
                ' turned into apostrophes and cut to 78 characters, the description with quotes
                ' doubled and CRLF as <br>, the unquoted image list, the quoted group, an sku of
                ' at most 20 characters, an empty ribbon, the price, an empty surcharge, fixed
                ' visibility and discount values, the stock value, weight 0, and a final info
                ' block whose text drops line breaks.
                iLn = "" & """" & Artikelliste(r).Artikelnummer & """" & ",Product,""" _
                    & Strings.Left(Replace(Artikelliste(r).Artikelbezeichnung, """", "'"), 78) & """,""" _
                    & Replace(Replace(Artikelliste(r).Webtext, """", """"""), vbCrLf, "<br>") & """," _
                    & Fotoliste & "," _
                    & """" & Replace(kategorie, """", """""") & """," _
                    & Strings.Left(Artikelliste(r).Artikelnummer, 20) & "," & """" & """," _
                    & Preis & "," & _
                        ",true,PERCENT,0.0," & bestand & ", 0," & "Übersicht,""" & Replace(Replace(Artikelliste(r).Webtext, """", """"""), vbCrLf, "") & """"

                ' Order matters here: "&" is escaped before the entities below are inserted, so
                ' "&reg;", "&euro;" and "&sect;" are not escaped a second time. The umlaut
                ' replacements also change the fixed text "Übersicht" into "Uebersicht".
                iLn = iLn.Replace("ß", "ss")
                iLn = iLn.Replace("ö", "oe")
                iLn = iLn.Replace("Ö", "Oe")
                iLn = iLn.Replace("Ä", "Ae")
                iLn = iLn.Replace("ä", "ae")
                iLn = iLn.Replace("Ü", "Ue")
                iLn = iLn.Replace("ü", "ue")
                iLn = iLn.Replace("&", "&amp;")
                iLn = iLn.Replace("®", "&reg;")
                iLn = iLn.Replace("€", "&euro;")
                iLn = iLn.Replace("§", "&sect;")

                PrintLine(iDat, iLn)
            End If
        Next

        Finally
            ' Finally closes the file number even if a row throws; in that case the count label
            ' below is not updated.
            FileClose(iDat)
        End Try

        Label_WIXexportFortschritt.Text = i.ToString & " Artikel exportiert"
    End Sub


    Private Sub LinkLabel_wix_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_wix.LinkClicked
        ' A bare host name is handed to the shell, which opens it with the registered handler.
        Process.Start("www.wix.com")
    End Sub

    Private Sub Button_WIX_CSV_Export_Click(sender As Object, e As EventArgs) Handles Button_WIX_CSV_Export.Click
        Panel_Progressbar.Visible = True
        BODrawProgress(Panel_Progressbar, 0, Nothing, Nothing, 0, 1, "")
        ' These values go into My.Settings in memory only, without Save, so that WIX_CSV_Export
        ' sees the current choices.
        My.Settings.WIX_Verfuegbarkeiten = CheckBox_WIX_Verfuegbarkeiten.Checked
        My.Settings.WIX_OutOfStock = CheckBox_WIX_OutOfStock.Checked
        My.Settings.WIX_ExakteStueckzahlen = CheckBox_WIX_ExakteStueckzahlen.Checked
        My.Settings.WIX_URL = TextBox_WIX_URL.Text

        ' Cancelling the dialog leaves the bar drawn at 0 and writes nothing.
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK AndAlso FolderBrowserDialog1.SelectedPath <> "" Then
            WIX_CSV_Export(Path.Combine(FolderBrowserDialog1.SelectedPath, "TorleVia_FlexX_PRO_WIX_Artikelexport.csv"))
            BODrawProgress(Panel_Progressbar, 80, Nothing, Nothing, 0, 0, "")
            ' Process.Start opens the written CSV with the program associated with .csv files.
            Process.Start(Path.Combine(FolderBrowserDialog1.SelectedPath, "TorleVia_FlexX_PRO_WIX_Artikelexport.csv"))
            BODrawProgress(Panel_Progressbar, 100, Nothing, Nothing, 0, 0, "")
        End If
    End Sub

    Private Sub Button_LokalerShopExport_Click(sender As Object, e As EventArgs) Handles Button_LokalerShopExport.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK AndAlso FolderBrowserDialog1.SelectedPath <> "" Then
            Label_WIXexportFortschritt.Visible = False
            Panel_Progressbar.Visible = True
            BODrawProgress(Panel_Progressbar, 0, Nothing, Nothing, 0, 1, "")
            LadeArtikelDatenbank(0, "")
            BODrawProgress(Panel_Progressbar, 5, Nothing, Nothing, 0, 1, "")

            ' The export folder and its Produktfotos subfolder are created together, and only when
            ' the export folder does not exist yet; the photo copies below write into that
            ' subfolder.
            If Directory.Exists(Path.Combine(FolderBrowserDialog1.SelectedPath, "QuavoTra_ShopExport")) = False Then
                Directory.CreateDirectory(Path.Combine(FolderBrowserDialog1.SelectedPath, "QuavoTra_ShopExport"))
                Directory.CreateDirectory(Path.Combine(FolderBrowserDialog1.SelectedPath, "QuavoTra_ShopExport", "Produktfotos"))
            End If
            BODrawProgress(Panel_Progressbar, 10, Nothing, Nothing, 0, 1, "")
            ' WIX_CSV_Export reloads the article database itself and writes its progress to the
            ' label hidden above.
            WIX_CSV_Export(Path.Combine(FolderBrowserDialog1.SelectedPath, "QuavoTra_ShopExport", "TorleVia_FlexX_PRO_WIX_Artikelexport.csv"))
            BODrawProgress(Panel_Progressbar, 20, Nothing, Nothing, 0, 1, "")
            ' <Artikel.mdb>
            File.Copy(Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"), Path.Combine(FolderBrowserDialog1.SelectedPath, "QuavoTra_ShopExport", "Artikel.mdb"), True)
            BODrawProgress(Panel_Progressbar, 25, Nothing, Nothing, 0, 1, "")
            ' <Artikeldaten.csv>
            ExporteNichtAnzeigen = True
            ExportAccessTabelleinCSV(Path.Combine(FlexX_Datenverzeichnis, "Artikel.bfp"), "SELECT * FROM Artikel", Path.Combine(FolderBrowserDialog1.SelectedPath, "QuavoTra_ShopExport", "Artikeldaten.csv"), DatenbankPasswort, "Artikel")
            BODrawProgress(Panel_Progressbar, 35, Nothing, Nothing, 0, 1, "")

            ' The remaining 65 percent is split evenly over the articles, e.g. 130 articles add
            ' 0.5 each and reach 100 after the last; with zero articles the Double division gives
            ' infinity, but the loop then never runs.
            Dim SchrittweiteFortschritt As Double = 65 / MaxArtikelAnzahlLoaded
            Dim AktuellerFortschritt As Double = 35

            Dim Bildpfad As String = ""
            Label_FortschrittFTPUpload.Text = "Alle Bilder werden hochgeladen:"
            For r = 1 To MaxArtikelAnzahlLoaded
                AktuellerFortschritt = AktuellerFortschritt + SchrittweiteFortschritt
                BODrawProgress(Panel_Progressbar, CInt(AktuellerFortschritt), Nothing, Nothing, 0, 1, "")

                Bildpfad = Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", Artikelliste(r).Artikelnummer & ".jpg")
                ' Only photos that exist are copied, and each copy overwrites a file of the same
                ' name.
                If File.Exists(Bildpfad) Then
                    Label_FortschrittFTPUpload.Text = Artikelliste(r).Artikelnummer & ".jpg ..."
                    File.Copy(Bildpfad, Path.Combine(FolderBrowserDialog1.SelectedPath, "QuavoTra_ShopExport", "Produktfotos", Artikelliste(r).Artikelnummer & ".jpg"), True)
                End If
            Next

            Label_FortschrittFTPUpload.Text = "Upload abgeschlossen!"
            Process.Start(Path.Combine(FolderBrowserDialog1.SelectedPath, "QuavoTra_ShopExport"))
            BODrawProgress(Panel_Progressbar, 100, Nothing, Nothing, 0, 0, "")
            Label_WIXexportFortschritt.Visible = True
        End If
    End Sub

    Private Sub frm_Onlineshop_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' A full bar is drawn only on the first activation, while the panel is still hidden; after
        ' that, later activations return here.
        If Panel_Progressbar.Visible = True Then Exit Sub

        Panel_Progressbar.Visible = True
        BODrawProgress(Panel_Progressbar, 100, Nothing, Nothing, 0, 1, "")
    End Sub

    Private Sub TextBox_hostordner_TextChanged(sender As Object, e As EventArgs) Handles TextBox_hostordner.TextChanged
        ZeigeGesamtURL()
    End Sub

    Sub ZeigeGesamtURL()
        ' The labels use the same host/folder/subfolder joining as the upload paths.
        Label_GesamtURLDatabase.Text = TextBox_FTPHost.Text & "/" & TextBox_hostordner.Text & "/database/"
        Label_GesamtURLFotos.Text = TextBox_FTPHost.Text & "/" & TextBox_hostordner.Text & "/produktfotos/"
    End Sub

    Private Sub CheckBox_nurCSV_Click(sender As Object, e As EventArgs) Handles CheckBox_nurCSV.Click
        ' Click fires only on user interaction, unlike CheckedChanged, so values set in Load are
        ' not echoed back; the close button saves them.
        My.Settings.OnlineShopCSV = CheckBox_nurCSV.Checked
    End Sub

    Private Sub CheckBox_nurBilderVonHeute_Click(sender As Object, e As EventArgs) Handles CheckBox_nurBilderVonHeute.Click
        My.Settings.OnlineShopNurBilder = CheckBox_nurBilderVonHeute.Checked
    End Sub

    Private Sub CheckBox_nurBilderVonHeute_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_nurBilderVonHeute.CheckedChanged

    End Sub
End Class
