' Edits entries 0 to 10 of the shared SmartBenutzer data: selecting an entry loads its name,
' rights and display into the edit controls, and saving writes them back, calls
' SchreibeSmartBenutzer and renames the list item.
Option Explicit On
Option Infer Off

Public Class FRM_SmartUser
    ''' <summary>
    ''' Index of the entry shown in the edit controls; only Zeigebenutzer sets it.
    ''' </summary>
    Dim BenutzerInBearbeitung As Integer = 0

    Private Sub Button_Verlassen_Click(sender As Object, e As EventArgs) Handles Button_Verlassen.Click
        Me.Close()
    End Sub

    Private Sub BTN_Speichern_Click(sender As Object, e As EventArgs) Handles BTN_Speichern.Click
        SmartBenutzer(BenutzerInBearbeitung).Name = TextBox_SmartName.Text
        SmartBenutzer(BenutzerInBearbeitung).Rechte = ComboBox_SmartRechte.SelectedIndex
        SmartBenutzer(BenutzerInBearbeitung).Anzeige = ComboBox_SmartAnzeige.SelectedIndex
        SchreibeSmartBenutzer()
        ' Replaces the item in place; for example, entry 3 named Anna becomes "03 - Anna".
        ComboBox_SmartBenutzer.Items(BenutzerInBearbeitung) = BenutzerInBearbeitung.ToString("00") + " - " + SmartBenutzer(BenutzerInBearbeitung).Name
    End Sub

    Private Sub FRM_SmartUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AktualisiereBenutzer()
        ' This raises SelectedIndexChanged, which loads entry 0.
        ComboBox_SmartBenutzer.SelectedIndex = 0
    End Sub

    Private Sub AktualisiereBenutzer()
        Dim benutzer As Integer
        ComboBox_SmartBenutzer.Items.Clear()
        ' Item positions equal SmartBenutzer indices, which Zeigebenutzer relies on.
        For benutzer = 0 To 10
            ComboBox_SmartBenutzer.Items.Add(benutzer.ToString("00") + " - " + SmartBenutzer(benutzer).Name)
        Next
    End Sub

    Private Sub ComboBox_SmartBenutzer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_SmartBenutzer.SelectedIndexChanged
        Zeigebenutzer()
    End Sub

    Private Sub Zeigebenutzer()
        BenutzerInBearbeitung = ComboBox_SmartBenutzer.SelectedIndex
        TextBox_SmartName.Text = SmartBenutzer(BenutzerInBearbeitung).Name
        ComboBox_SmartRechte.SelectedIndex = SmartBenutzer(BenutzerInBearbeitung).Rechte
        ComboBox_SmartAnzeige.SelectedIndex = SmartBenutzer(BenutzerInBearbeitung).Anzeige

        ' Entry 0 is locked to rights index 3, which is stored only when saved.
        If BenutzerInBearbeitung = 0 Then
            ComboBox_SmartRechte.Enabled = False
            ComboBox_SmartRechte.SelectedIndex = 3
        Else
            ComboBox_SmartRechte.Enabled = True
        End If
    End Sub
End Class
