Imports QuavoTra

' Beantwortet in Tests die modalen Fenster des Programms: ein Timer des UI-Threads (er läuft auch in den Schleifen
' von ShowDialog) sucht offene Fenster und führt die für sie vorgemerkte Antwort aus. Eine Meldung (FRM_Messagebox),
' für die nichts vorgemerkt ist, wird mit OK, Nein oder Abbrechen geschlossen, eine modale Druckerfrage
' (frm_Zahlungsarten) nach drei Sekunden, damit kein Test hängen bleibt.
Public Module Dialoge
    Public ReadOnly Meldungen As New List(Of String)
    Private ReadOnly Antworten As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private WithEvents Uhr As Timer
    Private ReadOnly Gesehen As New Dictionary(Of Form, Date)

    ' Merkt eine Antwort für das nächste sichtbare Fenster mit diesem Namen (Form.Name oder Klassenname) vor.
    Public Sub Beantworte(fenster As String, antwort As Action(Of Form))
        Antworten.Add(New KeyValuePair(Of String, Action(Of Form))(fenster, antwort))
        Starte()
    End Sub

    ' Startet den Timer (Kasse.Starte tut es), damit auch eine unerwartete erste Meldung geschlossen wird.
    Public Sub Starte()
        If Uhr Is Nothing Then
            Uhr = New Timer With {.Interval = 100}
            Uhr.Start()
        End If
    End Sub

    ' Die nächste Meldung mit dieser Taste (Button_OK, Button_Yes, Button_No, Button_Cancel) beantworten, optional mit Eingabe.
    Public Sub Klicke(taste As String, Optional eingabe As String = Nothing)
        Beantworte("FRM_Messagebox", Sub(f)
                                         If eingabe IsNot Nothing Then f.Controls.Find("TextBox_Input", True)(0).Text = eingabe
                                         CType(f.Controls.Find(taste, True)(0), Button).PerformClick()
                                     End Sub)
    End Sub

    ' Lässt die Ereignisse des UI-Threads laufen, bis die Bedingung gilt (höchstens sekunden).
    Public Function WarteBis(bedingung As Func(Of Boolean), Optional sekunden As Double = 10) As Boolean
        Dim ende = Now.AddSeconds(sekunden)
        While Not bedingung() AndAlso Now < ende
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return bedingung()
    End Function

    Private Sub Uhr_Tick(sender As Object, e As EventArgs) Handles Uhr.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            Dim i = Antworten.FindIndex(Function(a) a.Key = f.Name OrElse a.Key = f.GetType.Name)
            If TypeOf f Is FRM_Messagebox AndAlso f.Tag Is Nothing Then
                f.Tag = "gesehen"
                Meldungen.Add(CType(f, FRM_Messagebox).Label_Nachricht.Text)
            End If
            If i >= 0 Then
                Dim a = Antworten(i)
                Antworten.RemoveAt(i)
                f.Tag = "beantwortet"
                ' nach dem Tick ausführen: ein Timer tickt unter Mono nicht, solange sein Tick läuft (Folgedialoge)
                f.BeginInvoke(a.Value, f)
                Return
            ElseIf TypeOf f Is frm_Zahlungsarten AndAlso f.Modal Then
                ' die Frage nach dem Standarddrucker beim Rechnungsdruck ("Standard"), für die nichts vorgemerkt ist
                If Not Gesehen.ContainsKey(f) Then Gesehen(f) = Now
                If Now > Gesehen(f).AddSeconds(3) Then Gesehen.Remove(f) : f.BeginInvoke(New Action(AddressOf f.Close)) : Return
            ElseIf TypeOf f Is FRM_Messagebox AndAlso f.Tag IsNot "beantwortet" Then
                Dim m = CType(f, FRM_Messagebox)
                For Each b In {m.Button_OK, m.Button_No, m.Button_Cancel}
                    If b.Visible Then b.PerformClick() : Return
                Next
            End If
        Next
    End Sub
End Module
