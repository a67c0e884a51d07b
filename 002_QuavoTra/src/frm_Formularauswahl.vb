Option Compare Text

''' <summary>
''' Bei der Zahlungsart "Formular- und Druckerauswahl zeigen" wählt Abrechnung hier Formular und Drucker für diese eine
''' Rechnung: Ergebnis in FormularString und Druckervorwahlstring (beide leer = ohne Rechnungsdruck).
''' </summary>
Public Class frm_Formularauswahl

    Private Sub frm_Formularauswahl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox_Formular.Items.Clear()
        ' Gleicher Text wie Zahlungsarten(x).Formular, denn ErstelleRechnung sucht das Formular über die ersten 12 Zeichen.
        For i As Integer = 1 To UBound(DruckFormular)
            If DruckFormular(i).Bezeichnung <> "" Then ComboBox_Formular.Items.Add(DruckFormular(i).Bezeichnung & " " & DruckFormular(i).IndividuelleBezeichnung)
        Next
        If ComboBox_Formular.Items.Count > 0 Then ComboBox_Formular.SelectedIndex = 0
        DruckerListeFuellen()
        ComboBox_Drucker.Text = Druckervorwahlstring
    End Sub

    Private Sub DruckerListeFuellen()
        BefuelleComboMitDruckern(ComboBox_Drucker)
        ComboBox_Drucker.Items.Add("FlexX PDF Ansicht")
        ComboBox_Drucker.Items.Add("Email-Versand")
    End Sub

    Private Sub ComboBox_Drucker_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Drucker.SelectedIndexChanged
        If ComboBox_Drucker.Text = "add printer ..." Then
            frm_drucker.ShowDialog()
            DruckerListeFuellen()
            ComboBox_Drucker.Text = Druckervorwahlstring
        End If
    End Sub

    Private Sub btn_drucken_Click(sender As Object, e As EventArgs) Handles btn_drucken.Click
        If ComboBox_Formular.Text = "" Or ComboBox_Drucker.Text = "" Then Exit Sub
        FormularString = ComboBox_Formular.Text
        Druckervorwahlstring = ComboBox_Drucker.Text
        Close()
    End Sub

    Private Sub btn_ohneDruck_Click(sender As Object, e As EventArgs) Handles btn_ohneDruck.Click
        FormularString = ""
        Druckervorwahlstring = ""
        Close()
    End Sub

End Class
