Option Compare Text

Imports System.ComponentModel

Public Class frm_tischuebergabe

    Private Sub btn_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        Me.Close()
    End Sub

    Private Sub frm_tischuebergabe_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        e.Cancel = True
        ZeigeHilfe(Me.Name)
        Cursor = Cursors.Default
        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds a two-column list of users whose entries are not locked and whose name is not empty.
    ''' Clear runs first so that columns are not added twice. Column 0 holds the array index as
    ''' text, and btn_buchen_Click parses it back from there.
    ''' </summary>
    Private Sub frm_tischuebergabe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With listview_Benutzer
            .Clear()
            .Columns.Add("ID", 100, HorizontalAlignment.Center)
            .Columns.Add("Benutzername", 600, HorizontalAlignment.Left)
        End With
        ' The loop runs from 1 through MaxBedienerAnzahlEver inclusive, so slot 0 of Bediener is
        ' never offered for selection.
        For i = 1 To MaxBedienerAnzahlEver
            If Not Bediener(i).gesperrt And Bediener(i).Name <> "" Then
                With listview_Benutzer.Items.Add(i.ToString)
                    .UseItemStyleForSubItems = False
                    .SubItems.Add(Bediener(i).Name)
                End With

            End If
        Next
    End Sub

    ''' <summary>
    ''' A double click goes through the same path as the button, including its guard against having
    ''' no selection.
    ''' </summary>
    Private Sub listview_Benutzer_DoubleClick(sender As Object, e As EventArgs) Handles listview_Benutzer.DoubleClick
        btn_buchen.PerformClick()
    End Sub

    ''' <summary>
    ''' Only a new selection enables the button and puts the user's name into its caption. Clearing
    ''' the selection leaves both as they were.
    ''' </summary>
    Private Sub listview_Benutzer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listview_Benutzer.SelectedIndexChanged
        If listview_Benutzer.SelectedItems.Count > 0 Then
            btn_buchen.Enabled = True
            btn_buchen.Text = "Tisch an " & listview_Benutzer.SelectedItems(0).SubItems(1).Text & " übergeben"
        End If
    End Sub

    ''' <summary>
    ''' Clicking with nothing selected does nothing. Closing through btn_abbrechen leaves
    ''' BedienerIndex unchanged, so the chosen user is known only through that shared value.
    ''' </summary>
    Private Sub btn_buchen_Click(sender As Object, e As EventArgs) Handles btn_buchen.Click
        If listview_Benutzer.SelectedItems.Count = 0 Then Exit Sub
        BedienerIndex = CInt(listview_Benutzer.SelectedItems(0).SubItems(0).Text)
        Me.Close()
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click

    End Sub
End Class
