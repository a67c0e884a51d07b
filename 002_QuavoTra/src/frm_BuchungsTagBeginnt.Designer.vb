<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_BuchungsTagBeginnt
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_BuchungsTagBeginnt))
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_festlegen = New System.Windows.Forms.Button()
        Me.ComboBox_Tagesende = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(17, 19)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 183
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_festlegen
        '
        Me.btn_festlegen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_festlegen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_festlegen.Location = New System.Drawing.Point(489, 79)
        Me.btn_festlegen.Name = "btn_festlegen"
        Me.btn_festlegen.Size = New System.Drawing.Size(100, 35)
        Me.btn_festlegen.TabIndex = 187
        Me.btn_festlegen.Text = "festlegen"
        Me.btn_festlegen.UseVisualStyleBackColor = True
        '
        'ComboBox_Tagesende
        '
        Me.ComboBox_Tagesende.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Tagesende.FormattingEnabled = True
        Me.ComboBox_Tagesende.Items.AddRange(New Object() {"00:00", "01:00", "02:00", "03:00", "04:00", "05:00", "06:00", "07:00", "08:00", "09:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00", "20:00", "21:00", "21:00", "22:00", "23:00"})
        Me.ComboBox_Tagesende.Location = New System.Drawing.Point(397, 84)
        Me.ComboBox_Tagesende.Name = "ComboBox_Tagesende"
        Me.ComboBox_Tagesende.Size = New System.Drawing.Size(70, 27)
        Me.ComboBox_Tagesende.TabIndex = 185
        Me.ComboBox_Tagesende.Text = "05:00"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(13, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(367, 19)
        Me.Label3.TabIndex = 184
        Me.Label3.Text = "Der Buchungstag beginnt und endet um folgende Uhrzeit:"
        '
        'FRM_BuchungsTagBeginnt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(609, 138)
        Me.Controls.Add(Me.btn_festlegen)
        Me.Controls.Add(Me.ComboBox_Tagesende)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_BuchungsTagBeginnt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Buchungstag-Zeitgrenze definieren"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents btn_festlegen As Button
    Friend WithEvents ComboBox_Tagesende As ComboBox
    Friend WithEvents Label3 As Label
End Class
