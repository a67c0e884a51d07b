Option Compare Text

''' <summary>
''' Kunden in Gast.bfp anlegen, ändern, löschen und wählen. Die Aufrufer geben den Kunden in GlobalKundennummer
''' (und GlobalKundenname) hinein und lesen ihn dort zurück; nach "übernehmen" steht er auch in KundenInfo.
''' Ohne Übernahme bleiben die Globals und KundenInfo so, wie sie vorher waren.
''' </summary>
Public Class frm_gast

    Private KundenInfoVorher As KundenStructure
    Private Uebernommen As Boolean

    Private Sub frm_gast_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The snapshot is taken before KundenInfo is cleared below, so closing without a takeover
        ' can hand back the caller's customer unchanged.
        KundenInfoVorher = KundenInfo
        Uebernommen = False
        With ListView_Kunden.Columns
            .Clear()
            .Add("Kundennummer", 110) : .Add("Name", 200) : .Add("Ort", 100) : .Add("Karte", 80)
        End With
        FelderAnlegen(TableLayoutPanel_Felder, GetType(KundenStructure))
        TextBox_Suche.Text = ""
        ' Called with Neuladen = True, it refills KundenListe from the database before the list is
        ' drawn. The customer passed in through GlobalKundennummer is loaded afterwards, so it
        ' ends up in the fields; an empty number leaves them blank.
        ZeigeKundenliste(True)
        KundenInfo = New KundenStructure
        If GlobalKundennummer <> "" Then LadeKundenDatenbank(GlobalKundennummer, "", "")
        FelderZeigen(TableLayoutPanel_Felder, KundenInfo)
    End Sub

    Private Sub ZeigeKundenliste(Neuladen As Boolean)
        ' Ein Leerzeichen als Bedingung lädt alle Kunden in KundenListe; die Suche filtert nur die Anzeige.
        If Neuladen Then LadeKundenDatenbank("", " ")
        ListView_Kunden.Items.Clear()
        For i As Integer = 1 To MaxKundenAnzahl
            With KundenListe(i)
                Dim Name As String = Trim(.Firma & " " & .Vorname & " " & .Nachname)
                ' Option Compare Text makes InStr case-insensitive, and a hit anywhere in the
                ' joined fields keeps the row, so "ber" finds Ort "Berlin". An empty search text
                ' makes InStr return 1, so nothing is filtered out.
                If InStr(.Kundennummer & " " & Name & " " & .Kurzname & " " & .Ort & " " & .Kartennummer, TextBox_Suche.Text) = 0 Then Continue For
                ListView_Kunden.Items.Add(.Kundennummer).SubItems.AddRange({Name, .Ort, .Kartennummer})
            End With
        Next
    End Sub

    Private Sub TextBox_Suche_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Suche.TextChanged
        ' Only the display is filtered here; KundenListe is not reloaded while typing.
        ZeigeKundenliste(False)
    End Sub

    Private Sub ListView_Kunden_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Kunden.SelectedIndexChanged
        If ListView_Kunden.SelectedItems.Count = 0 Then Exit Sub
        ' Loads the clicked customer by its number into KundenInfo, which the fields then show.
        LadeKundenDatenbank(ListView_Kunden.SelectedItems(0).Text, "", "")
        FelderZeigen(TableLayoutPanel_Felder, KundenInfo)
    End Sub

    Private Sub ListView_Kunden_DoubleClick(sender As Object, e As EventArgs) Handles ListView_Kunden.DoubleClick
        ' A double click takes over the customer through the same path as the button.
        btn_uebernehmen.PerformClick()
    End Sub

    Private Sub btn_neu_Click(sender As Object, e As EventArgs) Handles btn_neu.Click
        ' Nächste freie Nummer nach der höchsten numerischen Kundennummer.
        Dim Nummer As Long = 0
        For i As Integer = 1 To MaxKundenAnzahl
            ' Numbers that are not numeric are skipped. For "7", "12" and "A3" the new number is
            ' "13"; with no numeric number at all it is "1".
            If IsNumeric(KundenListe(i).Kundennummer) Then Nummer = Math.Max(Nummer, CLng(KundenListe(i).Kundennummer))
        Next
        KundenInfo = New KundenStructure With {.Kundennummer = (Nummer + 1).ToString}
        ' Clearing the selection keeps the list from pointing at another customer while the new
        ' one is shown.
        ListView_Kunden.SelectedItems.Clear()
        FelderZeigen(TableLayoutPanel_Felder, KundenInfo)
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        Try
            ' If FelderLesen throws, the assignment never happens, so KundenInfo and the database
            ' stay as they were.
            KundenInfo = CType(FelderLesen(TableLayoutPanel_Felder, KundenInfo), KundenStructure)
        Catch ex As Exception
            MessageboxSelf("Bitte prüfen Sie die Zahlenfelder: " & ex.Message, "Kundendaten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
        If KundenInfo.Kundennummer = "" Then
            MessageboxSelf("Bitte geben Sie eine Kundennummer ein!", "Kundendaten", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        AktualisiereKundeInDatenbank(KundenInfo.Kundennummer)
        ' The reload makes a new or renamed customer show up in the list.
        ZeigeKundenliste(True)
    End Sub

    Private Sub btn_loeschen_Click(sender As Object, e As EventArgs) Handles btn_loeschen.Click
        ' With an empty number, for example after a deletion, there is nothing to delete.
        If KundenInfo.Kundennummer = "" Then Exit Sub
        If MessageboxSelf("Möchten Sie den Kunden " & KundenInfo.Kundennummer & " wirklich löschen?", "Kunde löschen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        LoescheKundenAusDerDatenbank(KundenInfo.Kundennummer)
        KundenInfo = New KundenStructure
        FelderZeigen(TableLayoutPanel_Felder, KundenInfo)
        ZeigeKundenliste(True)
    End Sub

    Private Sub btn_uebernehmen_Click(sender As Object, e As EventArgs) Handles btn_uebernehmen.Click
        If KundenInfo.Kundennummer = "" Then Exit Sub
        ' KundenInfo is read again by number, so edits in the fields that were not saved are not
        ' taken over.
        LadeKundenDatenbank(KundenInfo.Kundennummer, "", "")
        GlobalKundennummer = KundenInfo.Kundennummer
        If KundenInfo.Kurzname <> "" Then
            GlobalKundenname = KundenInfo.Kurzname
        Else
            ' Trim removes only the outer spaces. Empty parts in the middle still leave double
            ' spaces inside the name.
            GlobalKundenname = Trim(KundenInfo.Anrede & " " & KundenInfo.Titel & " " & KundenInfo.Firma & " " & KundenInfo.Vorname & " " & KundenInfo.Nachname)
        End If
        ' The flag must be set before Close, because Close raises FormClosing, and that handler
        ' checks it.
        Uebernommen = True
        Close()
    End Sub

    Private Sub btn_schliessen_Click(sender As Object, e As EventArgs) Handles btn_schliessen.Click
        Close()
    End Sub

    Private Sub frm_gast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Without a takeover, the customer the caller had before is restored. The globals were
        ' never touched on that path.
        If Not Uebernommen Then KundenInfo = KundenInfoVorher
    End Sub

End Class
