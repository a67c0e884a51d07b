<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_EmailVersandInProgress
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_EmailVersandInProgress))
        Me.Label_Titel = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label_wirdversendet = New System.Windows.Forms.Label()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Titel
        '
        Me.Label_Titel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Titel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_Titel.Location = New System.Drawing.Point(12, 59)
        Me.Label_Titel.Name = "Label_Titel"
        Me.Label_Titel.Size = New System.Drawing.Size(566, 42)
        Me.Label_Titel.TabIndex = 73
        Me.Label_Titel.Text = "Grunddaten"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 17)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 74
        Me.pic_bonitflexX.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = My.Resources.Resources.icon_mail_weisserhintergrund
        Me.PictureBox2.Location = New System.Drawing.Point(552, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 75
        Me.PictureBox2.TabStop = False
        '
        'Label_wirdversendet
        '
        Me.Label_wirdversendet.AutoSize = True
        Me.Label_wirdversendet.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_wirdversendet.Location = New System.Drawing.Point(387, 17)
        Me.Label_wirdversendet.Name = "Label_wirdversendet"
        Me.Label_wirdversendet.Size = New System.Drawing.Size(148, 19)
        Me.Label_wirdversendet.TabIndex = 76
        Me.Label_wirdversendet.Text = "Email wird versendet ..."
        '
        'Frm_EmailVersandInProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(598, 98)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_wirdversendet)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label_Titel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_EmailVersandInProgress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Titel As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label_wirdversendet As Label
End Class
