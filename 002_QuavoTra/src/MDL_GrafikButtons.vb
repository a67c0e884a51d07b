' Helpers for WinForms Paint and setup code that give buttons and panels rounded corners through a
' clipping Region and draw a horizontal colour gradient with centred white text. The colour
' helpers lighten BackColor per channel and clamp each channel at 255. The shared StringFormat
' fields are created once and reused on every paint call.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms

Module MDL_GrafikButtons

    ''' <summary>
    ''' Centres text both horizontally and vertically, and FarbVerlauf and FarbVerlaufPanel use it
    ''' for their captions.
    ''' </summary>
    Public _SF As New StringFormat() With {
            .Alignment = StringAlignment.Center,
            .LineAlignment = StringAlignment.Center
        }
    ''' <summary>
    ''' Centres text horizontally and places it against the bottom edge.
    ''' </summary>
    Public _SF1 As New StringFormat() With {
            .Alignment = StringAlignment.Center,
            .LineAlignment = StringAlignment.Far
        }

    ''' <summary>
    ''' Makes the button flat and borderless. The hover colour equals BackColor, so hovering shows
    ''' no change, and the pressed colour is 20 lighter per channel, e.g. (240,100,30) gives
    ''' (255,120,50).
    ''' </summary>
    Public Sub RoundButton(ByVal btn As Button, Optional LeftCornerText As String = "", Optional RightCornerText As String = "")
        btn.FlatStyle = FlatStyle.Flat
        btn.FlatAppearance.BorderSize = 0
        btn.FlatAppearance.MouseOverBackColor = btn.BackColor
        With btn
            Dim r As Integer = btn.BackColor.R + 20
            Dim g As Integer = btn.BackColor.G + 20
            Dim b As Integer = btn.BackColor.B + 20
            If r > 255 Then r = 255
            If g > 255 Then g = 255
            If b > 255 Then b = 255
            .FlatAppearance.MouseDownBackColor = Color.FromArgb(255, r, g, b)
        End With

        ' Three corners use a 10×10 arc and the bottom-right corner uses a 25×25 arc. GraphicsPath
        ' joins consecutive segments with straight lines, and Region clips both drawing and clicks
        ' to the shape.
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
        gp.StartFigure()
        gp.AddArc(New Rectangle(0, 0, 10, 10), 180, 90)
        gp.AddLine(10, 0, btn.Width - 10, 0)
        gp.AddArc(New Rectangle(btn.Width - 10, 0, 10, 10), -90, 90)
        gp.AddLine(btn.Width, 20, btn.Width, btn.Height - 10)
        gp.AddArc(New Rectangle(btn.Width - 25, btn.Height - 25, 25, 25), 0, 90)
        gp.AddLine(btn.Width - 10, btn.Height, 10, btn.Height)
        gp.AddArc(New Rectangle(0, btn.Height - 10, 10, 10), 90, 90)
        gp.CloseFigure()
        ' The path is disposed once the Region has been built from it.
        btn.Region = New Region(gp)
        gp.Dispose()
    End Sub
    ''' <summary>
    ''' Uses the same outline as RoundButton but with 20×20 arcs at three corners, and it leaves
    ''' colours and FlatStyle unchanged.
    ''' </summary>
    Public Sub RoundPanel(ByVal btn As Panel)
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
        gp.StartFigure()
        gp.AddArc(New Rectangle(0, 0, 20, 20), 180, 90)
        gp.AddLine(10, 0, btn.Width - 20, 0)
        gp.AddArc(New Rectangle(btn.Width - 20, 0, 20, 20), -90, 90)
        gp.AddLine(btn.Width, 20, btn.Width, btn.Height - 10)
        gp.AddArc(New Rectangle(btn.Width - 25, btn.Height - 25, 25, 25), 0, 90)
        gp.AddLine(btn.Width - 10, btn.Height, 20, btn.Height)
        gp.AddArc(New Rectangle(0, btn.Height - 20, 20, 20), 90, 90)
        gp.CloseFigure()
        btn.Region = New Region(gp)
        gp.Dispose()
    End Sub
    ''' <summary>
    ''' Meant for a Paint handler: it fills left to right from BackColor to a colour 40 lighter per
    ''' channel, e.g. (200,230,100) to (240,255,140), then draws the text in bold Arial 10.
    ''' </summary>
    Public Sub FarbVerlauf(ByVal But As Button, e As PaintEventArgs)
        Dim r As Integer = But.BackColor.R + 40
        Dim g As Integer = But.BackColor.G + 40
        Dim b As Integer = But.BackColor.B + 40
        If r > 255 Then r = 255
        If g > 255 Then g = 255
        If b > 255 Then b = 255

        With e.Graphics
            Using br As New LinearGradientBrush(But.ClientRectangle, But.BackColor, Color.FromArgb(255, r, g, b), LinearGradientMode.Horizontal)
                .FillRectangle(br, But.ClientRectangle)
                .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                .TextRenderingHint = TextRenderingHint.AntiAlias
                ' A new font is created and disposed on each paint.
                Dim _Font As New Drawing.Font("Arial", 10, FontStyle.Bold)
                .DrawString(But.Text, _Font, Brushes.White, But.ClientRectangle, _SF)
                _Font.Dispose()
            End Using
        End With
    End Sub
    Public Sub FarbVerlaufPanel(ByVal But As Panel, ByVal e As PaintEventArgs)
        ' LinearGradientBrush throws on a zero-width or zero-height rectangle, so a collapsed
        ' panel skips painting.
        If But.ClientRectangle.Width < 1 Or But.ClientRectangle.Height < 1 Then Exit Sub

        Dim r As Integer = But.BackColor.R + 40
        Dim g As Integer = But.BackColor.G + 40
        Dim b As Integer = But.BackColor.B + 40
        If r > 255 Then r = 255
        If g > 255 Then g = 255
        If b > 255 Then b = 255
        With e.Graphics
            Using br As New LinearGradientBrush(But.ClientRectangle, But.BackColor, Color.FromArgb(255, r, g, b), LinearGradientMode.Horizontal)
                .FillRectangle(br, But.ClientRectangle)
                .SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                .TextRenderingHint = TextRenderingHint.AntiAlias
                ' Unlike FarbVerlauf, this uses the panel's own Font, so no font is created or
                ' disposed here.
                .DrawString(But.Text, But.Font, Brushes.White, But.ClientRectangle, _SF)
            End Using
        End With
    End Sub

End Module
