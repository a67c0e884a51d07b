<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ZielSitzPlatz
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ZielSitzPlatz))
        Me.btn_TischTeil11 = New System.Windows.Forms.Button()
        Me.btn_TischTeil10 = New System.Windows.Forms.Button()
        Me.btn_TischTeil9 = New System.Windows.Forms.Button()
        Me.btn_TischTeil8 = New System.Windows.Forms.Button()
        Me.btn_TischTeil7 = New System.Windows.Forms.Button()
        Me.btn_TischTeil6 = New System.Windows.Forms.Button()
        Me.btn_TischTeil5 = New System.Windows.Forms.Button()
        Me.btn_TischTeil4 = New System.Windows.Forms.Button()
        Me.btn_TischTeil3 = New System.Windows.Forms.Button()
        Me.btn_TischTeil2 = New System.Windows.Forms.Button()
        Me.btn_TischTeil1 = New System.Windows.Forms.Button()
        Me.btn_TischTeil0 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_Titel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_TischTeil11
        '
        Me.btn_TischTeil11.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_TischTeil11.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil11.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil11.ForeColor = System.Drawing.Color.White
        Me.btn_TischTeil11.Location = New System.Drawing.Point(208, 186)
        Me.btn_TischTeil11.Name = "btn_TischTeil11"
        Me.btn_TischTeil11.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil11.TabIndex = 122
        Me.btn_TischTeil11.Tag = "11"
        Me.btn_TischTeil11.Text = "Verschieben" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "abbrechen"
        Me.btn_TischTeil11.UseVisualStyleBackColor = False
        '
        'btn_TischTeil10
        '
        Me.btn_TischTeil10.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil10.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil10.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TischTeil10.Location = New System.Drawing.Point(104, 186)
        Me.btn_TischTeil10.Name = "btn_TischTeil10"
        Me.btn_TischTeil10.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil10.TabIndex = 121
        Me.btn_TischTeil10.Tag = "10"
        Me.btn_TischTeil10.Text = "Platz 10"
        Me.btn_TischTeil10.UseVisualStyleBackColor = False
        '
        'btn_TischTeil9
        '
        Me.btn_TischTeil9.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil9.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TischTeil9.Location = New System.Drawing.Point(0, 186)
        Me.btn_TischTeil9.Name = "btn_TischTeil9"
        Me.btn_TischTeil9.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil9.TabIndex = 120
        Me.btn_TischTeil9.Tag = "9"
        Me.btn_TischTeil9.Text = "Platz 9"
        Me.btn_TischTeil9.UseVisualStyleBackColor = False
        '
        'btn_TischTeil8
        '
        Me.btn_TischTeil8.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil8.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TischTeil8.Location = New System.Drawing.Point(208, 124)
        Me.btn_TischTeil8.Name = "btn_TischTeil8"
        Me.btn_TischTeil8.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil8.TabIndex = 119
        Me.btn_TischTeil8.Tag = "8"
        Me.btn_TischTeil8.Text = "Platz 8"
        Me.btn_TischTeil8.UseVisualStyleBackColor = False
        '
        'btn_TischTeil7
        '
        Me.btn_TischTeil7.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil7.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil7.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TischTeil7.Location = New System.Drawing.Point(104, 124)
        Me.btn_TischTeil7.Name = "btn_TischTeil7"
        Me.btn_TischTeil7.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil7.TabIndex = 118
        Me.btn_TischTeil7.Tag = "7"
        Me.btn_TischTeil7.Text = "Platz 7"
        Me.btn_TischTeil7.UseVisualStyleBackColor = False
        '
        'btn_TischTeil6
        '
        Me.btn_TischTeil6.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil6.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil6.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TischTeil6.Location = New System.Drawing.Point(0, 124)
        Me.btn_TischTeil6.Name = "btn_TischTeil6"
        Me.btn_TischTeil6.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil6.TabIndex = 117
        Me.btn_TischTeil6.Tag = "6"
        Me.btn_TischTeil6.Text = "Platz 6"
        Me.btn_TischTeil6.UseVisualStyleBackColor = False
        '
        'btn_TischTeil5
        '
        Me.btn_TischTeil5.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil5.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TischTeil5.Location = New System.Drawing.Point(208, 62)
        Me.btn_TischTeil5.Name = "btn_TischTeil5"
        Me.btn_TischTeil5.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil5.TabIndex = 116
        Me.btn_TischTeil5.Tag = "5"
        Me.btn_TischTeil5.Text = "Platz 5"
        Me.btn_TischTeil5.UseVisualStyleBackColor = False
        '
        'btn_TischTeil4
        '
        Me.btn_TischTeil4.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil4.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TischTeil4.Location = New System.Drawing.Point(104, 62)
        Me.btn_TischTeil4.Name = "btn_TischTeil4"
        Me.btn_TischTeil4.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil4.TabIndex = 115
        Me.btn_TischTeil4.Tag = "4"
        Me.btn_TischTeil4.Text = "Platz 4"
        Me.btn_TischTeil4.UseVisualStyleBackColor = False
        '
        'btn_TischTeil3
        '
        Me.btn_TischTeil3.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil3.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil3.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TischTeil3.Location = New System.Drawing.Point(0, 62)
        Me.btn_TischTeil3.Name = "btn_TischTeil3"
        Me.btn_TischTeil3.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil3.TabIndex = 114
        Me.btn_TischTeil3.Tag = "3"
        Me.btn_TischTeil3.Text = "Platz 3"
        Me.btn_TischTeil3.UseVisualStyleBackColor = False
        '
        'btn_TischTeil2
        '
        Me.btn_TischTeil2.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil2.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TischTeil2.Location = New System.Drawing.Point(208, 0)
        Me.btn_TischTeil2.Name = "btn_TischTeil2"
        Me.btn_TischTeil2.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil2.TabIndex = 113
        Me.btn_TischTeil2.Tag = "2"
        Me.btn_TischTeil2.Text = "Platz 2"
        Me.btn_TischTeil2.UseVisualStyleBackColor = False
        '
        'btn_TischTeil1
        '
        Me.btn_TischTeil1.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TischTeil1.Location = New System.Drawing.Point(104, 0)
        Me.btn_TischTeil1.Name = "btn_TischTeil1"
        Me.btn_TischTeil1.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil1.TabIndex = 112
        Me.btn_TischTeil1.Tag = "1"
        Me.btn_TischTeil1.Text = "Platz 1"
        Me.btn_TischTeil1.UseVisualStyleBackColor = False
        '
        'btn_TischTeil0
        '
        Me.btn_TischTeil0.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil0.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischTeil0.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil0.ForeColor = System.Drawing.Color.Black
        Me.btn_TischTeil0.Location = New System.Drawing.Point(0, 0)
        Me.btn_TischTeil0.Name = "btn_TischTeil0"
        Me.btn_TischTeil0.Size = New System.Drawing.Size(105, 63)
        Me.btn_TischTeil0.TabIndex = 111
        Me.btn_TischTeil0.Tag = "0"
        Me.btn_TischTeil0.Text = "Positionen mischen"
        Me.btn_TischTeil0.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btn_TischTeil11)
        Me.Panel1.Controls.Add(Me.btn_TischTeil10)
        Me.Panel1.Controls.Add(Me.btn_TischTeil9)
        Me.Panel1.Controls.Add(Me.btn_TischTeil8)
        Me.Panel1.Controls.Add(Me.btn_TischTeil7)
        Me.Panel1.Controls.Add(Me.btn_TischTeil6)
        Me.Panel1.Controls.Add(Me.btn_TischTeil5)
        Me.Panel1.Controls.Add(Me.btn_TischTeil4)
        Me.Panel1.Controls.Add(Me.btn_TischTeil3)
        Me.Panel1.Controls.Add(Me.btn_TischTeil2)
        Me.Panel1.Controls.Add(Me.btn_TischTeil1)
        Me.Panel1.Controls.Add(Me.btn_TischTeil0)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Location = New System.Drawing.Point(17, 111)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(317, 263)
        Me.Panel1.TabIndex = 0
        '
        'lbl_Titel
        '
        Me.lbl_Titel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Titel.Location = New System.Drawing.Point(13, 17)
        Me.lbl_Titel.Name = "lbl_Titel"
        Me.lbl_Titel.Size = New System.Drawing.Size(298, 28)
        Me.lbl_Titel.TabIndex = 1
        Me.lbl_Titel.Text = "Tisch Umsetzen: 111 >222"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(13, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(298, 53)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Zieltisch bereits belegt. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bitte wählen Sie den Zielsitzpl" &
    "atz."
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.sendenempfangen
        Me.pic_bonitflexX.Location = New System.Drawing.Point(312, 26)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(18, 12)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 3
        Me.pic_bonitflexX.TabStop = False
        '
        'frm_ZielSitzPlatz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(337, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.lbl_Titel)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ZielSitzPlatz"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel1.ResumeLayout(False)
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_TischTeil11 As Button
    Friend WithEvents btn_TischTeil10 As Button
    Friend WithEvents btn_TischTeil9 As Button
    Friend WithEvents btn_TischTeil8 As Button
    Friend WithEvents btn_TischTeil7 As Button
    Friend WithEvents btn_TischTeil6 As Button
    Friend WithEvents btn_TischTeil5 As Button
    Friend WithEvents btn_TischTeil4 As Button
    Friend WithEvents btn_TischTeil3 As Button
    Friend WithEvents btn_TischTeil2 As Button
    Friend WithEvents btn_TischTeil1 As Button
    Friend WithEvents btn_TischTeil0 As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbl_Titel As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
End Class
