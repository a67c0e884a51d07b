' Shows a lock screen that closes only when someone enters an AnmeldeCode of an unblocked
' operator. Option Compare Text makes that comparison ignore case. A click or a key release opens
' the on-screen keyboard and an input box. An empty entry or a code that matches nothing leaves
' the form open.
Option Compare Text
Public Class frm_KasseGesperrt
    Private Sub frm_KasseGesperrt_Click(sender As Object, e As EventArgs) Handles Me.Click
        ZeigeOnScreenTastatur()
        Dim Benutzerkennung As String
        Benutzerkennung = InputboxSelf("Bitte Benutzerkennung eingeben?", "Kasse entsperren", "", False)
        If Benutzerkennung = "" Then Exit Sub

        ' Scans operators 1 to MaxBedienerAnzahlEver - 1, so entry 0 is never checked.
        For intbed As Integer = 1 To MaxBedienerAnzahlEver - 1
            ' Or and And do not short-circuit, so all three codes and the blocked flag are
            ' evaluated each time.
            If (Benutzerkennung = Bediener(intbed).AnmeldeCode1 Or
                Benutzerkennung = Bediener(intbed).AnmeldeCode2 Or
                Benutzerkennung = Bediener(intbed).AnmeldeCode3) _
                And Bediener(intbed).gesperrt = False Then

                Me.Close()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub frm_KasseGesperrt_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        frm_KasseGesperrt_Click(sender, e)
    End Sub

    Private Sub frm_KasseGesperrt_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If My.Settings.KasseGesperrtBild <> "" Then
                ' If the image file fails to load, the empty Catch keeps the form's existing
                ' background.
                Me.BackgroundImage = System.Drawing.Image.FromFile(My.Settings.KasseGesperrtBild)
            Else
                Me.BackgroundImage = My.Resources.BFP_Background1
            End If

        Catch
        End Try

    End Sub
End Class
