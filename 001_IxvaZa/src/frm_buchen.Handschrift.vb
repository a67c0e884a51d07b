' Handles several input and navigation features of the frm_buchen booking form: a handwriting pad,
' barcode lookup, article text search, an allergen filter, quantity preset buttons and page
' navigation. For handwriting, btn_Handschriftlich_Click must run first: it sets up the form-level
' Graphics on the panel. The MouseDown and MouseMove handlers then draw through that Graphics
' using the shared points field. The save handler captures the panel as a JPEG, sends it over TCP,
' and on success records an image name on the active booking. The article handlers all scan
' Artikelliste from index 1 to MaxArtikelAnzahlLoaded and book items against AktiveBuchungsID.
Imports System.IO


Partial Public Class frm_buchen
    Inherits System.Windows.Forms.Form

    Private Sub btn_HandschriftlichSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_HandschriftlichSpeichern.Click
        Dim server_retour As String
        Dim data As String

        ' Disables the whole form and shows a wait cursor for the duration of the upload. Both are
        ' restored at the end on every path, including communication errors.
        Enabled = False
        Cursor.Current = Cursors.WaitCursor
        ' Shrinks the panel so it ends just above the cancel button. This keeps the buttons out of
        ' the captured area.
        Panel_handschriftlich.Height = btn_HandschriftlichAbbrechen.Top - 2
        ' Repaints the form so the capture reflects the reduced panel height.
        Refresh()
        Dim formGraphics As Drawing.Graphics = CreateGraphics
        ' The bitmap of the panel's bounds is JPEG-encoded into memory. The stream, bitmap and
        ' graphics are then released once the bytes have been copied out.
        Dim bmpScreenshot As Bitmap = GetControlBitmap(formGraphics, Panel_handschriftlich.Bounds)

        Dim ms As New MemoryStream

        bmpScreenshot.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)

        Dim byteImage() As Byte
        byteImage = ms.ToArray
        ms.Dispose()
        bmpScreenshot.Dispose()
        formGraphics.Dispose()

        ' Base64 output uses no '|' or '#', so the image data cannot collide with the message
        ' delimiters.
        data = Convert.ToBase64String(byteImage)
        server_retour = TCPSenden("#" & ProgrammSettings.GeraeteID & "|CMD_PICTURE|TABLE=" & Tischnummer.ToString & "|VALUE=" & AktiveBuchungsID.ToString & "|DATA=" & data & "|#")

        ' "COMFEHLER" signals that the TCP exchange itself failed. Any other reply is parsed into
        ' Empfangsdaten and checked for IstOk.
        If server_retour = "COMFEHLER" Then
            MsgBox(GlobalCommError)
        Else
            EmpfangeneDatenAufteilen(server_retour)
            If Empfangsdaten.IstOk = False Then
                MsgBox(Empfangsdaten.Fehlermeldung)
            Else
            Dim namestring As String
            ' The name is built from table and booking, e.g. table 12 with booking 3 gives
            ' "B12_3". It is stored on that booking's entry and the booking list is redrawn.
            namestring = "B" & Tischnummer.ToString & "_" & AktiveBuchungsID.ToString()
            TischArtikelListe(AktiveBuchungsID).HandschriftlichBildName = namestring

            AktualisiereBuchungsListBox()
            End If

        End If

        ' Closes the pad and leaves handwriting mode whether or not the upload succeeded.
        Panel_handschriftlich.Visible = False
        HandschriftAktiv = False
        Enabled = True
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub btn_Handschriftlich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Handschriftlich.Click

        ' Releases any Graphics left from an earlier session before creating a new one, so only
        ' one is held at a time.
        If Graphics IsNot Nothing Then Graphics.Dispose()
        Graphics = Panel_handschriftlich.CreateGraphics
        ' alles auf Formulargrösse verziehen
        Panel_handschriftlich.Left = 0
        Panel_handschriftlich.Top = 0
        Panel_handschriftlich.Width = Width
        Panel_handschriftlich.Height = Height
        Panel_handschriftlich.Visible = True
        HandschriftAktiv = True

    End Sub

    Private Sub Panel_handschriftlich_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_handschriftlich.GotFocus


    End Sub

    Private Sub Panel_handschriftlich_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_handschriftlich.MouseDown

        ' Records the stroke's starting point; the next MouseMove draws from here.
        points.X = e.X
        points.Y = e.Y

    End Sub

    Private Sub Panel_handschriftlich_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_handschriftlich.MouseMove

        ' Draws a segment from the last recorded point to the current position and then advances
        ' the point. Successive moves therefore form a continuous line.
        Graphics.DrawLine(Pen, points.X, points.Y, e.X, e.Y)
        points.X = e.X
        points.Y = e.Y

    End Sub

    Private Sub btn_BildschirmLoeschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BildschirmLoeschen.Click
        ' The strokes are drawn directly on the screen and not stored, so repainting the panel
        ' erases them.
        Panel_handschriftlich.Refresh()
    End Sub

    Function ImageFileToBase64(ByVal FilePath As String) As String

        Dim FileSize As Long
        Dim ConvertedImage As String
        Dim FileBytes() As Byte
        Dim FileStreamData As FileStream
        Dim bytei As Long

        ' Opens the file read-only and allows other readers to share it.
        FileStreamData = New FileStream(FilePath, FileMode.Open, FileAccess.Read, FileShare.Read)

        FileSize = FileStreamData.Length
        ' ReDim with FileSize creates FileSize+1 elements. For a 10-byte file that is indices
        ' 0..10, and only 0..9 are filled.
        ReDim FileBytes(FileSize)

        For bytei = 0 To FileSize - 1
            FileBytes(bytei) = FileStreamData.ReadByte
        Next
        FileStreamData.Close()

        ' The count GetUpperBound(0) equals FileSize, so exactly the file's bytes are encoded. In
        ' the 10-byte example that is bytes 0..9, and the spare last element is excluded.
        ConvertedImage = Convert.ToBase64String(FileBytes, 0, FileBytes.GetUpperBound(0))

        Return ConvertedImage

    End Function

    Private Sub button_SummeZeigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_SummeZeigen.Click
        ' Toggles the total label. BringToFront keeps it above any control overlapping it.
        If Not lbl_Summe.Visible Then
            lbl_Summe.Visible = True
        Else
            lbl_Summe.Visible = False
        End If

        lbl_Summe.BringToFront()

    End Sub

    Private Sub btn_Tastatur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Tastatur.Click
        InputPanel1.Enabled = True
    End Sub

    Private Sub ListBox_Buchung_Klein_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_Buchung_Klein.SelectedIndexChanged

        ' Translates the list position into a booking ID through the BuchungsID table. Only
        ' entries with a description update the current article and the captions of the
        ' modification buttons.
        AktiveBuchungsID = BuchungsID(ListBox_Buchung_Klein.SelectedIndex)
        If TischArtikelListe(AktiveBuchungsID).Bezeichnung <> "" Then
            AktuelleArtikelnummer = TischArtikelListe(AktiveBuchungsID).Artikelnummer
            AktuelleArtikelbezeichnung = TischArtikelListe(AktiveBuchungsID).Bezeichnung
            btn_modifikation.Text = "Änderung " & AktuelleArtikelbezeichnung
            btn_Modif.Text = "Änderung " & AktuelleArtikelnummer
            ZeigeTitel(AktuelleArtikelbezeichnung)
        End If

    End Sub

    Private Sub btn_allergikerAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_allergikerAbbrechen.Click
        Panel_Allergiker.Visible = False
    End Sub

    Private Sub ComboBox_Allergiker1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Allergiker1.SelectedIndexChanged
        ZeigeAllergikerArtikel()
    End Sub

    Private Sub ComboBox_Allergiker2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Allergiker2.SelectedIndexChanged
        ZeigeAllergikerArtikel()
    End Sub
    Public Sub ZeigeAllergikerArtikel()

        Dim i As Integer

        ' An article is listed only if its allergen info is non-empty and contains neither of the
        ' two selected texts. InStr returning 0 compares equal to False here.
        ListBox_Allergiker.Items.Clear()
        For i = 1 To MaxArtikelAnzahlLoaded
            If InStr(Artikelliste(i).AllergeneInfo, ComboBox_Allergiker1.Text) = False And InStr(Artikelliste(i).AllergeneInfo, ComboBox_Allergiker2.Text) = False And Artikelliste(i).AllergeneInfo <> "" Then
                ListBox_Allergiker.Items.Add(Artikelliste(i).Artikelbezeichnung)
            End If
        Next
    End Sub

    Private Sub Button_BarcodeSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_BarcodeSchliessen.Click
        Panel_Barcode.Visible = False
    End Sub

    Private Sub textbox_Barcode_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles textbox_Barcode.KeyUp
        Dim i As Integer
        Dim k As Integer = 0
        Dim artgefunden As Integer = 0

        ' Lookup runs only on Enter, so partial input is never searched.
        If e.KeyCode = Keys.Enter Then

            For i = 1 To MaxArtikelAnzahlLoaded
                ' Matches if the EAN contains the entered text or the article number equals it
                ' exactly. The first match from index 1 wins, and k stays 0 when nothing matches,
                ' because the list starts at 1.
                If textbox_Barcode.Text <> "" And (InStr(Artikelliste(i).EAN, textbox_Barcode.Text) <> 0 Or textbox_Barcode.Text = Artikelliste(i).Artikelnummer) Then
                    k = i
                    textbox_Barcode.Text = ""
                    Exit For
                End If
            Next


            If k = 0 Then
                Label8.Text = "nicht gefunden - nochmal scannen"
                textbox_Barcode.Text = ""
                textbox_Barcode.Focus()
            Else

                AktuelleArtikelnummer = Artikelliste(k).Artikelnummer
                AktuelleArtikelbezeichnung = Artikelliste(k).Artikelbezeichnung

                ' Modifier articles are booked as follow-up items onto the active booking, and the
                ' title shows both descriptions. Other articles are booked as new positions with
                ' quantity 1.
                If Artikelliste(k).Modifikator Then
                    BucheFolgeArtikel(AktuelleArtikelnummer, 1, AktiveBuchungsID, "", k)
                    lbl_Titel.Text = TischArtikelListe(AktiveBuchungsID).Bezeichnung & " - " & AktuelleArtikelbezeichnung
                    AktualisiereBuchungsListBox()
                    artgefunden = k
                Else
                    Bucheartikel(k, 1, -1)
                    AktualisiereBuchungsListBox()
                    artgefunden = k
                End If


                ' Offers follow-up articles only when the article defines some and is not itself a
                ' follow-up-only article.
                If artgefunden <> 0 And Artikelliste(artgefunden).FolgeartikelOpt <> "" And Artikelliste(artgefunden).NurFolgeArtikel = False Then
                    ZeigeFolgeArtikel(AktiveBuchungsID, artgefunden)
                End If

            End If
        End If

    End Sub

    Private Sub textbox_Barcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textbox_Barcode.TextChanged


    End Sub

    Sub StarteBarCodeEingabe()
        ' Places the barcode panel at a fixed position and focuses the textbox, so input lands
        ' where textbox_Barcode_KeyUp searches it on Enter.
        textbox_Barcode.Text = ""
        Label8.Text = "Scannen Sie jetzt den Barcode"
        Panel_Barcode.Height = 600
        Panel_Barcode.Top = 276
        Panel_Barcode.Left = 0
        Panel_Barcode.Visible = True
        textbox_Barcode.Focus()

    End Sub

    Private Sub Picturebox_xx_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Picturebox_xx.MouseDown
        ' In alternative navigation, NavigationsSeiten is a stack of page numbers indexed by
        ' depth. With depth 2 and pages [1,5,9], index 2 is cleared, depth becomes 1, and page 5
        ' is shown.
        If ProgrammSettings.AlternativeNavigation Then
            If NavigationsTiefe > 0 Then
                NavigationsSeiten(NavigationsTiefe) = 0
                NavigationsTiefe -= 1
                ZeigeTouchScreenTasten(NavigationsSeiten(NavigationsTiefe))
            End If
            ' At the root, the stack is recreated with 501 slots and page 1 at depth 0.
            If NavigationsTiefe = 0 Then
                ReDim NavigationsSeiten(500)
                NavigationsSeiten(0) = 1
            End If
        Else
            ' Standard navigation always jumps back to page 1 and collapses the menu panel.
            ZeigeTouchScreenTasten(1)
            Panel_menue.Height = 0
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub InputPanel1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputPanel1.EnabledChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SplittMengenVorgabe = 1
        ZeigeVorwahlButtons()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SplittMengenVorgabe = 2
        ZeigeVorwahlButtons()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SplittMengenVorgabe = 3
        ZeigeVorwahlButtons()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        SplittMengenVorgabe = 4
        ZeigeVorwahlButtons()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        SplittMengenVorgabe = 5
        ZeigeVorwahlButtons()
    End Sub

    Private Sub ZeigeVorwahlButtons()

        ' Resets all five buttons to khaki and then highlights the one matching
        ' SplittMengenVorgabe. A value outside 1..5 leaves none highlighted.
        Button1.BackColor = Color.Khaki
        Button2.BackColor = Color.Khaki
        Button3.BackColor = Color.Khaki
        Button4.BackColor = Color.Khaki
        Button5.BackColor = Color.Khaki
        Select Case SplittMengenVorgabe
            Case 1 : Button1.BackColor = Color.Yellow
            Case 2 : Button2.BackColor = Color.Yellow
            Case 3 : Button3.BackColor = Color.Yellow
            Case 4 : Button4.BackColor = Color.Yellow
            Case 5 : Button5.BackColor = Color.Yellow
        End Select
    End Sub


    Private Sub TextBox_Artikelsuche_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer

        InputPanel1.Enabled = True
        ' Refills the full article list only when the search box held text, and clears that text
        ' first.
        If TextBox_Artikelsuche.Text <> "" Then
            TextBox_Artikelsuche.Text = ""
            ListBox_Artikel.Items.Clear()

            For i = 1 To MaxArtikelAnzahlLoaded

                ' Pads the article number with four spaces and keeps the leftmost four characters,
                ' giving a fixed column. "12" becomes "12  ", and "123456" is cut to "1234".
                ListBox_Artikel.Items.Add(Microsoft.VisualBasic.Left(Artikelliste(i).Artikelnummer & "    ", 4) & " " & Artikelliste(i).Artikelbezeichnung)


            Next
        End If

    End Sub


    Private Sub TextBox_Artikelsuche_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Artikelsuche.LostFocus

        InputPanel1.Enabled = False

    End Sub

    Private Sub TextBox_Artikelsuche_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Artikelsuche.GotFocus
        Dim i As Integer

        InputPanel1.Enabled = True
        ' Setting Text to empty can raise TextChanged, which already restores the full list and
        ' resets the flag when a filter was active.
        TextBox_Artikelsuche.Text = ""

        ' ArtikelSuchauswahlAktiv is 1 while a filtered list is shown. The full list is rebuilt
        ' only in that case.
        If ArtikelSuchauswahlAktiv = 1 Then
            ArtikelSuchauswahlAktiv = 0
            ListBox_Artikel.Items.Clear()

            For i = 1 To MaxArtikelAnzahlLoaded

                ListBox_Artikel.Items.Add(Microsoft.VisualBasic.Left(Artikelliste(i).Artikelnummer & "    ", 4) & " " & Artikelliste(i).Artikelbezeichnung)


            Next
        End If

    End Sub

    Private Sub TextBox_Artikelsuche_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Artikelsuche.TextChanged
        Dim suchtext As String
        Dim i As Integer
        Dim ii As Integer

        ' Filtering starts at three characters. Description and number are compared
        ' case-insensitively, while the EAN is searched with the uppercased text. For example,
        ' "sch" matches "Schnitzel".
        If Len(TextBox_Artikelsuche.Text) > 2 Then
            ListBox_Artikel.Items.Clear()
            suchtext = UCase(TextBox_Artikelsuche.Text)
            For i = 1 To MaxArtikelAnzahlLoaded
                If InStr(UCase(Artikelliste(i).Artikelbezeichnung), suchtext) <> 0 Or InStr(UCase(Artikelliste(i).Artikelnummer), suchtext) <> 0 Or InStr(Artikelliste(i).EAN, suchtext) <> 0 Then
                    ListBox_Artikel.Items.Add(Microsoft.VisualBasic.Left(Artikelliste(i).Artikelnummer & "    ", 4) & " " & Artikelliste(i).Artikelbezeichnung)
                End If
            Next
            ArtikelSuchauswahlAktiv = 1
        End If
        ' Dropping below three characters restores the full list once. Clearing the flag stops
        ' this from repeating on every later keystroke.
        If Len(TextBox_Artikelsuche.Text) < 3 And ArtikelSuchauswahlAktiv = 1 Then
            ArtikelSuchauswahlAktiv = 0
            ListBox_Artikel.Items.Clear()
            For ii = 1 To MaxArtikelAnzahlLoaded

                ListBox_Artikel.Items.Add(Microsoft.VisualBasic.Left(Artikelliste(ii).Artikelnummer & "    ", 4) & " " & Artikelliste(ii).Artikelbezeichnung)

            Next

        End If


    End Sub

    Private Sub Button_BlaetternHoch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_BlaetternHoch.Click

        ' Paging up stops at level 1 and paging down stops at level 200, so a level starting in
        ' that range stays within 1..200.
        If AktuellePDAEbene >= 2 Then
            AktuellePDAEbene -= 1
            TextBox_Artikelsuche.Visible = False
            ZeigeTouchScreenTasten(AktuellePDAEbene)
            Panel_menue.Height = 0
        End If

    End Sub

    Private Sub Button_BlaetternRunter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_BlaetternRunter.Click

        If AktuellePDAEbene <= 199 Then
            AktuellePDAEbene += 1
            TextBox_Artikelsuche.Visible = False
            ZeigeTouchScreenTasten(AktuellePDAEbene)
            Panel_menue.Height = 0
        End If

    End Sub

End Class
