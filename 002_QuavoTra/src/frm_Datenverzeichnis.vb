Option Compare Text

Imports System.IO

''' <summary>
''' Datenordner wählen (erster Programmstart, Systemeinstellungen, Küchendisplay). Setzt FlexX_Datenverzeichnis und die
''' Einstellung; ohne Übernahme bleibt beides unverändert.
''' </summary>
Public Class frm_Datenverzeichnis

    ''' <summary>
    ''' Prefills the box with the current data folder, so accepting it unchanged keeps the same
    ''' folder and only adds a trailing separator if one is missing.
    ''' </summary>
    Private Sub frm_Datenverzeichnis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox_Datenordner.Text = FlexX_Datenverzeichnis
    End Sub

    Private Sub btn_durchsuchen_Click(sender As Object, e As EventArgs) Handles btn_durchsuchen.Click
        FolderBrowserDialog1.ShowNewFolderButton = True
        ' The browser opens at whatever is in the box, including a path typed by hand; cancelling
        ' the browser leaves the box as it was.
        FolderBrowserDialog1.SelectedPath = TextBox_Datenordner.Text
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then TextBox_Datenordner.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub btn_uebernehmen_Click(sender As Object, e As EventArgs) Handles btn_uebernehmen.Click
        Dim Ordner As String = Trim(TextBox_Datenordner.Text)
        ' A blank entry does nothing: no message is shown, nothing is saved, and the form stays
        ' open.
        If Ordner = "" Then Exit Sub
        ' Die Aufrufer hängen Dateinamen direkt an, daher endet der Ordner immer mit einem Trennzeichen.
        If Not Ordner.EndsWith("\") And Not Ordner.EndsWith("/") Then Ordner &= Path.DirectorySeparatorChar
        ' CreateDirectory also succeeds when the folder already exists, so this one call both
        ' checks the path and creates it. On failure the message is shown, the form stays open,
        ' and neither the variable nor the setting changes.
        Try
            Directory.CreateDirectory(Ordner)
        Catch ex As Exception
            MessageboxSelf("Der Datenordner '" & Ordner & "' kann nicht angelegt werden: " & ex.Message, "Datenordner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' The global and the saved setting are changed only after the folder is known to exist;
        ' Save keeps it for the next start.
        FlexX_Datenverzeichnis = Ordner
        My.Settings.FlexX_Datenverzeichnis = Ordner
        My.Settings.Save()
        Close()
    End Sub

    Private Sub btn_abbrechen_Click(sender As Object, e As EventArgs) Handles btn_abbrechen.Click
        Close()
    End Sub

End Class
