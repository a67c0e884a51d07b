' Shows a message or input prompt and reports the user's answer through the shared
' GlobalDialogResult and GlobalInputResult values rather than the form's own DialogResult, so
' callers read those after the form closes. Each closing path sets GlobalDialogResult before
' calling Close. The focus handlers keep keyboard input on TextBox_Input when it is visible and
' otherwise on Button_Focus.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management
Imports IDEALSoftware.VpeProfessional.Communication

Public Class FRM_Messagebox

    ''' <summary>
    ''' Load only sets the first focus; Activated repeats the choice each time the form regains
    ''' focus.
    ''' </summary>
    Private Sub FRM_Messagebox_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If TextBox_Input.Visible = True Then
            TextBox_Input.Focus()
        Else
            Button_Focus.Focus()
        End If
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        GlobalInputResult = TextBox_Input.Text
        GlobalDialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel, No and Yes leave GlobalInputResult as it was, so only the OK paths and Escape write
    ''' it.
    ''' </summary>
    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        GlobalDialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button_No_Click(sender As Object, e As EventArgs) Handles Button_No.Click
        GlobalDialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub Button_Yes_Click(sender As Object, e As EventArgs) Handles Button_Yes.Click
        GlobalDialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub TextBox_Titel_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Titel.TextChanged

    End Sub

    ''' <summary>
    ''' Clicking the title box hands focus straight back, so the title never keeps the caret.
    ''' </summary>
    Private Sub TextBox_Titel_MouseClick(sender As Object, e As MouseEventArgs) Handles TextBox_Titel.MouseClick
        If TextBox_Input.Visible = True Then
            TextBox_Input.Focus()
        Else
            Button_Focus.Focus()
        End If
    End Sub

    Private Sub TextBox_Nachricht_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox_Nachricht_MouseClick(sender As Object, e As MouseEventArgs)
        If TextBox_Input.Visible = True Then
            TextBox_Input.Focus()
        Else
            Button_Focus.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With no visible input box, OK takes focus after Button_Focus whenever OK is shown, so Enter
    ''' or Space then presses OK.
    ''' </summary>
    Private Sub FRM_Messagebox_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If TextBox_Input.Visible = True Then
            TextBox_Input.Focus()
        Else
            Button_Focus.Focus()
            If Button_OK.Visible = True Then
                Button_OK.Focus()
            End If
        End If
    End Sub

    Private Sub TextBox_Input_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Input.TextChanged

    End Sub

    ''' <summary>
    ''' Runs on key release: Enter acts like OK, while Escape acts like Cancel and also clears
    ''' GlobalInputResult, which Button_Cancel does not.
    ''' </summary>
    Private Sub TextBox_Input_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Input.KeyUp
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            GlobalInputResult = TextBox_Input.Text
            GlobalDialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        ElseIf e.KeyCode = Windows.Forms.Keys.Escape Then
            GlobalDialogResult = Windows.Forms.DialogResult.Cancel
            GlobalInputResult = ""
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Clicking this picture behaves exactly like Button_OK.
    ''' </summary>
    Private Sub pic_bonitflexX_Click(sender As Object, e As EventArgs) Handles pic_bonitflexX.Click
        GlobalInputResult = TextBox_Input.Text
        GlobalDialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
