' Provides a freehand drawing surface. Mouse strokes are painted straight into the PictureBox's
' bitmap, which is then saved as a JPEG or discarded. MouseDown starts a stroke at the cursor,
' MouseMove paints from lastPoint to each new position, and MouseUp ends the stroke. Load must run
' before any drawing, because it assigns the bitmap and the pen width w.
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Public Class frm_Handschriftlich

    ''' <summary>
    ''' Saves the drawing as a JPEG in the "Temp" folder of FlexX_Datenverzeichnis, named after
    ''' HandschriftlichBildName. Cancelling instead clears that name, so an empty name means nothing
    ''' was saved.
    ''' </summary>
    Private Sub btn_Speichern_Click(sender As Object, e As EventArgs) Handles btn_Speichern.Click
        ' The Temp folder must already exist, because nothing here creates it.
        PictureBox1.Image.Save(Path.Combine(FlexX_Datenverzeichnis, "Temp", HandschriftlichBildName & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
        Me.Close()
    End Sub

    Private Sub btn_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        HandschriftlichBildName = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' lastPoint is where the next segment starts. pdraw stays True from a left-button press until
    ''' any button is released.
    ''' </summary>
    Dim lastPoint As Point
    Dim pdraw As Boolean
    Dim cl As Color = Color.Black
    ''' <summary>
    ''' w is the stroke width in pixels. Load sets it from the saved setting, and the trackbar
    ''' changes it.
    ''' </summary>
    Dim w As Integer

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If e.Button = MouseButtons.Left Then
            pdraw = True
            lastPoint = e.Location
        End If
    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        ' Skipping an unchanged position avoids painting zero-length segments.
        If pdraw AndAlso e.Location <> lastPoint Then
            Using G = Graphics.FromImage(PictureBox1.Image)
                Using br As New SolidBrush(cl), pn As New Pen(cl, w)
                    ' A filled circle of diameter w at the joint rounds off the flat ends of wide
                    ' lines. For example, w = 8 fills an 8×8 ellipse from (lastPoint.X-4,
                    ' lastPoint.Y-4).
                    G.FillEllipse(br, lastPoint.X - w \ 2, lastPoint.Y - w \ 2, w, w)
                    G.DrawLine(pn, lastPoint, e.Location)
                End Using
                lastPoint = e.Location
            End Using
            ' Drawing into the Image does not repaint the control, so Refresh shows the new
            ' stroke.
            PictureBox1.Refresh()
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        pdraw = False
    End Sub

    Private Sub frm_Handschriftlich_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.TrackBar_Strichstaerke.Value = My.Settings.HandschriftlichStrichstaerke
        w = My.Settings.HandschriftlichStrichstaerke
        lbl_Artikel.Text = "Handschriftliche Information zu " & vbCrLf & Artikelliste(VariablerPreisArtikelIndex).Artikelbezeichnung & "(" & HandschriftlichBildName & ")"

        PictureBox1.Image = (My.Resources.weiss800x5001)
    End Sub

    Private Sub TrackBar_Strichstaerke_Scroll(sender As Object, e As EventArgs) Handles TrackBar_Strichstaerke.Scroll
        ' Writing the width back to settings lets Load restore it next time.
        My.Settings.HandschriftlichStrichstaerke = TrackBar_Strichstaerke.Value
        w = TrackBar_Strichstaerke.Value

    End Sub
End Class
