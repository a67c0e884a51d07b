' Shows log text files in a viewer form: the list of file names feeds a rich text box, which loads
' the chosen file as plain text. After loading, and after deleting and relisting, the last listed
' file is displayed.
Option Compare Text
Imports System.ComponentModel
Imports System.IO

Public Class frm_Logfiles
    Public Sub LogDateienListen()
        ListBox1.Items.Clear()
        ListBox1.Items.Add("Local_EventLog.txt")

        ' Only names ending in log.txt directly in the data directory match, and they are added as
        ' full paths, while the fixed first entry stays a bare name resolved against the working
        ' directory.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(FlexX_Datenverzeichnis, FileIO.SearchOption.SearchTopLevelOnly, "*log.txt")
            ListBox1.Items.Add(foundFile)
        Next
    End Sub


    Private Sub frm_Logfiles_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ' Cancelling stops the form's built-in help mode so the program's own help for this form
        ' is shown instead.
        e.Cancel = True
        Call ZeigeHilfe(Me.Name)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub frm_Logfiles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label_DieseKasse.Text = "Lokale Kassenkennung: " & GlobalHDDSN

        Call LogDateienListen()

        ' The fixed entry keeps the list from being empty, so with no matching files that entry is
        ' loaded.
        If ListBox1.Items.Count > 0 Then RichTextBox1.LoadFile(ListBox1.Items(ListBox1.Items.Count - 1).ToString, RichTextBoxStreamType.PlainText)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex >= 0 Then
            RichTextBox1.LoadFile(ListBox1.Items(ListBox1.SelectedIndex).ToString, RichTextBoxStreamType.PlainText)
        End If
    End Sub

    Private Sub btn_delete_Click(sender As Object, e As EventArgs)
        Dim Passwort As String

        Passwort = InputboxSelf("Bitte identifizieren Sie sich als torlevia.at Software Techniker:", "Admin-Code", "", False)
        If Microsoft.VisualBasic.Left(Passwort, 3) <> "***" Then Exit Sub

        ' Each selected file is deleted and logged in turn, and the list is rebuilt afterwards so
        ' removed entries disappear.
        For i As Integer = 0 To ListBox1.Items.Count - 1
            If ListBox1.GetSelected(i) Then
                File.Delete(ListBox1.Items(i).ToString)
                SchreibeAenderungsProtokollEintrag(0, 0, BedienerIndex, 0, "Logfile gelöscht: " & ListBox1.Items(i).ToString, "", 0)
            End If
        Next

        Call LogDateienListen()

        If ListBox1.Items.Count > 0 Then RichTextBox1.LoadFile(ListBox1.Items(ListBox1.Items.Count - 1).ToString, RichTextBoxStreamType.PlainText)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
