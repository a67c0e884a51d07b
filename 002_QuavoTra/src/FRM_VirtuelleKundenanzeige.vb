''' <summary>
''' Shows two text lines in a window whose position, size, colours and font size come from and are
''' saved back to user settings. Load restores the stored bounds and then redraws. Dragging with the
''' left button moves the window. The mouse wheel changes the font size and redraws. The redraw sets
''' the colour scheme, fits the window to the labels and stores the new size.
''' </summary>
Public Class FRM_VirtuelleKundenanzeige

    Private Sub FRM_VirtuelleKundenanzeige_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = My.Settings.VirtuelleKundenanzeigeLeft
        Me.Top = My.Settings.VirtuelleKundenanzeigeTop
        Me.Width = My.Settings.VirtuelleKundenanzeigeWidth
        Me.Height = My.Settings.VirtuelleKundenanzeigeHeight

        ' The redraw recomputes width and height from the labels, so the stored size just restored
        ' is overwritten by the fitted size.
        VirtuelleKundenanzeigeNeuZeichnen()
    End Sub

    Private Sub FRM_VirtuelleKundenanzeige_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove, _
        Label_Zeile1.MouseMove, Label_Zeile2.MouseMove
        If MouseButtons = Windows.Forms.MouseButtons.Left Then
            ' This puts the top-left corner 50 pixels left of and above the cursor. Settings are
            ' saved on every move event while the button is held.
            Me.Location = New Point(MousePosition.X - 50, MousePosition.Y - 50)
            My.Settings.VirtuelleKundenanzeigeLeft = Me.Left
            My.Settings.VirtuelleKundenanzeigeTop = Me.Top
            My.Settings.Save()
        End If
    End Sub

    Private Sub FRM_VirtuelleKundenanzeige_MouseWheel(sender As Object, e As MouseEventArgs) Handles Label_Zeile1.MouseWheel, _
        Label_Zeile2.MouseWheel, MyBase.MouseWheel
        If e.Delta > 0 Then
            ' The size stays within 7 to 200. For example, at 200 a further wheel-up leaves it at
            ' 200.
            If My.Settings.VirtuelleKundenanzeigeFontSize < 200 Then My.Settings.VirtuelleKundenanzeigeFontSize += 1
        Else
            If My.Settings.VirtuelleKundenanzeigeFontSize > 7 Then My.Settings.VirtuelleKundenanzeigeFontSize -= 1
        End If

        ' Both lines get twenty characters before the redraw, so the label widths it reads reflect
        ' that text rather than the previous content.
        Label_Zeile1.Text = "00000000000000000000"
        Label_Zeile2.Text = "00000000000000000000"
        VirtuelleKundenanzeigeNeuZeichnen()
    End Sub

    Public Sub VirtuelleKundenanzeigeNeuZeichnen()
        ' Only display types 4 and 5 change colours. Any other value keeps the current colours.
        If My.Settings.KundenDisplayArt = 4 Then
            Me.BackColor = Color.Black
            Label_Zeile1.BackColor = Color.Black
            Label_Zeile2.BackColor = Color.Black
            Label_Zeile1.ForeColor = Color.White
            Label_Zeile2.ForeColor = Color.White
        ElseIf My.Settings.KundenDisplayArt = 5 Then
            Me.BackColor = Color.White
            Label_Zeile1.BackColor = Color.White
            Label_Zeile2.BackColor = Color.White
            Label_Zeile1.ForeColor = Color.Black
            Label_Zeile2.ForeColor = Color.Black
        End If

        Label_Zeile1.Font = New System.Drawing.Font(Label_Zeile1.Font.Name, My.Settings.VirtuelleKundenanzeigeFontSize, FontStyle.Bold)
        ' The second line sits 2 pixels below the first. For example, a 40-pixel first line puts
        ' it at top 42.
        Label_Zeile2.Top = Label_Zeile1.Height + 2
        Label_Zeile2.Font = New System.Drawing.Font(Label_Zeile2.Font.Name, My.Settings.VirtuelleKundenanzeigeFontSize, FontStyle.Bold)

        Me.Width = Label_Zeile1.Width + 2
        If Me.Width < Label_Zeile2.Width Then Me.Width = Label_Zeile2.Width
        ' Twice the first line's height, so a 40-pixel line gives an 80-pixel window.
        Me.Height = Label_Zeile1.Height * 2

        My.Settings.VirtuelleKundenanzeigeWidth = Me.Width
        My.Settings.VirtuelleKundenanzeigeHeight = Me.Height
        My.Settings.Save()
    End Sub
End Class
