Option Compare Text

''' <summary>
''' Rechnungsformulare (DruckFormular: Angaben je Formular, Logo) und die sechs Rechnungstexte (RTFTexteFuerRechnungen:
''' 0 Kopf, 1 Fuß, 2 Zimmerbuchung, 3 Bewirtung, 4/5 Infotexte). Gespeichert wird erst mit "speichern".
''' </summary>
Public Class frm_Rechnungslayout

    ''' <summary>
    ''' Maps a combo position to its DruckFormular index, because forms without Bezeichnung are
    ''' skipped; with names only in 1 and 4, position 1 gives 4.
    ''' </summary>
    Private FormularIndizes As New List(Of Integer)
    ''' <summary>
    ''' 0 means no form is shown yet, so FormularUebernehmen has nothing to copy back.
    ''' </summary>
    Private FormularIndex As Integer = 0
    ''' <summary>
    ''' Working copies of the six texts; RTFTexteFuerRechnungen changes only on save.
    ''' </summary>
    Private Texte(5) As String

    Private Sub frm_Rechnungslayout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Bezeichnung ist der Schlüssel, über den ErstelleRechnung das Formular findet, und bleibt daher fest.
        FelderAnlegen(TableLayoutPanel_Felder, GetType(DruckFormularStructure), "Bezeichnung")
        ' Reset before the first selection, so its handler does not copy the fields into a form
        ' from an earlier load.
        FormularIndex = 0
        FormularIndizes.Clear()
        ComboBox_Formular.Items.Clear()
        For i As Integer = 1 To UBound(DruckFormular)
            If DruckFormular(i).Bezeichnung <> "" Then
                FormularIndizes.Add(i)
                ComboBox_Formular.Items.Add(DruckFormular(i).Bezeichnung & " " & DruckFormular(i).IndividuelleBezeichnung)
            End If
        Next
        If ComboBox_Formular.Items.Count > 0 Then ComboBox_Formular.SelectedIndex = 0
        ' Filled before ComboBox_Text is set, because its handler reads Texte.
        For i As Integer = 0 To 5
            Texte(i) = RTFTexteFuerRechnungen(i)
        Next
        ' -1 first forces SelectedIndexChanged when setting 0, so the first text is always shown.
        ComboBox_Text.SelectedIndex = -1
        ComboBox_Text.SelectedIndex = 0
    End Sub

    Private Function FormularUebernehmen() As Boolean
        If FormularIndex = 0 Then Return True
        Try
            ' FelderLesen fills the fields into the current form; if it throws, the form keeps its
            ' old values and False is returned.
            DruckFormular(FormularIndex) = CType(FelderLesen(TableLayoutPanel_Felder, DruckFormular(FormularIndex)), DruckFormularStructure)
            Return True
        Catch ex As Exception
            MessageboxSelf("Bitte prüfen Sie die Zahlenfelder: " & ex.Message, "Rechnungslayout", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    Private Sub ComboBox_Formular_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Formular.SelectedIndexChanged
        If ComboBox_Formular.SelectedIndex < 0 Then Exit Sub
        FormularUebernehmen()
        ' FormularIndex changes only after the previous form's fields were copied back.
        FormularIndex = FormularIndizes(ComboBox_Formular.SelectedIndex)
        FelderZeigen(TableLayoutPanel_Felder, DruckFormular(FormularIndex))
    End Sub

    Private Sub ComboBox_Text_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Text.SelectedIndexChanged
        If ComboBox_Text.SelectedIndex >= 0 Then TextBox_Text.Text = Texte(ComboBox_Text.SelectedIndex)
    End Sub

    Private Sub TextBox_Text_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Text.TextChanged
        ' Each edit goes straight into the copy, so switching between texts keeps changes.
        If ComboBox_Text.SelectedIndex >= 0 Then Texte(ComboBox_Text.SelectedIndex) = TextBox_Text.Text
    End Sub

    Private Sub btn_speichern_Click(sender As Object, e As EventArgs) Handles btn_speichern.Click
        ' If the fields cannot be read, nothing is saved and the window stays open.
        If Not FormularUebernehmen() Then Exit Sub
        SpeichereDruckFormulare()
        For i As Integer = 0 To 5
            RTFTexteFuerRechnungen(i) = Texte(i)
        Next
        SchreibeRTFTexteFuerRechnungen()
        Close()
    End Sub

    Private Sub btn_schliessen_Click(sender As Object, e As EventArgs) Handles btn_schliessen.Click
        ' Nicht gespeicherte Änderungen an den Formularen verwerfen.
        LadeDruckFormulare()
        Close()
    End Sub

End Class
