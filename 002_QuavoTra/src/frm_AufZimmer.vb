' Lets the user pick a checked-in room and passes the choice back through the shared DruckDaten
' fields: room number, booking number and guest. On cancel or an empty list, these are set to an
' empty string, "-1" and an empty string. On load it calls LeseHS3CASHOUT, then fills the list
' from the Zimmer array. The search box narrows that list.
Option Compare Text

Imports System.ComponentModel

Public Class frm_AufZimmer

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        ' "-1" in ZimmerBuchungsNummer marks that no room was chosen; the load path writes the
        ' same values.
        DruckDaten.Zimmernummer = ""
        DruckDaten.ZimmerBuchungsNummer = "-1"
        DruckDaten.ZimmerGast = ""
        Me.Close()
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_buchen.Click
        ' With no selection the click is ignored and the form stays open.
        If listview_Zimmer.SelectedItems.Count = 0 Then Exit Sub
        ' Sub-item indexes follow the column order built in ZeigeZimmerInListView: 0 is the
        ' booking number, 1 the room and 2 the guest.
        DruckDaten.Zimmernummer = listview_Zimmer.SelectedItems(0).SubItems(1).Text
        DruckDaten.ZimmerBuchungsNummer = listview_Zimmer.SelectedItems(0).SubItems(0).Text
        DruckDaten.ZimmerGast = listview_Zimmer.SelectedItems(0).SubItems(2).Text
        Me.Close()
    End Sub

    Private Sub listview_Zimmer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listview_Zimmer.SelectedIndexChanged
        If listview_Zimmer.SelectedItems.Count > 0 Then
            btn_buchen.Enabled = True
            ' For room 12 the button reads "auf Zimmer 12 buchen".
            btn_buchen.Text = "auf Zimmer " & listview_Zimmer.SelectedItems(0).SubItems(1).Text & " buchen"
        End If
    End Sub

    Private Sub frm_AufZimmer_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the default help-cursor mode, so help is shown directly for this form's
        ' name.
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frm_AufZimmer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LeseHS3CASHOUT()
        ZeigeZimmerInListView()
        If listview_Zimmer.Items.Count = 0 Then
            MessageboxSelf("Keine eingecheckten Zimmer vorhanden!", "Keine Zimmer vorhanden", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DruckDaten.Zimmernummer = ""
            DruckDaten.ZimmerBuchungsNummer = "-1"
            DruckDaten.ZimmerGast = ""
            Me.Close()
        End If
    End Sub

    Sub ZeigeZimmerInListView()
        With listview_Zimmer
            ' Clear also removes the columns, so they are added again on every refresh.
            .Clear()
            .Columns.Add("ID", 145, HorizontalAlignment.Left)
            .Columns.Add("Zimmer", 120, HorizontalAlignment.Left)
            .Columns.Add("Gast", 480, HorizontalAlignment.Left)

        End With
        ' The scan starts at index 1 and stops at the first entry with an empty booking number, so
        ' rooms must fill the array without gaps.
        For d1 As Integer = 1 To 1000
            If Zimmer(d1).Buchungsnummer = "" Then
                Exit Sub
            Else
                With listview_Zimmer
                    ' An empty search shows every room; otherwise a case-insensitive substring of
                    ' guest, room or booking number matches, e.g. "MÜ" matches "Müller".
                    If TextBox_suche.Text = "" Or Zimmer(d1).Gastname.ToUpper.Contains(TextBox_suche.Text.ToUpper) Or Zimmer(d1).Zimmernummer.ToUpper.Contains(TextBox_suche.Text.ToUpper) Or Zimmer(d1).Buchungsnummer.ToUpper.Contains(TextBox_suche.Text.ToUpper) Then
                        Dim item As ListViewItem = .Items.Add(Zimmer(d1).Buchungsnummer)
                        item.UseItemStyleForSubItems = False
                        item.SubItems.Add(Zimmer(d1).Zimmernummer)
                        item.SubItems.Add(Zimmer(d1).Gastname)

                    End If
                End With
            End If

        Next
    End Sub

    Private Sub btn_sucheloeschen_Click(sender As Object, e As EventArgs) Handles btn_sucheloeschen.Click
        TextBox_suche.Text = ""
        Button_Aktualisieren_Click(sender, e)
    End Sub

    Private Sub Button_Aktualisieren_Click(sender As Object, e As EventArgs) Handles Button_Aktualisieren.Click
        ZeigeZimmerInListView()
    End Sub

    Private Sub TextBox_suche_TextChanged(sender As Object, e As EventArgs) Handles TextBox_suche.TextChanged

    End Sub

    Private Sub TextBox_suche_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_suche.KeyUp
        ' Enter refreshes only once the search holds at least three characters.
        If e.KeyCode = Keys.Enter And TextBox_suche.Text.Length > 2 Then
            Button_Aktualisieren_Click(sender, e)
        End If
    End Sub


End Class
