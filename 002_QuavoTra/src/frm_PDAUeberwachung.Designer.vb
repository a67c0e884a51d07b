<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PDAUeberwachung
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PDAUeberwachung))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btn_PDABackoffice = New System.Windows.Forms.Button()
        Me.lbl_firewall = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_focus = New System.Windows.Forms.Button()
        Me.lbl_Verbindungsdaten = New System.Windows.Forms.Label()
        Me.Label_Kommando = New System.Windows.Forms.Label()
        Me.Label_ComCount = New System.Windows.Forms.Label()
        Me.Label_Zeit = New System.Windows.Forms.Label()
        Me.Label_Device = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox_PDA = New System.Windows.Forms.PictureBox()
        Me.btn_call = New System.Windows.Forms.Button()
        Me.PictureBox_SendenEmpfangen = New System.Windows.Forms.PictureBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_PDA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_SendenEmpfangen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'btn_PDABackoffice
        '
        Me.btn_PDABackoffice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_PDABackoffice.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_PDABackoffice.Location = New System.Drawing.Point(329, 93)
        Me.btn_PDABackoffice.Name = "btn_PDABackoffice"
        Me.btn_PDABackoffice.Size = New System.Drawing.Size(152, 30)
        Me.btn_PDABackoffice.TabIndex = 59
        Me.btn_PDABackoffice.Text = "Backoffice"
        Me.btn_PDABackoffice.UseVisualStyleBackColor = True
        '
        'lbl_firewall
        '
        Me.lbl_firewall.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_firewall.Location = New System.Drawing.Point(270, 25)
        Me.lbl_firewall.Name = "lbl_firewall"
        Me.lbl_firewall.Size = New System.Drawing.Size(212, 20)
        Me.lbl_firewall.TabIndex = 60
        Me.lbl_firewall.Text = "Firewall aktiv"
        Me.lbl_firewall.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(12, 114)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 19)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "COM-Count:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(12, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 19)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Gerät:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(12, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 19)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Kommando:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(12, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 19)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Zeit:"
        '
        'btn_focus
        '
        Me.btn_focus.Location = New System.Drawing.Point(718, 34)
        Me.btn_focus.Name = "btn_focus"
        Me.btn_focus.Size = New System.Drawing.Size(54, 23)
        Me.btn_focus.TabIndex = 54
        Me.btn_focus.Text = "focus"
        Me.btn_focus.UseVisualStyleBackColor = True
        '
        'lbl_Verbindungsdaten
        '
        Me.lbl_Verbindungsdaten.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Verbindungsdaten.ForeColor = System.Drawing.Color.Black
        Me.lbl_Verbindungsdaten.Location = New System.Drawing.Point(204, 7)
        Me.lbl_Verbindungsdaten.Name = "lbl_Verbindungsdaten"
        Me.lbl_Verbindungsdaten.Size = New System.Drawing.Size(278, 18)
        Me.lbl_Verbindungsdaten.TabIndex = 58
        Me.lbl_Verbindungsdaten.Text = "Host: [0.0.0.0:0000] [SERVER]"
        Me.lbl_Verbindungsdaten.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_Kommando
        '
        Me.Label_Kommando.AutoSize = True
        Me.Label_Kommando.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Kommando.Location = New System.Drawing.Point(109, 65)
        Me.Label_Kommando.Name = "Label_Kommando"
        Me.Label_Kommando.Size = New System.Drawing.Size(15, 19)
        Me.Label_Kommando.TabIndex = 65
        Me.Label_Kommando.Text = "-"
        '
        'Label_ComCount
        '
        Me.Label_ComCount.AutoSize = True
        Me.Label_ComCount.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_ComCount.Location = New System.Drawing.Point(109, 114)
        Me.Label_ComCount.Name = "Label_ComCount"
        Me.Label_ComCount.Size = New System.Drawing.Size(17, 19)
        Me.Label_ComCount.TabIndex = 66
        Me.Label_ComCount.Text = "0"
        '
        'Label_Zeit
        '
        Me.Label_Zeit.AutoSize = True
        Me.Label_Zeit.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Zeit.Location = New System.Drawing.Point(109, 138)
        Me.Label_Zeit.Name = "Label_Zeit"
        Me.Label_Zeit.Size = New System.Drawing.Size(15, 19)
        Me.Label_Zeit.TabIndex = 67
        Me.Label_Zeit.Text = "-"
        '
        'Label_Device
        '
        Me.Label_Device.AutoSize = True
        Me.Label_Device.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Device.Location = New System.Drawing.Point(109, 89)
        Me.Label_Device.Name = "Label_Device"
        Me.Label_Device.Size = New System.Drawing.Size(15, 19)
        Me.Label_Device.TabIndex = 68
        Me.Label_Device.Text = "-"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(16, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(466, 1)
        Me.Panel1.TabIndex = 69
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(15, 7)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 70
        Me.pic_bonitflexX.TabStop = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button1.Image = My.Resources.Resources.zahnrad
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(330, 59)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(152, 30)
        Me.Button1.TabIndex = 58
        Me.Button1.Text = " Konfiguration"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox_PDA
        '
        Me.PictureBox_PDA.Image = My.Resources.Resources.PDAInAktiv
        Me.PictureBox_PDA.Location = New System.Drawing.Point(204, 59)
        Me.PictureBox_PDA.Name = "PictureBox_PDA"
        Me.PictureBox_PDA.Size = New System.Drawing.Size(108, 98)
        Me.PictureBox_PDA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_PDA.TabIndex = 21
        Me.PictureBox_PDA.TabStop = False
        '
        'btn_call
        '
        Me.btn_call.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_call.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_call.Image = My.Resources.Resources.glocke
        Me.btn_call.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_call.Location = New System.Drawing.Point(329, 127)
        Me.btn_call.Name = "btn_call"
        Me.btn_call.Size = New System.Drawing.Size(152, 30)
        Me.btn_call.TabIndex = 63
        Me.btn_call.Text = " XPLORE rufen"
        Me.btn_call.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_call.UseVisualStyleBackColor = True
        '
        'PictureBox_SendenEmpfangen
        '
        Me.PictureBox_SendenEmpfangen.Image = My.Resources.Resources.sendenempfangen
        Me.PictureBox_SendenEmpfangen.Location = New System.Drawing.Point(294, 144)
        Me.PictureBox_SendenEmpfangen.Name = "PictureBox_SendenEmpfangen"
        Me.PictureBox_SendenEmpfangen.Size = New System.Drawing.Size(18, 12)
        Me.PictureBox_SendenEmpfangen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_SendenEmpfangen.TabIndex = 71
        Me.PictureBox_SendenEmpfangen.TabStop = False
        '
        'frm_PDAUeberwachung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(491, 168)
        Me.Controls.Add(Me.PictureBox_SendenEmpfangen)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_firewall)
        Me.Controls.Add(Me.Label_Device)
        Me.Controls.Add(Me.Label_Zeit)
        Me.Controls.Add(Me.Label_ComCount)
        Me.Controls.Add(Me.Label_Kommando)
        Me.Controls.Add(Me.btn_call)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_focus)
        Me.Controls.Add(Me.btn_PDABackoffice)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureBox_PDA)
        Me.Controls.Add(Me.lbl_Verbindungsdaten)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_PDAUeberwachung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TorleVia FlexX PRO TCP Überwachung für Mobile Geräte"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_PDA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_SendenEmpfangen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents btn_focus As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents btn_PDABackoffice As Button
    Friend WithEvents lbl_firewall As Label
    Friend WithEvents lbl_Verbindungsdaten As Label
    Friend WithEvents Label_Kommando As Label
    Friend WithEvents Label_ComCount As Label
    Friend WithEvents Label_Zeit As Label
    Friend WithEvents Label_Device As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents PictureBox_PDA As PictureBox
    Friend WithEvents btn_call As Button
    Friend WithEvents PictureBox_SendenEmpfangen As PictureBox
End Class
