<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Formularauswahl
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Formular = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Drucker = New System.Windows.Forms.ComboBox()
        Me.btn_drucken = New System.Windows.Forms.Button()
        Me.btn_ohneDruck = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Formular:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Drucker:"
        '
        'ComboBox_Formular
        '
        Me.ComboBox_Formular.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Formular.Location = New System.Drawing.Point(110, 14)
        Me.ComboBox_Formular.Name = "ComboBox_Formular"
        Me.ComboBox_Formular.Size = New System.Drawing.Size(400, 28)
        Me.ComboBox_Formular.TabIndex = 0
        '
        'ComboBox_Drucker
        '
        Me.ComboBox_Drucker.Location = New System.Drawing.Point(110, 58)
        Me.ComboBox_Drucker.Name = "ComboBox_Drucker"
        Me.ComboBox_Drucker.Size = New System.Drawing.Size(400, 28)
        Me.ComboBox_Drucker.TabIndex = 1
        '
        'btn_drucken
        '
        Me.btn_drucken.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_drucken.ForeColor = System.Drawing.Color.White
        Me.btn_drucken.Location = New System.Drawing.Point(12, 104)
        Me.btn_drucken.Name = "btn_drucken"
        Me.btn_drucken.Size = New System.Drawing.Size(300, 60)
        Me.btn_drucken.TabIndex = 2
        Me.btn_drucken.Text = "Rechnung drucken"
        Me.btn_drucken.UseVisualStyleBackColor = False
        '
        'btn_ohneDruck
        '
        Me.btn_ohneDruck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ohneDruck.Location = New System.Drawing.Point(322, 104)
        Me.btn_ohneDruck.Name = "btn_ohneDruck"
        Me.btn_ohneDruck.Size = New System.Drawing.Size(188, 60)
        Me.btn_ohneDruck.TabIndex = 3
        Me.btn_ohneDruck.Text = "ohne Rechnungsdruck"
        '
        'frm_Formularauswahl
        '
        Me.AcceptButton = Me.btn_drucken
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(524, 178)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox_Formular)
        Me.Controls.Add(Me.ComboBox_Drucker)
        Me.Controls.Add(Me.btn_drucken)
        Me.Controls.Add(Me.btn_ohneDruck)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 11.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_Formularauswahl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Formular- und Druckerauswahl"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox_Formular As ComboBox
    Friend WithEvents ComboBox_Drucker As ComboBox
    Friend WithEvents btn_drucken As Button
    Friend WithEvents btn_ohneDruck As Button
End Class
