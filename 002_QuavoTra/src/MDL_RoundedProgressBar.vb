' Draws a circular progress ring with a centered percentage text directly onto a Panel's window
' surface. BODrawProgress is meant to be called repeatedly: the module-level Back_ fields remember
' the previous call's colors, width, smoothing level, subtitle and percentage. Omitted arguments
' first fall back to those values and then to built-in defaults. The smooth path animates from the
' stored percentage to the new one. Drawing uses Graphics.FromHwnd rather than a Paint handler, so
' nothing here redraws the ring when the panel repaints. The smooth path blocks the calling thread
' with Thread.Sleep.
Option Compare Text

Imports System
Imports System.Drawing
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Module MDL_RoundedProgressBar

    ''' <summary>
    ''' State kept between calls; it feeds argument fallbacks and the animation start point.
    ''' </summary>
    Private Back_BarColor1 As Color
    Private Back_Barcolor2 As Color
    Private Back_BarWidth As Integer
    Private Back_Percentage As Integer
    Private Back_Smoothlevel As Integer
    Private Back_Subtitle As String

    'Background color can set by default font and widht etc default can be change for design view
    Public Sub BODrawProgress(ByVal DestPanel As Panel,
                              ByVal Percentage As Integer,
                              Optional ByVal BarColor1 As Color = Nothing,
                              Optional ByVal BarColor2 As Color = Nothing,
                              Optional ByVal BarWidth As Integer = Nothing,
                              Optional ByVal Smoothlevel As Integer = Nothing,
                              Optional ByVal SubTitle As String = "")

        'Default setting  if operator not selected something
        If BarColor1 = Nothing Then BarColor1 = Back_BarColor1
        ' Nothing means Color.Empty for colors and 0 for integers, so an explicit width or
        ' smoothing level of 0 is treated as omitted and replaced by the previous call's value.
        If BarColor2 = Nothing Then BarColor2 = Back_Barcolor2
        If BarWidth = Nothing Then BarWidth = Back_BarWidth
        If Smoothlevel = Nothing Then Smoothlevel = Back_Smoothlevel
        If SubTitle = "" Then SubTitle = Back_Subtitle

        ' Second-stage defaults apply only when no earlier call stored a value; the smoothing
        ' level has none, so it stays 0 and animation is off unless requested.
        If BarColor1 = Nothing Then BarColor1 = Color.Orange
        If BarColor2 = Nothing Then BarColor2 = Color.OrangeRed
        If BarWidth = Nothing Then BarWidth = 4

        'Percentage max 100 and min 0
        If Percentage > 100 Then Percentage = 100
        If Percentage < 0 Then Percentage = 0

        'Destpanel graphics
        Dim e As Graphics = Graphics.FromHwnd(DestPanel.Handle)

        'Dest panels rectangle space
        Dim pnlSpace As New Rectangle(0, 0, DestPanel.Width, DestPanel.Height)

        ' The ring is inset by BarWidth on all sides so the stroke stays inside the panel, e.g. a
        ' 100x100 panel with width 4 gives (4, 4, 92, 92).
        Dim progressSpace As New Rectangle(BarWidth, BarWidth, DestPanel.Width - BarWidth - BarWidth, DestPanel.Height - BarWidth - BarWidth)

        ' 3.6 degrees per percent, with the arcs starting at -90 (top) and running clockwise: 25%
        ' sweeps 90 degrees, and the gray rest starts at 0 and sweeps 270.
        Dim Degree As Single = 3.6 * Percentage
        Dim progressDegree As Single = 360.0 - Degree

        ' Both halves of the Or test the same condition, a rise of at least 2 over the stored
        ' value, so drops and one-step changes take the immediate branch.
        If Smoothlevel > 0 And Percentage <> 0 And Percentage <> 100 And (Back_Percentage - Percentage < -1 Or Percentage - Back_Percentage > 1) Then
            'With smooth hover progressbar
            Using indicator As New Pen(BarColor1, BarWidth), progress As New Pen(Color.LightGray, BarWidth)
                If Percentage = 0 Then e.Clear(DestPanel.BackColor)
                e.SmoothingMode = SmoothingMode.AntiAlias
                e.CompositingQuality = CompositingQuality.HighQuality
                e.PixelOffsetMode = PixelOffsetMode.HighQuality
                e.InterpolationMode = InterpolationMode.HighQualityBilinear
                ' Each step redraws the gray rest and the gradient arc, then sleeps; going from 20
                ' to 30 with smoothing level 5 draws 11 frames at 50 ms each.
                For count As Integer = Back_Percentage To Percentage
                    Degree = 3.6 * count
                    progressDegree = 360.0 - Degree
                    e.DrawArc(progress, progressSpace, Degree - 90, progressDegree)
                    Using gp As New GraphicsPath
                        gp.AddArc(BarWidth, BarWidth, (DestPanel.Width - BarWidth - BarWidth), (DestPanel.Height - BarWidth - BarWidth), -90, Degree)
                        ' The gradient spans the whole panel horizontally, so color depends on x
                        ' position rather than on progress.
                        Using GLB As New LinearGradientBrush(pnlSpace, BarColor1, BarColor2, 0), GPen As New Pen(GLB, BarWidth)
                            e.DrawPath(GPen, gp)
                        End Using
                    End Using
                    Thread.Sleep(Smoothlevel * 10)
                Next
            End Using
        Else
            'With percentage updown  progressbar
            Using indicator As New Pen(BarColor1, BarWidth), progress As New Pen(Color.LightGray, BarWidth)
                ' Between 0 and 100 nothing is cleared; the gray arc paints over any part that was
                ' colored by a previous higher value.
                If Percentage = 0 Or Percentage = 100 Then e.Clear(DestPanel.BackColor)
                e.SmoothingMode = SmoothingMode.AntiAlias
                e.CompositingQuality = CompositingQuality.HighQuality
                e.PixelOffsetMode = PixelOffsetMode.HighQuality
                e.InterpolationMode = InterpolationMode.HighQualityBilinear
                e.DrawArc(progress, progressSpace, Degree - 90, progressDegree)
                Using gp As New GraphicsPath
                    gp.AddArc(BarWidth, BarWidth, (DestPanel.Width - BarWidth - BarWidth), (DestPanel.Height - BarWidth - BarWidth), -90, Degree)
                    Using GLB As New LinearGradientBrush(pnlSpace, BarColor1, BarColor2, 0), GPen As New Pen(GLB, BarWidth)
                        e.DrawPath(GPen, gp)
                    End Using
                End Using
            End Using
        End If

        'Subtitle of progressbar

        If SubTitle <> "" Then
            ' With a subtitle the percent text is lifted by a seventh of its height, and the
            ' subtitle goes below it in a font one third the panel font size.
            Dim t As String = Percentage.ToString + "%"
            Dim strsize As SizeF = e.MeasureString(t, DestPanel.Font)
            Dim strHeight As Integer = strsize.Height
            Dim strpoint As New Point(progressSpace.Left + (progressSpace.Width / 2) - (strsize.Width / 2), CInt(progressSpace.Top + (progressSpace.Height / 2) - (strsize.Height / 2)) - CInt(strHeight / 7))
            Using bgBrush As New SolidBrush(DestPanel.BackColor), txtBrush As New SolidBrush(Color.Black)
                ' The background-colored rectangle erases the previous number, since the surface
                ' is not cleared.
                e.FillRectangle(bgBrush, New RectangleF(strpoint.X, strpoint.Y, strsize.Width, strsize.Height))
                e.DrawString(t, DestPanel.Font, txtBrush, strpoint)
                Using sTitleFont As New Font(DestPanel.Font.Name, DestPanel.Font.Size / 3, FontStyle.Regular)
                    ' The subtitle is centered horizontally, and its box width of panel width
                    ' minus twice stpX equals the measured subtitle width.
                    Dim stpX As Single = (DestPanel.Width - e.MeasureString(SubTitle, sTitleFont).Width) / 2
                    e.FillRectangle(bgBrush, New RectangleF(stpX, strpoint.Y + strsize.Height - 5, DestPanel.Width - (stpX * 2), e.MeasureString(SubTitle, sTitleFont).Height))
                    e.DrawString(SubTitle, sTitleFont, txtBrush, New RectangleF(stpX, strpoint.Y + strsize.Height - 5, DestPanel.Width - (stpX * 2), e.MeasureString(SubTitle, sTitleFont).Height))
                End Using
            End Using
        Else
            Dim t As String = Percentage.ToString + "%"
            Dim strsize As SizeF = e.MeasureString(t, DestPanel.Font)
            Dim strpoint As New Point(progressSpace.Left + (progressSpace.Width / 2) - (strsize.Width / 2), progressSpace.Top + (progressSpace.Height / 2) - (strsize.Height / 2))
            Using bgBrush As New SolidBrush(DestPanel.BackColor), txtBrush As New SolidBrush(Color.Black)
                e.FillRectangle(bgBrush, New RectangleF(strpoint.X, strpoint.Y, strsize.Width, strsize.Height))
                e.DrawString(t, DestPanel.Font, txtBrush, strpoint)
            End Using
        End If

        ' The Graphics was created here from the handle, so it is disposed here.
        e.Dispose()

        ' Stored for the next call's fallbacks and as the start of its animation.
        Back_BarColor1 = BarColor1
        Back_Barcolor2 = BarColor2
        Back_BarWidth = BarWidth
        Back_Percentage = Percentage
        Back_Smoothlevel = Smoothlevel
        Back_Subtitle = SubTitle
    End Sub
End Module
