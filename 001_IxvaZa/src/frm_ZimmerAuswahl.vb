''' <summary>
''' Lets the user pick an occupied room and returns its booking number through the shared
''' ZimmerNummerEingabe, which cancelling clears. On load, each room from 1 to 1000 with a booking
''' number gets a list row, and ZimmerIndizes maps that row back to its room index. Selecting a row
''' labels and enables the confirm button, which just closes the form.
''' </summary>
Public Class frm_ZimmerAuswahl

    ''' <summary>
    ''' Parallel to the list items: entry n holds the Zimmer index shown in row n, so both are
    ''' cleared and filled together.
    ''' </summary>
    Private ZimmerIndizes As New List(Of Integer)

    Private Sub btn_beenden_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Abbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_beenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_beenden.Click
        Me.Close()
    End Sub

    Private Sub ListBox_Tische_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btn_Abbruch_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbruch.Click

        ' Drops any booking number set by an earlier selection.
        ZimmerNummerEingabe = ""
        Me.Close()

    End Sub

    Private Sub frm_ZimmerAuswahl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResizeControls(Me, FensterBreite, FensterHoehe)

        If Global_Width > 300 Then
            ListBox_Zimmer.Font = New System.Drawing.Font("Courier New", 8, System.Drawing.FontStyle.Bold)
        Else
            ListBox_Zimmer.Font = New System.Drawing.Font("Courier New", 10, System.Drawing.FontStyle.Regular)
        End If
        ListBox_Zimmer.Items.Clear()
        ZimmerIndizes.Clear()
        For i As Integer = 1 To 1000

            If Zimmer(i).Buchungsnummer <> "" Then

                ' Pads and cuts the room number to four characters, e.g. "12" becomes "12  ", so
                ' names align in the fixed-width font.
                ListBox_Zimmer.Items.Add(Strings.Left(Zimmer(i).Zimmernummer & "    ", 4) & " " & Zimmer(i).Gastname)
                ZimmerIndizes.Add(i)

            End If

        Next
        btn_beenden.Enabled = False

    End Sub

    Private Sub ListBox_Zimmer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_Zimmer.SelectedIndexChanged
        ' Skips the -1 sent when nothing is selected.
        If ListBox_Zimmer.SelectedIndex < 0 OrElse ListBox_Zimmer.SelectedIndex >= ZimmerIndizes.Count Then Exit Sub
        Dim Zimmernummer As Integer = ZimmerIndizes(ListBox_Zimmer.SelectedIndex)
        btn_beenden.Text = "Auf Zimmer " & Zimmer(Zimmernummer).Zimmernummer
        ZimmerNummerEingabe = Zimmer(Zimmernummer).Buchungsnummer
        btn_beenden.Enabled = True

    End Sub
End Class
