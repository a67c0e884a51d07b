''' <summary>
''' Form for planned price changes: two buttons copy planned prices into the active price slots of
''' every loaded article, and a third clears the planned prices. Each bulk action asks for
''' confirmation, shows a wait cursor, logs itself, calls LadeArtikelDatenbank(0, "") and walks
''' Artikelliste, then writes each changed article back with AktualisiereArtikelInDatenbank. The two
''' copy actions store a timestamp in My.Settings, which Load shows again. A free-text note is kept
''' in My.Settings between openings.
''' </summary>
Public Class frm_Preisplanung

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        Me.Close()
    End Sub


    Private Sub Button_NormalpreisKopieren_Click(sender As Object, e As EventArgs) Handles Button_NormalpreisKopieren.Click

        Dim Antwort = MessageboxSelf("Möchten Sie wirklich alle Normalverkaufspreise durch Preis und Steuer von Artikelpreis4 ersetzen?", "Alle Preise ersetzen.", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If Antwort = DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor paint before the long loop blocks the UI thread.
        Application.DoEvents()
        ErrorLog("Artikelpreise 4 auf 1 kopiert", False)
        LadeArtikelDatenbank(0, "")

        Dim i As Integer

        ' Runs from 1 to MaxArtikelAnzahlLoaded inclusive, so slot 0 of Artikelliste is never
        ' touched.
        For i = 1 To MaxArtikelAnzahlLoaded
            ' A planned price of zero means nothing is planned, so the article keeps its current
            ' price and tax. For example, Preis4 = 0 and Preis1 = 2.50 leaves 2.50. Only articles
            ' that change are written back.
            If Artikelliste(i).Preis4 = 0 Then
            Else
                Artikelliste(i).Preis1 = Artikelliste(i).Preis4
                Artikelliste(i).Steuer1 = Artikelliste(i).Steuer4
                AktualisiereArtikelInDatenbank(i)
            End If
        Next

        ' The same text goes into the setting and the label, so the label shows it again on the
        ' next Load.
        My.Settings.GeplantePreiseDatum1 = Now.ToString()
        Label_ZuletztPreisKopiert1.Text = My.Settings.GeplantePreiseDatum1

        Me.Cursor = Cursors.Default
        MessageboxSelf("Abgeschlossen", "Alle Preise ersetzen.", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub Button_AusserhausPreisKopieren_Click(sender As Object, e As EventArgs) Handles Button_AusserhausPreisKopieren.Click

        Dim Antwort = MessageboxSelf("Möchten Sie wirklich alle Ausser Haus Preise durch Preis und Steuer von Artikelpreis5 ersetzen?", "Alle Preise ersetzen.", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If Antwort = DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ErrorLog("Artikelpreise 5 auf 6 kopiert", False)
        LadeArtikelDatenbank(0, "")

        Dim i As Integer

        For i = 1 To MaxArtikelAnzahlLoaded
            ' Same rule as for Preis4: a Preis5 of zero leaves Preis6 and Steuer6 unchanged.
            If Artikelliste(i).Preis5 = 0 Then
            Else
                Artikelliste(i).Preis6 = Artikelliste(i).Preis5
                Artikelliste(i).Steuer6 = Artikelliste(i).Steuer5
                AktualisiereArtikelInDatenbank(i)
            End If
        Next

        My.Settings.GeplantePreiseDatum6 = Now.ToString()
        Label_ZuletztPreisKopiert6.Text = My.Settings.GeplantePreiseDatum6
        Me.Cursor = Cursors.Default

        MessageboxSelf("Abgeschlossen", "Alle Preise ersetzen.", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub frm_Preisplanung_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label_ZuletztPreisKopiert1.Text = My.Settings.GeplantePreiseDatum1
        Label_ZuletztPreisKopiert6.Text = My.Settings.GeplantePreiseDatum6

        TextBox_InternerHinweis.Text = My.Settings.GeplantePreiseHinweis
    End Sub

    Private Sub frm_Preisplanung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the note on every close, including closes through the close button, so Load can
        ' restore it.
        My.Settings.GeplantePreiseHinweis = TextBox_InternerHinweis.Text
    End Sub

    Private Sub Button_Preisnullen_Click(sender As Object, e As EventArgs) Handles Button_Preisnullen.Click

        Dim Antwort = MessageboxSelf("Möchten Sie wirklich bei allen Artikeln Preis 4 und Preis 5 auf Null (0,00) stellen?", "Preise resetten.", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If Antwort = DialogResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ErrorLog("Artikelpreise 4 auf 5 nullgestellt", False)
        LadeArtikelDatenbank(0, "")
        Dim i As Integer

        ' Every loaded article is written here without a check. Both planned taxes are reset to
        ' Steuer1, so a newly entered plan price starts with the normal tax rate. No timestamp is
        ' recorded.
        For i = 1 To MaxArtikelAnzahlLoaded
            Artikelliste(i).Preis4 = 0
            Artikelliste(i).Steuer4 = Artikelliste(i).Steuer1
            Artikelliste(i).Preis5 = 0
            Artikelliste(i).Steuer5 = Artikelliste(i).Steuer1
            AktualisiereArtikelInDatenbank(i)
        Next
        Me.Cursor = Cursors.Default

        MessageboxSelf("Abgeschlossen", "Alle Preise auf Null gestellt.", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub
End Class
