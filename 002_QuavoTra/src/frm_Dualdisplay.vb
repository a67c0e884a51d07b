Option Compare Text

Imports System.IO

''' <summary>
''' Kundenmonitor auf dem zweiten Bildschirm: links die Buchungen des offenen Tisches (wie frm_buchen.ListView_Buchung),
''' rechts die Bilder aus DualDisplayOrdner als Slideshow, darüber bei Bedarf die Artikelinfo (Panel_Artikelinfo).
''' </summary>
Public Class frm_Dualdisplay

    Private Bilder As New List(Of String)
    Private BildNr As Integer

    Private Sub frm_Dualdisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Auf dem eingestellten zweiten Bildschirm randlos; mit nur einem Bildschirm als normales Fenster.
        If Screen.AllScreens.Length > 1 And My.Settings.DualDisplayBildschirmNummer < Screen.AllScreens.Length Then
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.Manual
            Bounds = Screen.AllScreens(My.Settings.DualDisplayBildschirmNummer).Bounds
        End If
        With ListView_Buchungen.Columns
            .Clear()
            .Add("Menge", 70, HorizontalAlignment.Right) : .Add("Artikel", 280) : .Add("Preis", 120, HorizontalAlignment.Right)
        End With
        LoescheBuchungen()
    End Sub

    ''' <summary>
    ''' Leert die Anzeige und übernimmt dabei die Einstellungen (Farben, Schrift, Texte, Bilder) neu.
    ''' </summary>
    Public Sub LoescheBuchungen()
        Dim Schrift As Font
        Try
            Schrift = New Font(My.Settings.DualDisplaySchriftart, My.Settings.DualDisplaySchriftgroesse)
        Catch
            Schrift = Font
        End Try
        BackColor = My.Settings.DualDisplayFarbe1
        ListView_Buchungen.BackColor = My.Settings.DualDisplayFarbe2
        ListView_Buchungen.Font = Schrift
        lbl_Standardtext1.Font = Schrift
        lbl_Standardtext2.Font = Schrift
        lbl_Standardtext1.Text = My.Settings.DualDisplayStandardtext1
        lbl_Standardtext2.Text = My.Settings.DualDisplayStandardtext2
        ListView_Buchungen.Items.Clear()
        ListView_Buchungen.Visible = Not My.Settings.NurSlideShow
        Panel_Artikelinfo.Visible = False

        Bilder.Clear()
        If My.Settings.DualDisplayOrdner <> "" AndAlso Directory.Exists(My.Settings.DualDisplayOrdner) Then
            For Each Datei As String In Directory.GetFiles(My.Settings.DualDisplayOrdner)
                If {".jpg", ".jpeg", ".png", ".gif", ".bmp"}.Contains(Path.GetExtension(Datei).ToLower) Then Bilder.Add(Datei)
            Next
        End If
        BildNr = 0
        Timer_Slideshow.Interval = Math.Max(1000, My.Settings.DualDisplayIntervall)
        Timer_Slideshow.Enabled = Bilder.Count > 1
        ZeigeBild()
    End Sub

    Private Sub ZeigeBild()
        If Bilder.Count = 0 Then
            pic_Werbung.Image = If(My.Settings.keinStandardbild, Nothing, My.Resources.quavotralogo)
            Exit Sub
        End If
        Try
            pic_Werbung.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(Bilder(BildNr Mod Bilder.Count))))
        Catch
            pic_Werbung.Image = Nothing
        End Try
    End Sub

    Private Sub Timer_Slideshow_Tick(sender As Object, e As EventArgs) Handles Timer_Slideshow.Tick
        BildNr += 1
        ZeigeBild()
    End Sub

    ''' <summary>
    ''' Übernimmt Menge, Artikel und Preis aus der Buchungsliste von frm_buchen (inkl. Summenzeile); während
    ''' frm_GegebenRueckgeld offen ist, zusätzlich Gegeben und Rückgeld.
    ''' </summary>
    Public Sub ZeigeBuchungen()
        ListView_Buchungen.Items.Clear()
        For Each Zeile As ListViewItem In frm_buchen.ListView_Buchung.Items
            If Zeile.SubItems.Count > 4 Then ListView_Buchungen.Items.Add(Zeile.SubItems(3).Text).SubItems.AddRange({Zeile.SubItems(2).Text, Zeile.SubItems(4).Text})
        Next
        If frm_GegebenRueckgeld.Visible And Gegeben > 0 Then
            ListView_Buchungen.Items.Add("").SubItems.AddRange({"Gegeben:", FormatNumber(Gegeben, 2)})
            ListView_Buchungen.Items.Add("").SubItems.AddRange({"Rückgeld:", FormatNumber(Rueckgeld, 2)})
        End If
        If ListView_Buchungen.Items.Count > 0 Then ListView_Buchungen.EnsureVisible(ListView_Buchungen.Items.Count - 1)
    End Sub

    Private Sub frm_Dualdisplay_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Der Kundenmonitor bleibt bestehen und wird nur versteckt.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

End Class
