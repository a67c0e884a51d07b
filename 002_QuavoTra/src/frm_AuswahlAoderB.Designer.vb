<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_AuswahlAoderB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_AuswahlAoderB))
        Me.lbl_Untertitel = New System.Windows.Forms.Label()
        Me.lbl_Titel = New System.Windows.Forms.Label()
        Me.btn_0 = New System.Windows.Forms.Button()
        Me.btn_1 = New System.Windows.Forms.Button()
        Me.btn_2 = New System.Windows.Forms.Button()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Untertitel
        '
        Me.lbl_Untertitel.AutoSize = True
        Me.lbl_Untertitel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Untertitel.Location = New System.Drawing.Point(13, 49)
        Me.lbl_Untertitel.Name = "lbl_Untertitel"
        Me.lbl_Untertitel.Size = New System.Drawing.Size(85, 19)
        Me.lbl_Untertitel.TabIndex = 128
        Me.lbl_Untertitel.Text = "lbl_untertitel"
        '
        'lbl_Titel
        '
        Me.lbl_Titel.AutoSize = True
        Me.lbl_Titel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Titel.Location = New System.Drawing.Point(12, 9)
        Me.lbl_Titel.Name = "lbl_Titel"
        Me.lbl_Titel.Size = New System.Drawing.Size(86, 28)
        Me.lbl_Titel.TabIndex = 127
        Me.lbl_Titel.Text = "lbl_titel"
        '
        'btn_0
        '
        Me.btn_0.BackColor = System.Drawing.Color.White
        Me.btn_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_0.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_0.Location = New System.Drawing.Point(12, 79)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(219, 136)
        Me.btn_0.TabIndex = 129
        Me.btn_0.Text = "btn_0 (DialogRueckgabe=0)"
        Me.btn_0.UseVisualStyleBackColor = False
        '
        'btn_1
        '
        Me.btn_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_1.ForeColor = System.Drawing.Color.White
        Me.btn_1.Location = New System.Drawing.Point(237, 79)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(219, 136)
        Me.btn_1.TabIndex = 130
        Me.btn_1.Text = "btn_1 (DialogRueckgabe=1)"
        Me.btn_1.UseVisualStyleBackColor = False
        '
        'btn_2
        '
        Me.btn_2.BackColor = System.Drawing.Color.White
        Me.btn_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_2.Location = New System.Drawing.Point(462, 79)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(219, 136)
        Me.btn_2.TabIndex = 131
        Me.btn_2.Text = "Abbrechen"
        Me.btn_2.UseVisualStyleBackColor = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(441, 9)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 180
        Me.pic_bonitflexX.TabStop = False
        '
        'frm_AuswahlAoderB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(691, 226)
        Me.Controls.Add(Me.lbl_Titel)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_2)
        Me.Controls.Add(Me.btn_1)
        Me.Controls.Add(Me.btn_0)
        Me.Controls.Add(Me.lbl_Untertitel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_AuswahlAoderB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frm_AuswahlAoderB"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Untertitel As Label
    Friend WithEvents lbl_Titel As Label
    Friend WithEvents btn_0 As Button
    Friend WithEvents btn_1 As Button
    Friend WithEvents btn_2 As Button
    Friend WithEvents pic_bonitflexX As PictureBox
End Class
