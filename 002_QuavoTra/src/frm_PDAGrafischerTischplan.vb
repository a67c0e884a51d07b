Option Compare Text

Imports System.IO

''' <summary>
''' Tischpläne 1-4 der PDAs (Handhelds mit 240 Pixel Breite) bearbeiten: Elemente in TischplanElemente, gespeichert in
''' touch\PDATischplan{Plan}.bfpdat. PDATischplanElementeLaden liefert den Plan auch an den PDA-Sync (LOADTABLEPLAN).
''' </summary>
Public Class frm_PDAGrafischerTischplan

    ''' <summary>
    ''' Plan number from 1 to 4, taken as the combo index plus 1, and used both to pick the file and
    ''' in the save message.
    ''' </summary>
    Public AktuellerPlan As Integer = 1
    ''' <summary>
    ''' Index into TischplanElemente, where 0 means nothing is selected; the edit, delete, colour
    ''' and drag handlers all stop while it is 0.
    ''' </summary>
    Public AktuellesElement As Integer = 0
    ''' <summary>
    ''' True while WaehleElement fills the controls, so the ValueChanged events this raises are not
    ''' written back into the element.
    ''' </summary>
    Dim ZeigeGerade As Boolean = False
    ''' <summary>
    ''' Mouse offset inside the grabbed element: a click at (55, 40) on an element at (50, 30) gives
    ''' (5, 10), and the mouse at (100, 80) then moves it to (95, 70).
    ''' </summary>
    Dim Greifpunkt As Point

    Function PDATischplanDatei(Plan As Integer) As String
        ' The parts are joined without a separator, so FlexX_Datenverzeichnis must end with one;
        ' plan 2 gives ...Touch\PDATischplan2.bfpdat.
        Return FlexX_Datenverzeichnis & "Touch\PDATischplan" & Plan.ToString & ".bfpdat"
    End Function

    Sub PDATischplanElementeLaden(ByVal Plan As Integer)
        ' Reset before the file check, so a plan with no file opens empty instead of showing the
        ' previous plan's elements.
        ReDim TischplanElemente(200)
        If Not File.Exists(PDATischplanDatei(Plan)) Then Exit Sub
        Dim myFileStream As New FileStream(PDATischplanDatei(Plan), FileMode.Open, FileAccess.Read)
        TischplanElemente = Deserialize(Of TischplanElementeStructure())(myFileStream)
        myFileStream.Dispose()
        ' A shorter stored array is padded to index 200 so the loops from 1 to 200 stay in range;
        ' Preserve keeps the loaded entries.
        If UBound(TischplanElemente) < 200 Then ReDim Preserve TischplanElemente(200)
    End Sub

    Sub PDATischplanElementeSpeichern(ByVal Plan As Integer)
        ' Creates the Touch folder before the first save and does nothing if it already exists.
        Directory.CreateDirectory(Path.GetDirectoryName(PDATischplanDatei(Plan)))
        ' FileMode.Create replaces the whole file with the current array, inactive slots included.
        Dim myFileStream As New FileStream(PDATischplanDatei(Plan), FileMode.Create, FileAccess.Write)
        Serialize(myFileStream, TischplanElemente)
        myFileStream.Dispose()
    End Sub

    Private Sub frm_PDAGrafischerTischplan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting -1 first makes the change to 0 always raise SelectedIndexChanged, so plan 1 is
        ' loaded on open.
        ComboBox_Plan.SelectedIndex = -1
        ComboBox_Plan.SelectedIndex = 0
    End Sub

    Private Sub ComboBox_Plan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Plan.SelectedIndexChanged
        ' Ignores the -1 set in Load.
        If ComboBox_Plan.SelectedIndex < 0 Then Exit Sub
        AktuellerPlan = ComboBox_Plan.SelectedIndex + 1
        PDATischplanElementeLaden(AktuellerPlan)
        ' Switching plans reloads from the file, so unsaved edits to the previous plan are
        ' dropped.
        WaehleElement(0)
    End Sub

    Sub WaehleElement(Nr As Integer)
        AktuellesElement = Nr
        ZeigeGerade = True
        With TischplanElemente(Nr)
            ' Negative stored values are shown as 0.
            NumericUpDown_Tischnummer.Value = Math.Max(0, .Tischnummer)
            NumericUpDown_Links.Value = Math.Max(0, .links)
            NumericUpDown_Oben.Value = Math.Max(0, .oben)
            NumericUpDown_Breite.Value = Math.Max(0, .breite)
            NumericUpDown_Hoehe.Value = Math.Max(0, .hoehe)
            ComboBox_Bild.Text = .BackgroundImageBeschreibung & ""
            ' Slot 0 is not an element, so the colour button shows white.
            btn_Farbe.BackColor = If(Nr = 0, Color.White, .Color)
        End With
        ZeigeGerade = False
        Panel_Plan.Invalidate()
    End Sub

    Private Sub Element_Geaendert(sender As Object, e As EventArgs) Handles NumericUpDown_Tischnummer.ValueChanged, NumericUpDown_Links.ValueChanged, NumericUpDown_Oben.ValueChanged, NumericUpDown_Breite.ValueChanged, NumericUpDown_Hoehe.ValueChanged, ComboBox_Bild.TextChanged
        ' Each change writes all six fields from the controls at once, not only the changed one.
        If ZeigeGerade Or AktuellesElement = 0 Then Exit Sub
        With TischplanElemente(AktuellesElement)
            .Tischnummer = CInt(NumericUpDown_Tischnummer.Value)
            .links = CInt(NumericUpDown_Links.Value)
            .oben = CInt(NumericUpDown_Oben.Value)
            .breite = CInt(NumericUpDown_Breite.Value)
            .hoehe = CInt(NumericUpDown_Hoehe.Value)
            .BackgroundImageBeschreibung = ComboBox_Bild.Text
        End With
        Panel_Plan.Invalidate()
    End Sub

    Private Sub Panel_Plan_Paint(sender As Object, e As PaintEventArgs) Handles Panel_Plan.Paint
        ' Higher indices are drawn later and so lie on top; MouseDown searches in the reverse
        ' order to match.
        For i As Integer = 1 To 200
            With TischplanElemente(i)
                If Not .Aktiv Then Continue For
                Dim Rechteck As New Rectangle(.links, .oben, .breite, .hoehe)
                ' Wie am PDA: Bildelemente ohne Füllung, Tische mit Rahmen und Nummer.
                If .BackgroundImageBeschreibung = "" Then e.Graphics.FillRectangle(New SolidBrush(.Color), Rechteck)
                ' Tischnummer 0 marks a plain element without frame or number.
                If .Tischnummer <> 0 Then
                    e.Graphics.DrawRectangle(Pens.Black, Rechteck)
                    e.Graphics.DrawString(.Tischnummer.ToString, New Font("Tahoma", 8), Brushes.Black, .links + 3, .oben)
                End If
                If .BackgroundImageBeschreibung <> "" Then e.Graphics.DrawString(.BackgroundImageBeschreibung, New Font("Tahoma", 7), Brushes.Gray, Rechteck)
                ' The red selection frame is drawn last, over the element's own drawing.
                If i = AktuellesElement Then e.Graphics.DrawRectangle(New Pen(Color.Red, 2), Rechteck)
            End With
        Next
    End Sub

    Private Sub Panel_Plan_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel_Plan.MouseDown
        ' Das oberste (zuletzt gezeichnete) Element unter der Maus.
        For i As Integer = 200 To 1 Step -1
            With TischplanElemente(i)
                If .Aktiv AndAlso New Rectangle(.links, .oben, .breite, .hoehe).Contains(e.Location) Then
                    Greifpunkt = New Point(e.X - .links, e.Y - .oben)
                    WaehleElement(i)
                    Exit Sub
                End If
            End With
        Next
        ' A click on empty space clears the selection.
        WaehleElement(0)
    End Sub

    Private Sub Panel_Plan_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel_Plan.MouseMove
        ' Dragging works by setting the two controls, whose ValueChanged runs Element_Geaendert,
        ' which stores the position and repaints.
        If e.Button <> MouseButtons.Left Or AktuellesElement = 0 Then Exit Sub
        ' The position is kept between 0 and the control's Maximum; with Greifpunkt (5, 10) and
        ' the mouse at (3, 4), the element goes to (0, 0).
        NumericUpDown_Links.Value = Math.Min(NumericUpDown_Links.Maximum, Math.Max(0, e.X - Greifpunkt.X))
        NumericUpDown_Oben.Value = Math.Min(NumericUpDown_Oben.Maximum, Math.Max(0, e.Y - Greifpunkt.Y))
    End Sub

    Private Sub btn_neu_Click(sender As Object, e As EventArgs) Handles btn_neu.Click
        ' The first inactive slot is reused, including slots freed by deletion.
        For i As Integer = 1 To 200
            If Not TischplanElemente(i).Aktiv Then
                TischplanElemente(i) = New TischplanElementeStructure With {.Aktiv = True, .links = 10, .oben = 10, .breite = 40, .hoehe = 30,
                    .Color = Color.LightGray, .TextColor = Color.Black, .BackgroundImageBeschreibung = "",
                    .Tischnummer = TischplanElemente.Max(Function(t) If(t.Aktiv, t.Tischnummer, 0)) + 1}
                WaehleElement(i)
                Exit Sub
            End If
        Next
        MessageboxSelf("Ein Plan fasst höchstens 200 Elemente.", "Plan voll", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btn_loeschen_Click(sender As Object, e As EventArgs) Handles btn_loeschen.Click
        If AktuellesElement = 0 Then Exit Sub
        ' A default structure has Aktiv False, which frees the slot for btn_neu.
        TischplanElemente(AktuellesElement) = New TischplanElementeStructure
        WaehleElement(0)
    End Sub

    Private Sub btn_Farbe_Click(sender As Object, e As EventArgs) Handles btn_Farbe.Click
        If AktuellesElement = 0 Then Exit Sub
        ColorDialog1.Color = TischplanElemente(AktuellesElement).Color
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The colour does not pass through Element_Geaendert, so it is stored and repainted here.
        TischplanElemente(AktuellesElement).Color = ColorDialog1.Color
        btn_Farbe.BackColor = ColorDialog1.Color
        Panel_Plan.Invalidate()
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        ' Only the plan currently shown is written.
        PDATischplanElementeSpeichern(AktuellerPlan)
        SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "PDA Tischplan " & AktuellerPlan.ToString & " gespeichert", "", 0)
        MessageboxSelf("Der PDA-Tischplan " & AktuellerPlan.ToString & " wurde gespeichert.", "Gespeichert", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub btn_schließen_Click(sender As Object, e As EventArgs) Handles btn_schließen.Click
        ' Closing does not save.
        Me.Close()
    End Sub

End Class
