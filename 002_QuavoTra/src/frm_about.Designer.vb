<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_about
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_about))
        Me.Label_Ausgabe = New System.Windows.Forms.Label()
        Me.Panel_Progressbar = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Label_Version = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Ausgabe
        '
        Me.Label_Ausgabe.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Ausgabe.ForeColor = System.Drawing.Color.Black
        Me.Label_Ausgabe.Location = New System.Drawing.Point(10, 144)
        Me.Label_Ausgabe.Name = "Label_Ausgabe"
        Me.Label_Ausgabe.Size = New System.Drawing.Size(469, 41)
        Me.Label_Ausgabe.TabIndex = 71
        Me.Label_Ausgabe.Text = "Ausgabetext hier"
        '
        'Panel_Progressbar
        '
        Me.Panel_Progressbar.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Progressbar.Location = New System.Drawing.Point(483, 145)
        Me.Panel_Progressbar.Name = "Panel_Progressbar"
        Me.Panel_Progressbar.Size = New System.Drawing.Size(70, 70)
        Me.Panel_Progressbar.TabIndex = 307
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.GreenYellow
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 260)
        Me.ProgressBar1.Maximum = 20
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(596, 13)
        Me.ProgressBar1.TabIndex = 10
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.QuavoTra.My.Resources.Resources.bonitlogo
        Me.PictureBox1.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(555, 124)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 308
        Me.PictureBox1.TabStop = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 180)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 2
        Me.pic_bonitflexX.TabStop = False
        '
        'Label_Version
        '
        Me.Label_Version.AutoSize = True
        Me.Label_Version.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Version.ForeColor = System.Drawing.Color.Black
        Me.Label_Version.Location = New System.Drawing.Point(373, 199)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(104, 16)
        Me.Label_Version.TabIndex = 309
        Me.Label_Version.Text = "Version 07.07.2021"
        '
        'frm_about
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(565, 228)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel_Progressbar)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label_Ausgabe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_about"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label_Ausgabe As Label
    Friend WithEvents Panel_Progressbar As Panel
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label_Version As Label
End Class
