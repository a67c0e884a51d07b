<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_LizenzverlaengerungOnline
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_LizenzverlaengerungOnline))
        Me.Label11 = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_seriennummer = New System.Windows.Forms.Label()
        Me.lbl_s1 = New System.Windows.Forms.Label()
        Me.lbl_version = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!)
        Me.Label11.Location = New System.Drawing.Point(15, 84)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(451, 25)
        Me.Label11.TabIndex = 99
        Me.Label11.Text = "Verbindung zum Lizenzserver wird hergestellt ..."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(868, 362)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(107, 26)
        Me.WebBrowser1.TabIndex = 4
        Me.WebBrowser1.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'lbl_seriennummer
        '
        Me.lbl_seriennummer.AutoSize = True
        Me.lbl_seriennummer.BackColor = System.Drawing.Color.Transparent
        Me.lbl_seriennummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_seriennummer.Location = New System.Drawing.Point(153, 114)
        Me.lbl_seriennummer.Name = "lbl_seriennummer"
        Me.lbl_seriennummer.Size = New System.Drawing.Size(95, 19)
        Me.lbl_seriennummer.TabIndex = 108
        Me.lbl_seriennummer.Text = "22344-66355"
        '
        'lbl_s1
        '
        Me.lbl_s1.AutoSize = True
        Me.lbl_s1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_s1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_s1.Location = New System.Drawing.Point(15, 114)
        Me.lbl_s1.Name = "lbl_s1"
        Me.lbl_s1.Size = New System.Drawing.Size(102, 19)
        Me.lbl_s1.TabIndex = 107
        Me.lbl_s1.Text = "Seriennummer:"
        '
        'lbl_version
        '
        Me.lbl_version.AutoSize = True
        Me.lbl_version.BackColor = System.Drawing.Color.Transparent
        Me.lbl_version.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_version.Location = New System.Drawing.Point(153, 133)
        Me.lbl_version.Name = "lbl_version"
        Me.lbl_version.Size = New System.Drawing.Size(47, 19)
        Me.lbl_version.TabIndex = 106
        Me.lbl_version.Text = "1.2.33"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(15, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 19)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Versionsnummer:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.GreenYellow
        Me.ProgressBar1.Location = New System.Drawing.Point(19, 60)
        Me.ProgressBar1.Maximum = 6
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(596, 10)
        Me.ProgressBar1.TabIndex = 104
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(18, 11)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 103
        Me.pic_bonitflexX.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.dongleUSBEinstecken
        Me.PictureBox1.Location = New System.Drawing.Point(508, 94)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(108, 77)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 101
        Me.PictureBox1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label9.Location = New System.Drawing.Point(15, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(262, 19)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "Prüfe auf verfügbare Lizenzverlängerung."
        '
        'frm_LizenzverlaengerungOnline
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(637, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_seriennummer)
        Me.Controls.Add(Me.lbl_s1)
        Me.Controls.Add(Me.lbl_version)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Label11)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_LizenzverlaengerungOnline"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label11 As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents lbl_seriennummer As Label
    Friend WithEvents lbl_s1 As Label
    Friend WithEvents lbl_version As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label9 As Label
End Class
