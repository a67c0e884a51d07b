<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Messagebox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Messagebox))
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.TextBox_Titel = New System.Windows.Forms.TextBox()
        Me.Button_No = New System.Windows.Forms.Button()
        Me.Button_Yes = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Button_Focus = New System.Windows.Forms.Button()
        Me.PictureBox_Fragezeichen = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Information = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Error = New System.Windows.Forms.PictureBox()
        Me.TextBox_Input = New System.Windows.Forms.TextBox()
        Me.Label_Nachricht = New System.Windows.Forms.Label()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Fragezeichen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Information, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Error, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 12)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 67
        Me.pic_bonitflexX.TabStop = False
        '
        'Button_OK
        '
        Me.Button_OK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_OK.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_OK.Location = New System.Drawing.Point(465, 175)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(100, 35)
        Me.Button_OK.TabIndex = 4
        Me.Button_OK.Text = "OK"
        Me.Button_OK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'TextBox_Titel
        '
        Me.TextBox_Titel.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Titel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Titel.Location = New System.Drawing.Point(12, 60)
        Me.TextBox_Titel.MaximumSize = New System.Drawing.Size(553, 600)
        Me.TextBox_Titel.Multiline = True
        Me.TextBox_Titel.Name = "TextBox_Titel"
        Me.TextBox_Titel.Size = New System.Drawing.Size(553, 40)
        Me.TextBox_Titel.TabIndex = 70
        Me.TextBox_Titel.TabStop = False
        Me.TextBox_Titel.Text = "Titel"
        '
        'Button_No
        '
        Me.Button_No.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_No.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_No.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_No.Location = New System.Drawing.Point(253, 175)
        Me.Button_No.Name = "Button_No"
        Me.Button_No.Size = New System.Drawing.Size(100, 35)
        Me.Button_No.TabIndex = 3
        Me.Button_No.Text = "NEIN"
        Me.Button_No.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_No.UseVisualStyleBackColor = True
        '
        'Button_Yes
        '
        Me.Button_Yes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Yes.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Yes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Yes.Location = New System.Drawing.Point(147, 175)
        Me.Button_Yes.Name = "Button_Yes"
        Me.Button_Yes.Size = New System.Drawing.Size(100, 35)
        Me.Button_Yes.TabIndex = 2
        Me.Button_Yes.Text = "JA"
        Me.Button_Yes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Yes.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Cancel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Cancel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Cancel.Location = New System.Drawing.Point(359, 175)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(100, 35)
        Me.Button_Cancel.TabIndex = 5
        Me.Button_Cancel.Text = "ABBRUCH"
        Me.Button_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button_Focus
        '
        Me.Button_Focus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Focus.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Focus.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Focus.Location = New System.Drawing.Point(809, 108)
        Me.Button_Focus.Name = "Button_Focus"
        Me.Button_Focus.Size = New System.Drawing.Size(100, 35)
        Me.Button_Focus.TabIndex = 1
        Me.Button_Focus.Text = "Focus"
        Me.Button_Focus.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Focus.UseVisualStyleBackColor = True
        '
        'PictureBox_Fragezeichen
        '
        Me.PictureBox_Fragezeichen.Image = My.Resources.Resources.fragezeichen
        Me.PictureBox_Fragezeichen.Location = New System.Drawing.Point(549, 12)
        Me.PictureBox_Fragezeichen.Name = "PictureBox_Fragezeichen"
        Me.PictureBox_Fragezeichen.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Fragezeichen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Fragezeichen.TabIndex = 72
        Me.PictureBox_Fragezeichen.TabStop = False
        Me.PictureBox_Fragezeichen.Visible = False
        '
        'PictureBox_Information
        '
        Me.PictureBox_Information.Image = My.Resources.Resources.glocke
        Me.PictureBox_Information.Location = New System.Drawing.Point(43, 175)
        Me.PictureBox_Information.Name = "PictureBox_Information"
        Me.PictureBox_Information.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Information.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Information.TabIndex = 73
        Me.PictureBox_Information.TabStop = False
        Me.PictureBox_Information.Visible = False
        '
        'PictureBox_Error
        '
        Me.PictureBox_Error.Image = My.Resources.Resources.achtung
        Me.PictureBox_Error.Location = New System.Drawing.Point(97, 173)
        Me.PictureBox_Error.Name = "PictureBox_Error"
        Me.PictureBox_Error.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox_Error.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Error.TabIndex = 74
        Me.PictureBox_Error.TabStop = False
        Me.PictureBox_Error.Visible = False
        '
        'TextBox_Input
        '
        Me.TextBox_Input.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Input.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Input.Location = New System.Drawing.Point(12, 143)
        Me.TextBox_Input.Name = "TextBox_Input"
        Me.TextBox_Input.Size = New System.Drawing.Size(553, 24)
        Me.TextBox_Input.TabIndex = 75
        Me.TextBox_Input.Visible = False
        '
        'Label_Nachricht
        '
        Me.Label_Nachricht.AutoSize = True
        Me.Label_Nachricht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Nachricht.Location = New System.Drawing.Point(9, 91)
        Me.Label_Nachricht.MaximumSize = New System.Drawing.Size(556, 3000)
        Me.Label_Nachricht.Name = "Label_Nachricht"
        Me.Label_Nachricht.Size = New System.Drawing.Size(49, 19)
        Me.Label_Nachricht.TabIndex = 76
        Me.Label_Nachricht.Text = "Label1"
        '
        'FRM_Messagebox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(582, 222)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_Nachricht)
        Me.Controls.Add(Me.TextBox_Input)
        Me.Controls.Add(Me.PictureBox_Error)
        Me.Controls.Add(Me.PictureBox_Information)
        Me.Controls.Add(Me.PictureBox_Fragezeichen)
        Me.Controls.Add(Me.Button_Focus)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_Yes)
        Me.Controls.Add(Me.Button_No)
        Me.Controls.Add(Me.TextBox_Titel)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_Messagebox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Fragezeichen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Information, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Error, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Button_OK As Button
    Friend WithEvents TextBox_Titel As TextBox
    Friend WithEvents Button_No As Button
    Friend WithEvents Button_Yes As Button
    Friend WithEvents Button_Cancel As Button
    Friend WithEvents Button_Focus As Button
    Friend WithEvents PictureBox_Fragezeichen As PictureBox
    Friend WithEvents PictureBox_Information As PictureBox
    Friend WithEvents PictureBox_Error As PictureBox
    Friend WithEvents TextBox_Input As TextBox
    Friend WithEvents Label_Nachricht As Label
End Class
