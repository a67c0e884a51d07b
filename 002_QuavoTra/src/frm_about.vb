''' <summary>
''' Paints the form background on every Paint event with a horizontal gradient that starts at the
''' form's BackColor on the left edge. The gradient's end point lies at twice the filled width, so
''' the right edge only gets about halfway to white. The filled rectangle is one pixel narrower and
''' shorter than the form's Width and Height.
''' </summary>
Public Class frm_about

    Private Sub frm_about_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub Farbverlauf_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim BreiteX = CType(sender, Control).Width - 1
        Dim BreiteY = CType(sender, Control).Height - 1

        Dim X1 As Integer = 0
        Dim Y1 As Integer = 0

        Using brush As New Drawing2D.LinearGradientBrush(New Point(X1, Y1),
                                                 New Point(X1 + BreiteX * 2, Y1),
                                                 CType(sender, Control).BackColor,
                                                 Color.White)
            e.Graphics.FillRectangle(brush, X1, Y1, BreiteX, BreiteY)
        End Using
    End Sub

    Private Sub txt_Statusausgabe_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub pic_bonitflexX_Click(sender As Object, e As EventArgs) Handles pic_bonitflexX.Click

    End Sub
End Class
