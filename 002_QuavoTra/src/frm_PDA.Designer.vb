<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PDA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PDA))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_port = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_Quelldrucker = New System.Windows.Forms.ComboBox()
        Me.ComboBox_DeviceID = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_Zieldrucker = New System.Windows.Forms.ComboBox()
        Me.TextBox_HardwareID = New System.Windows.Forms.TextBox()
        Me.btn_druckerloeschen = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_vontisch = New System.Windows.Forms.TextBox()
        Me.TextBox_bistisch = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CheckBox_Tablet = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_PDA = New System.Windows.Forms.PictureBox()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.btn_verlassen = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.btn_focus = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_PDA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(238, 376)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 19)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "TCP Port:"
        '
        'txt_port
        '
        Me.txt_port.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.txt_port.Location = New System.Drawing.Point(311, 373)
        Me.txt_port.Name = "txt_port"
        Me.txt_port.Size = New System.Drawing.Size(56, 24)
        Me.txt_port.TabIndex = 6
        Me.txt_port.Text = "5555"
        Me.txt_port.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(15, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 19)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "Quelle:"
        '
        'ComboBox_Quelldrucker
        '
        Me.ComboBox_Quelldrucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Quelldrucker.FormattingEnabled = True
        Me.ComboBox_Quelldrucker.Location = New System.Drawing.Point(110, 198)
        Me.ComboBox_Quelldrucker.Name = "ComboBox_Quelldrucker"
        Me.ComboBox_Quelldrucker.Size = New System.Drawing.Size(211, 27)
        Me.ComboBox_Quelldrucker.TabIndex = 2
        '
        'ComboBox_DeviceID
        '
        Me.ComboBox_DeviceID.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_DeviceID.FormattingEnabled = True
        Me.ComboBox_DeviceID.Location = New System.Drawing.Point(110, 57)
        Me.ComboBox_DeviceID.Name = "ComboBox_DeviceID"
        Me.ComboBox_DeviceID.Size = New System.Drawing.Size(211, 27)
        Me.ComboBox_DeviceID.TabIndex = 0
        Me.ComboBox_DeviceID.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(15, 232)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 19)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "Ziel:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(15, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 19)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Hardware ID:"
        '
        'ComboBox_Zieldrucker
        '
        Me.ComboBox_Zieldrucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Zieldrucker.FormattingEnabled = True
        Me.ComboBox_Zieldrucker.Location = New System.Drawing.Point(110, 229)
        Me.ComboBox_Zieldrucker.Name = "ComboBox_Zieldrucker"
        Me.ComboBox_Zieldrucker.Size = New System.Drawing.Size(211, 27)
        Me.ComboBox_Zieldrucker.TabIndex = 3
        '
        'TextBox_HardwareID
        '
        Me.TextBox_HardwareID.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_HardwareID.Location = New System.Drawing.Point(110, 87)
        Me.TextBox_HardwareID.MaxLength = 10
        Me.TextBox_HardwareID.Name = "TextBox_HardwareID"
        Me.TextBox_HardwareID.Size = New System.Drawing.Size(211, 24)
        Me.TextBox_HardwareID.TabIndex = 5
        Me.TextBox_HardwareID.TabStop = False
        '
        'btn_druckerloeschen
        '
        Me.btn_druckerloeschen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_druckerloeschen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_druckerloeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_druckerloeschen.ForeColor = System.Drawing.Color.White
        Me.btn_druckerloeschen.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_druckerloeschen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_druckerloeschen.Location = New System.Drawing.Point(20, 368)
        Me.btn_druckerloeschen.Name = "btn_druckerloeschen"
        Me.btn_druckerloeschen.Size = New System.Drawing.Size(210, 35)
        Me.btn_druckerloeschen.TabIndex = 7
        Me.btn_druckerloeschen.Text = " Umleitungen entfernen"
        Me.btn_druckerloeschen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_druckerloeschen.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(15, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 19)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "Geräte ID:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(41, 279)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(399, 28)
        Me.Label10.TabIndex = 78
        Me.Label10.Text = "Gilt für DEVICE10 für Tischnummern"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(198, 321)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 19)
        Me.Label7.TabIndex = 80
        Me.Label7.Text = "bis Tisch:"
        '
        'TextBox_vontisch
        '
        Me.TextBox_vontisch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_vontisch.Location = New System.Drawing.Point(110, 318)
        Me.TextBox_vontisch.MaxLength = 4
        Me.TextBox_vontisch.Name = "TextBox_vontisch"
        Me.TextBox_vontisch.Size = New System.Drawing.Size(53, 24)
        Me.TextBox_vontisch.TabIndex = 4
        Me.TextBox_vontisch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_bistisch
        '
        Me.TextBox_bistisch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_bistisch.Location = New System.Drawing.Point(268, 318)
        Me.TextBox_bistisch.MaxLength = 4
        Me.TextBox_bistisch.Name = "TextBox_bistisch"
        Me.TextBox_bistisch.Size = New System.Drawing.Size(53, 24)
        Me.TextBox_bistisch.TabIndex = 5
        Me.TextBox_bistisch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.PictureBox1.Location = New System.Drawing.Point(19, 162)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 83
        Me.PictureBox1.TabStop = False
        '
        'CheckBox_Tablet
        '
        Me.CheckBox_Tablet.AutoSize = True
        Me.CheckBox_Tablet.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Tablet.Location = New System.Drawing.Point(110, 117)
        Me.CheckBox_Tablet.Name = "CheckBox_Tablet"
        Me.CheckBox_Tablet.Size = New System.Drawing.Size(238, 23)
        Me.CheckBox_Tablet.TabIndex = 84
        Me.CheckBox_Tablet.Text = "XPLORE aktivieren (max. 5 Geräte)"
        Me.CheckBox_Tablet.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(38, 159)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(316, 28)
        Me.Label11.TabIndex = 87
        Me.Label11.Text = "Druckerumleitung DEVICE10"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(16, 321)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 19)
        Me.Label12.TabIndex = 88
        Me.Label12.Text = "von Tisch:"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.PictureBox2.Location = New System.Drawing.Point(19, 282)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 89
        Me.PictureBox2.TabStop = False
        '
        'PictureBox_PDA
        '
        Me.PictureBox_PDA.Image = My.Resources.Resources.PDAInAktiv
        Me.PictureBox_PDA.Location = New System.Drawing.Point(380, 85)
        Me.PictureBox_PDA.Name = "PictureBox_PDA"
        Me.PictureBox_PDA.Size = New System.Drawing.Size(209, 191)
        Me.PictureBox_PDA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_PDA.TabIndex = 91
        Me.PictureBox_PDA.TabStop = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(351, 13)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 85
        Me.pic_bonitflexX.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.sendenempfangen
        Me.PictureBox4.Location = New System.Drawing.Point(19, 27)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(18, 12)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 93
        Me.PictureBox4.TabStop = False
        '
        'btn_verlassen
        '
        Me.btn_verlassen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_verlassen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_verlassen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_verlassen.Image = My.Resources.Resources.floppyicon16
        Me.btn_verlassen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_verlassen.Location = New System.Drawing.Point(380, 368)
        Me.btn_verlassen.Name = "btn_verlassen"
        Me.btn_verlassen.Size = New System.Drawing.Size(209, 35)
        Me.btn_verlassen.TabIndex = 8
        Me.btn_verlassen.Text = " Speichern"
        Me.btn_verlassen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_verlassen.UseVisualStyleBackColor = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(38, 20)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(227, 28)
        Me.Label46.TabIndex = 94
        Me.Label46.Text = "Geräte und Lizenzen"
        '
        'btn_focus
        '
        Me.btn_focus.Location = New System.Drawing.Point(648, 109)
        Me.btn_focus.Name = "btn_focus"
        Me.btn_focus.Size = New System.Drawing.Size(67, 19)
        Me.btn_focus.TabIndex = 1
        Me.btn_focus.Text = "focus"
        Me.btn_focus.UseVisualStyleBackColor = True
        '
        'frm_PDA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(606, 422)
        Me.Controls.Add(Me.btn_focus)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.btn_verlassen)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.PictureBox_PDA)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CheckBox_Tablet)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox_bistisch)
        Me.Controls.Add(Me.TextBox_vontisch)
        Me.Controls.Add(Me.txt_port)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btn_druckerloeschen)
        Me.Controls.Add(Me.TextBox_HardwareID)
        Me.Controls.Add(Me.ComboBox_Zieldrucker)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboBox_DeviceID)
        Me.Controls.Add(Me.ComboBox_Quelldrucker)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_PDA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TorleVia FlexX PRO Konfiguration XPLORE II / IIPlus"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_PDA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents txt_port As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents ComboBox_Quelldrucker As ComboBox
    Friend WithEvents ComboBox_DeviceID As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox_Zieldrucker As ComboBox
    Friend WithEvents TextBox_HardwareID As TextBox
    Friend WithEvents btn_druckerloeschen As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox_vontisch As TextBox
    Friend WithEvents TextBox_bistisch As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents CheckBox_Tablet As CheckBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox_PDA As PictureBox
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents btn_verlassen As Button
    Friend WithEvents Label46 As Label
    Friend WithEvents btn_focus As Button
End Class
