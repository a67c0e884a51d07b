<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Datenverzeichnis
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Datenordner = New System.Windows.Forms.TextBox()
        Me.btn_durchsuchen = New System.Windows.Forms.Button()
        Me.btn_uebernehmen = New System.Windows.Forms.Button()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(600, 60)
        Me.Label1.Text = "Wählen Sie den Datenordner für Artikel, Umsätze und Einstellungen. Mehrere Kassenstationen können einen gemeinsamen Ordner im Netzwerk verwenden."
        '
        'TextBox_Datenordner
        '
        Me.TextBox_Datenordner.Location = New System.Drawing.Point(12, 80)
        Me.TextBox_Datenordner.Name = "TextBox_Datenordner"
        Me.TextBox_Datenordner.Size = New System.Drawing.Size(460, 24)
        Me.TextBox_Datenordner.TabIndex = 0
        '
        'btn_durchsuchen
        '
        Me.btn_durchsuchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_durchsuchen.Location = New System.Drawing.Point(482, 76)
        Me.btn_durchsuchen.Name = "btn_durchsuchen"
        Me.btn_durchsuchen.Size = New System.Drawing.Size(130, 32)
        Me.btn_durchsuchen.TabIndex = 1
        Me.btn_durchsuchen.Text = "durchsuchen ..."
        '
        'btn_uebernehmen
        '
        Me.btn_uebernehmen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_uebernehmen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_uebernehmen.ForeColor = System.Drawing.Color.White
        Me.btn_uebernehmen.Location = New System.Drawing.Point(12, 124)
        Me.btn_uebernehmen.Name = "btn_uebernehmen"
        Me.btn_uebernehmen.Size = New System.Drawing.Size(380, 50)
        Me.btn_uebernehmen.TabIndex = 2
        Me.btn_uebernehmen.Text = "Datenordner übernehmen"
        Me.btn_uebernehmen.UseVisualStyleBackColor = False
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Location = New System.Drawing.Point(402, 124)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(210, 50)
        Me.btn_abbrechen.TabIndex = 3
        Me.btn_abbrechen.Text = "abbrechen"
        '
        'frm_Datenverzeichnis
        '
        Me.AcceptButton = Me.btn_uebernehmen
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(626, 188)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_Datenordner)
        Me.Controls.Add(Me.btn_durchsuchen)
        Me.Controls.Add(Me.btn_uebernehmen)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Datenverzeichnis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datenordner wählen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_Datenordner As TextBox
    Friend WithEvents btn_durchsuchen As Button
    Friend WithEvents btn_uebernehmen As Button
    Friend WithEvents btn_abbrechen As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
End Class
