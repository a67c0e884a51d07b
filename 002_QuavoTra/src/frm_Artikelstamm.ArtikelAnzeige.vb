' Shows and maintains one article on the article master form. The current article is reread from
' the database and copied into the edit controls, its margin is computed and coloured, and its
' product photo is loaded from the data directory when the shop section is active. Two printer
' buttons rewrite Bondrucker1 for many rows at once through OleDb. The save button writes the
' edited article, can apply the search text as a one-time filter, and reselects the article in the
' list. Each button handler saves pending edits through GeaendertenArtikelSpeichern before
' reloading, and Option Compare Text makes string comparisons such as the empty-name checks
' case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class frm_Artikelstamm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every edit control from the Artikelliste entry at ArtikelIndexInBearbeitung, so that
    ''' index must point at a loaded entry before the call; the wait cursor set here is reset only
    ''' at the very end.
    ''' </summary>
    Sub ZeigeAktuellenArtikelAmFormular()
        Me.Cursor = Cursors.WaitCursor

        'Artikel neu einlesen, für den Fall, dass andere Benutzer in einem Netzwerk parallel Arbeiten
        mdl_Datenbank.LadeArtikelDatenbank(ArtikelIndexInBearbeitung, Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer)

        'Daten anzeigen
        TextBox_Artikelnummer.Enabled = False
        TextBox_Artikelnummer.Text = Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer
        TextBox_Artikelbezeichnung.Text = Artikelliste(ArtikelIndexInBearbeitung).Artikelbezeichnung
        ComboBox_Artikelgruppe.Text = Artikelliste(ArtikelIndexInBearbeitung).Artikelgruppe
        ComboBox_Speisenfolge.Text = Artikelliste(ArtikelIndexInBearbeitung).Speisenfolge
        TextBox_ArtikelZusatztext.Text = Artikelliste(ArtikelIndexInBearbeitung).Zusatztext
        TextBox_EAN.Text = Artikelliste(ArtikelIndexInBearbeitung).EAN
        TextBox_Shopreihung.Text = Artikelliste(ArtikelIndexInBearbeitung).Shopreihung.ToString
        TextBox_Webtext.Text = Artikelliste(ArtikelIndexInBearbeitung).Webtext
        ComboBox_Bondrucker1.Text = Artikelliste(ArtikelIndexInBearbeitung).Bondrucker1
        ComboBox_Bondrucker2.Text = Artikelliste(ArtikelIndexInBearbeitung).Bondrucker2
        ' Prices, purchase price and quantity scale values are shown with three decimals and tax
        ' rates with two; FormatNumber uses the separators of the current culture.
        TextBox_Preis1.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Preis1, 3)
        TextBox_Preis2.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Preis2, 3)
        TextBox_Preis3.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Preis3, 3)
        TextBox_Preis4.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Preis4, 3)
        TextBox_Preis5.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Preis5, 3)
        TextBox_Preis6.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Preis6, 3)
        ComboBox_Steuer1.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Steuer1, 2)
        ComboBox_Steuer2.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Steuer2, 2)
        ComboBox_Steuer3.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Steuer3, 2)
        ComboBox_Steuer4.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Steuer4, 2)
        ComboBox_Steuer5.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Steuer5, 2)
        ComboBox_Steuer6.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Steuer6, 2)
        TextBox_EK.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).EK, 3)
        TextBox_StaffelMenge.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).MengenStaffel, 3)
        TextBox_StaffelProzente.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).MengenProzent, 3)
        CheckBox_VariablerVerkaufspreis.Checked = Artikelliste(ArtikelIndexInBearbeitung).VariablerVerkaufspreis
        ComboBox_Lieferant.Text = Artikelliste(ArtikelIndexInBearbeitung).Lieferant
        TextBox_Lager1.Text = Artikelliste(ArtikelIndexInBearbeitung).Lager1.ToString
        TextBox_Lager2.Text = Artikelliste(ArtikelIndexInBearbeitung).Lager2.ToString
        TextBox_Lager3.Text = Artikelliste(ArtikelIndexInBearbeitung).Lager3.ToString
        TextBox_Mindestlagerstand.Text = FormatNumber(Artikelliste(ArtikelIndexInBearbeitung).Mindestlagerstand, 2)
        CheckBox_Waagenartikel.Checked = Artikelliste(ArtikelIndexInBearbeitung).Waagenartikel
        CheckBox_LagerstandAufArtikeltaste.Checked = Artikelliste(ArtikelIndexInBearbeitung).LagerstandAufTaste
        ComboBox_Gebinde.Text = Artikelliste(ArtikelIndexInBearbeitung).Gebinde
        CheckBox_Gutschein.Checked = Artikelliste(ArtikelIndexInBearbeitung).Gutschein
        CheckBox_Modifikator.Checked = Artikelliste(ArtikelIndexInBearbeitung).Modifikator
        CheckBox_AHKeinPreis.Checked = Artikelliste(ArtikelIndexInBearbeitung).KeinAHPreis
        CheckBox_KeinRabatt.Checked = Artikelliste(ArtikelIndexInBearbeitung).KeinRabatt
        TextBox_Allergene.Text = Artikelliste(ArtikelIndexInBearbeitung).AllergeneInfo
        TextBox_Folgeartikel.Text = Artikelliste(ArtikelIndexInBearbeitung).Folgeartikel
        TextBox_FolgeartikelOpt.Text = Artikelliste(ArtikelIndexInBearbeitung).FolgeartikelOpt
        CheckBox_NurFolgeArtikel.Checked = Artikelliste(ArtikelIndexInBearbeitung).NurFolgeArtikel
        ' The recipe is refreshed only while the Lager menu button is drawn white, which the code
        ' uses as the marker for the active section.
        If Button_MenueLager.ForeColor = Color.White Then ZeigeRezeptur()
        ' Without a purchase price there is nothing to relate a margin to, so the margin box is
        ' hidden; the values below are still computed but not seen.
        If Artikelliste(ArtikelIndexInBearbeitung).EK = 0 Then
            TextBox_spanne.Visible = False
        Else
            TextBox_spanne.Visible = True
        End If
        ' Removes the tax portion from Preis1 before comparing it with EK, e.g. Preis1 120 and
        ' Steuer1 20 gives 120 / 120 * 100 = 100.
        Dim Bruttopreis = Artikelliste(ArtikelIndexInBearbeitung).Preis1 / (100 + Artikelliste(ArtikelIndexInBearbeitung).Steuer1) * 100
        Dim spanne = Bruttopreis - Artikelliste(ArtikelIndexInBearbeitung).EK
        ' Markup relative to EK: with a tax-free price of 100 and EK 80, spanne is 20 and
        ' spanneprozent is (100 / 80 - 1) * 100 = 25, so the box shows a margin of 20 and 25%.
        Dim spanneprozent = ((Bruttopreis / Artikelliste(ArtikelIndexInBearbeitung).EK) - 1) * 100
        TextBox_spanne.Text = "Spanne: " & FormatNumber(spanne, 2) & " (" & FormatNumber(spanneprozent, 0) & "%)"
        ' Markups below 1 % are flagged red and those above 100 % green; the 25 % example stays
        ' white.
        Select Case spanneprozent
            Case Is < 1
                TextBox_spanne.BackColor = Color.OrangeRed
                TextBox_spanne.ForeColor = Color.White
            Case Is > 100
                TextBox_spanne.BackColor = Color.YellowGreen
                TextBox_spanne.ForeColor = Color.Black
            Case Else
                TextBox_spanne.BackColor = Color.White
                TextBox_spanne.ForeColor = Color.Black
        End Select

        'Bild vom Datenträger kopieren um Änderungen zuzulassen
        'Prüfung ob es ein Foto zu DIESEM Artikel gibt oder ein neues eingefügt werden soll
        If Button_MenueGastroshop.ForeColor = Color.White Then
            ' The photo file name is the article number plus .jpg in the Produktfotos folder of
            ' the data directory.
            Dim Artikelbildpfad As String = Path.Combine(FlexX_Datenverzeichnis, "Produktfotos", Artikelliste(ArtikelIndexInBearbeitung).Artikelnummer & ".jpg")
            Try
                ' The previous image is detached from the PictureBox before it is disposed, so the
                ' control never draws a disposed image.
                Dim altesBild As Image = PictureBox_Produktfoto.Image
                PictureBox_Produktfoto.Image = Nothing
                If altesBild IsNot Nothing Then altesBild.Dispose()
                If File.Exists(Artikelbildpfad) Then
                    PictureBox_Produktfoto.SizeMode = PictureBoxSizeMode.Zoom
                    ' Image.FromFile keeps the file locked while the image lives. Drawing it into
                    ' a new Bitmap and disposing the original at the end of the Using releases the
                    ' file, so it can be replaced or deleted while the copy is shown.
                    Using tmp As Image = Image.FromFile(Artikelbildpfad)
                    Dim bmp As Bitmap = New Bitmap(tmp.Width, tmp.Height)
                    Using Gr As Graphics = Graphics.FromImage(bmp)
                        Gr.InterpolationMode = InterpolationMode.HighQualityBicubic
                        Gr.DrawImage(tmp, 0, 0, tmp.Width, tmp.Height)
                    End Using
                    If PictureBox_Produktfoto.Image IsNot Nothing Then
                        PictureBox_Produktfoto.Image.Dispose()
                    End If
                    PictureBox_Produktfoto.Image = bmp
                    End Using
                Else
                    ' Articles without a photo show the placeholder resource centred rather than
                    ' zoomed.
                    PictureBox_Produktfoto.SizeMode = PictureBoxSizeMode.CenterImage
                    PictureBox_Produktfoto.Image = My.Resources.foto
                End If
            Catch ex As Exception
                ' Load errors such as an unreadable file are only reported, and the form continues
                ' with whatever image is set.
                MsgBox(ex.Message)
            End Try
            ' Pictures wider or taller than 1000 pixels get a warning that includes their size,
            ' e.g. "2000*1500".
            If PictureBox_Produktfoto.Image IsNot Nothing AndAlso (PictureBox_Produktfoto.Image.Width > 1000 Or PictureBox_Produktfoto.Image.Height > 1000) Then
                Label_BildZuGross.Visible = True
                Label_BildZuGross.Text = "Bild ist zu gro" & ChrW(223) & "!" & vbCrLf & PictureBox_Produktfoto.Image.Width.ToString & "*" & PictureBox_Produktfoto.Image.Height.ToString
            Else
                Label_BildZuGross.Visible = False
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Gives every article the printer stored on its article group. It runs one UPDATE per
    ''' non-empty group name among indices 1 to MaxArtikelGruppenEver, and a group with no printer
    ''' sets an empty string.
    ''' </summary>
    Private Sub btn_DruckerStapelzuweisung_Click(sender As Object, e As EventArgs) Handles btn_DruckerStapelzuweisung.Click
        Dim res As Integer = MessageboxSelf("Möchten Sie wirklich allen Artikel die in den Artikelgruppen vordefinierten Bondruckern zuweisen?", "Bondrucker Stapelzuweisung", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If res = vbNo Then Exit Sub
        ' Pending edits of the open article are written first, so they are already in the database
        ' before the bulk update runs and the list is reloaded.
        GeaendertenArtikelSpeichern()
        Dim sqlstatement As String
        Dim mycommand As OleDbCommand
        Using mydbConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "artikel.bfp; Jet OLEDB:Database Password=;")
        mydbConnection.Open()
        For i = 1 To MaxArtikelGruppenEver
            If Not Artikelgruppen(i).Name = "" Then
                ' OleDb binds the ? placeholders by position, so the parameters must be added in
                ' the order Bondrucker1, then Artikelgruppe; their names play no part in matching.
                sqlstatement = "Update Artikel Set Bondrucker1=? WHERE Artikelgruppe = ?;"
                mycommand = New OleDbCommand(sqlstatement, mydbConnection)
                mycommand.Parameters.AddWithValue("@Bondrucker1", If(Artikelgruppen(i).Bondrucker, ""))
                mycommand.Parameters.AddWithValue("@Artikelgruppe", Artikelgruppen(i).Name)
                mycommand.ExecuteNonQuery()
            End If
        Next
        End Using
        ' Reloads all articles and the list so that memory matches the updated table, then shows
        ' the new printer of the open article.
        LadeArtikelDatenbank(0, "")
        ZeigeArtikelInListview()
        ComboBox_Bondrucker1.Text = Artikelliste(ArtikelIndexInBearbeitung).Bondrucker1
    End Sub

    ''' <summary>
    ''' Sets the printer chosen in ComboBox_Bondrucker1 on every row of Artikel, since the UPDATE
    ''' has no WHERE clause, then reloads and jumps to the first article.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_Druckerzuweisung1.Click
        Dim res As Integer = MessageboxSelf("Möchten Sie wirklich allen Artikel den Bondrucker '" & ComboBox_Bondrucker1.Text & "' zuweisen?", "Gleicher Bondrucker für alle Artikel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If res = vbNo Then Exit Sub
        GeaendertenArtikelSpeichern()
        Dim sqlstatement As String
        Dim mycommand As OleDbCommand
        Using mydbConnection As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & FlexX_Datenverzeichnis & "artikel.bfp; Jet OLEDB:Database Password=;")
        mydbConnection.Open()
        sqlstatement = "Update Artikel Set Bondrucker1=?;"
        mycommand = New OleDbCommand(sqlstatement, mydbConnection)
        mycommand.Parameters.AddWithValue("@Bondrucker1", ComboBox_Bondrucker1.Text)
        mycommand.ExecuteNonQuery()
        End Using
        LadeArtikelDatenbank(0, "")
        ZeigeArtikelInListview()
        ' Article indices start at 1 while list view items start at 0, so index 1 pairs with
        ' Items(0).
        ArtikelIndexInBearbeitung = 1
        ZeigeAktuellenArtikelAmFormular()
        Me.listview_Artikel.Items(0).Selected = True
        Me.listview_Artikel.Items(0).Focused = True
        TextBox_Artikelbezeichnung.Focus()
    End Sub


    ''' <summary>
    ''' Validates and saves the open article, then reloads the list, filtered by the search box if
    ''' it holds text.
    ''' </summary>
    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        'Wenn noch da...
        Panel_Modifikatoren.Visible = False
        Panel_Alergene.Visible = False

        ' Article number and group are required; when either is empty, saving stops here without
        ' writing anything.
        If TextBox_Artikelnummer.Text = "" Then
            MsgBox("Bitte eine eindeutige Artikelnummer vergeben!")
            Exit Sub
        End If
        If ComboBox_Artikelgruppe.Text = "" Then
            MsgBox("Bitte eine Artikelgruppe wählen!")
            Exit Sub
        End If
        ' Non-numeric price or tax text is replaced by 0 before saving, so e.g. "abc" in the price
        ' box is stored as 0.
        If Not IsNumeric(TextBox_Preis1.Text) Then TextBox_Preis1.Text = "0"
        If Not IsNumeric(ComboBox_Steuer1.Text) Then ComboBox_Steuer1.Text = "0"
        GeaendertenArtikelSpeichern()
        If Not TextBox_suche.Text = "" Then
            ' Single quotes in the search text are doubled so they stay inside the quoted LIKE
            ' literals, e.g. 5'er becomes 5''er.
            Dim suchtext As String = TextBox_suche.Text.Replace("'", "''")
            ' The filter matches the text anywhere in the number, name, additional text, web text,
            ' EAN or supplier.
            ArtikelSucheSQLGlobal = " WHERE (Artikelnummer LIKE '%" & suchtext & "%' or Artikelbezeichnung LIKE '%" & suchtext & "%' or Zusatztext LIKE '%" & suchtext & "%' or Webtext LIKE '%" & suchtext & "%' or EAN LIKE '%" & suchtext & "%' or Lieferant LIKE '%" & suchtext & "%')"
        End If
        LadeArtikelDatenbank(0, "")
        ' The global filter is cleared right after the reload, so later loads are unfiltered
        ' again.
        ArtikelSucheSQLGlobal = ""
        ZeigeArtikelInListview()

        'Click selected
        listview_Artikel.Items(ArtikelIndexInBearbeitung - 1).Selected = True
        ' Selecting and scrolling to the row at ArtikelIndexInBearbeitung - 1 keeps the saved
        ' article highlighted in the reloaded list.
        listview_Artikel.Select()
        listview_Artikel.EnsureVisible(ArtikelIndexInBearbeitung - 1)
    End Sub

End Class
