<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_SmartSync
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_SmartSync))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_firewall = New System.Windows.Forms.Label()
        Me.btn_SmartSyncBackoffice = New System.Windows.Forms.Button()
        Me.lbl_Verbindungsdaten = New System.Windows.Forms.Label()
        Me.Timer_SmartSync = New System.Windows.Forms.Timer(Me.components)
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.TextBox_Debug1 = New System.Windows.Forms.TextBox()
        Me.Button_Notaus = New System.Windows.Forms.Button()
        Me.PictureBox_Device1 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label_IP1 = New System.Windows.Forms.Label()
        Me.TextBox_IP1 = New System.Windows.Forms.TextBox()
        Me.Label_Drucker1 = New System.Windows.Forms.Label()
        Me.ComboBox_Drucker1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Modell1 = New System.Windows.Forms.ComboBox()
        Me.Label_Modell1 = New System.Windows.Forms.Label()
        Me.Label_ZuletztOnline1 = New System.Windows.Forms.Label()
        Me.Label_ZuletztOnline2 = New System.Windows.Forms.Label()
        Me.ComboBox_Modell2 = New System.Windows.Forms.ComboBox()
        Me.Label_Modell2 = New System.Windows.Forms.Label()
        Me.ComboBox_Drucker2 = New System.Windows.Forms.ComboBox()
        Me.Label_Drucker2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_IP2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox_Device2 = New System.Windows.Forms.PictureBox()
        Me.Label_ZuletztOnline3 = New System.Windows.Forms.Label()
        Me.ComboBox_Modell3 = New System.Windows.Forms.ComboBox()
        Me.Label_Modell3 = New System.Windows.Forms.Label()
        Me.ComboBox_Drucker3 = New System.Windows.Forms.ComboBox()
        Me.Label_Drucker3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox_IP3 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox_Device3 = New System.Windows.Forms.PictureBox()
        Me.Button_Konfig = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox_Debug2 = New System.Windows.Forms.TextBox()
        Me.TextBox_Debug3 = New System.Windows.Forms.TextBox()
        Me.Label_AktuelleIP = New System.Windows.Forms.Label()
        Me.Panel_ToolsUnten = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_focus = New System.Windows.Forms.TextBox()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Device1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Device2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Device3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ToolsUnten.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(14, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(507, 1)
        Me.Panel1.TabIndex = 87
        '
        'lbl_firewall
        '
        Me.lbl_firewall.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_firewall.Location = New System.Drawing.Point(307, 30)
        Me.lbl_firewall.Name = "lbl_firewall"
        Me.lbl_firewall.Size = New System.Drawing.Size(212, 20)
        Me.lbl_firewall.TabIndex = 81
        Me.lbl_firewall.Text = "Firewall aktiv"
        Me.lbl_firewall.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btn_SmartSyncBackoffice
        '
        Me.btn_SmartSyncBackoffice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_SmartSyncBackoffice.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_SmartSyncBackoffice.Location = New System.Drawing.Point(385, 10)
        Me.btn_SmartSyncBackoffice.Name = "btn_SmartSyncBackoffice"
        Me.btn_SmartSyncBackoffice.Size = New System.Drawing.Size(125, 30)
        Me.btn_SmartSyncBackoffice.TabIndex = 80
        Me.btn_SmartSyncBackoffice.Text = "Backoffice"
        Me.btn_SmartSyncBackoffice.UseVisualStyleBackColor = True
        '
        'lbl_Verbindungsdaten
        '
        Me.lbl_Verbindungsdaten.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Verbindungsdaten.ForeColor = System.Drawing.Color.Black
        Me.lbl_Verbindungsdaten.Location = New System.Drawing.Point(241, 12)
        Me.lbl_Verbindungsdaten.Name = "lbl_Verbindungsdaten"
        Me.lbl_Verbindungsdaten.Size = New System.Drawing.Size(278, 18)
        Me.lbl_Verbindungsdaten.TabIndex = 79
        Me.lbl_Verbindungsdaten.Text = "Host: [0.0.0.0:0000] [SERVER]"
        Me.lbl_Verbindungsdaten.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Timer_SmartSync
        '
        Me.Timer_SmartSync.Interval = 200
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 12)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 88
        Me.pic_bonitflexX.TabStop = False
        '
        'TextBox_Debug1
        '
        Me.TextBox_Debug1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Debug1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Debug1.Location = New System.Drawing.Point(180, 89)
        Me.TextBox_Debug1.Multiline = True
        Me.TextBox_Debug1.Name = "TextBox_Debug1"
        Me.TextBox_Debug1.Size = New System.Drawing.Size(330, 56)
        Me.TextBox_Debug1.TabIndex = 89
        '
        'Button_Notaus
        '
        Me.Button_Notaus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Notaus.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Notaus.Location = New System.Drawing.Point(113, 10)
        Me.Button_Notaus.Name = "Button_Notaus"
        Me.Button_Notaus.Size = New System.Drawing.Size(85, 30)
        Me.Button_Notaus.TabIndex = 90
        Me.Button_Notaus.Text = "reconnect"
        Me.Button_Notaus.UseVisualStyleBackColor = True
        '
        'PictureBox_Device1
        '
        Me.PictureBox_Device1.Image = My.Resources.Resources.smartphone
        Me.PictureBox_Device1.Location = New System.Drawing.Point(16, 63)
        Me.PictureBox_Device1.Name = "PictureBox_Device1"
        Me.PictureBox_Device1.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox_Device1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Device1.TabIndex = 91
        Me.PictureBox_Device1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 28)
        Me.Label8.TabIndex = 183
        Me.Label8.Text = "1"
        '
        'Label_IP1
        '
        Me.Label_IP1.AutoSize = True
        Me.Label_IP1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_IP1.Location = New System.Drawing.Point(96, 63)
        Me.Label_IP1.Name = "Label_IP1"
        Me.Label_IP1.Size = New System.Drawing.Size(78, 19)
        Me.Label_IP1.TabIndex = 185
        Me.Label_IP1.Text = "IP-Adresse:"
        '
        'TextBox_IP1
        '
        Me.TextBox_IP1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_IP1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_IP1.Location = New System.Drawing.Point(180, 62)
        Me.TextBox_IP1.Name = "TextBox_IP1"
        Me.TextBox_IP1.Size = New System.Drawing.Size(115, 17)
        Me.TextBox_IP1.TabIndex = 184
        Me.TextBox_IP1.Text = "192.168.0.139"
        '
        'Label_Drucker1
        '
        Me.Label_Drucker1.AutoSize = True
        Me.Label_Drucker1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Drucker1.Location = New System.Drawing.Point(96, 91)
        Me.Label_Drucker1.Name = "Label_Drucker1"
        Me.Label_Drucker1.Size = New System.Drawing.Size(61, 19)
        Me.Label_Drucker1.TabIndex = 186
        Me.Label_Drucker1.Text = "Drucker:"
        '
        'ComboBox_Drucker1
        '
        Me.ComboBox_Drucker1.Enabled = False
        Me.ComboBox_Drucker1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Drucker1.FormattingEnabled = True
        Me.ComboBox_Drucker1.Location = New System.Drawing.Point(180, 88)
        Me.ComboBox_Drucker1.Name = "ComboBox_Drucker1"
        Me.ComboBox_Drucker1.Size = New System.Drawing.Size(330, 27)
        Me.ComboBox_Drucker1.TabIndex = 187
        '
        'ComboBox_Modell1
        '
        Me.ComboBox_Modell1.Enabled = False
        Me.ComboBox_Modell1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Modell1.FormattingEnabled = True
        Me.ComboBox_Modell1.Items.AddRange(New Object() {"Smartphone", "Tablet", "TorleVia Mobile M", "TorleVia Mobile V (mit Drucker)"})
        Me.ComboBox_Modell1.Location = New System.Drawing.Point(180, 118)
        Me.ComboBox_Modell1.Name = "ComboBox_Modell1"
        Me.ComboBox_Modell1.Size = New System.Drawing.Size(330, 27)
        Me.ComboBox_Modell1.TabIndex = 189
        '
        'Label_Modell1
        '
        Me.Label_Modell1.AutoSize = True
        Me.Label_Modell1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Modell1.Location = New System.Drawing.Point(96, 121)
        Me.Label_Modell1.Name = "Label_Modell1"
        Me.Label_Modell1.Size = New System.Drawing.Size(54, 19)
        Me.Label_Modell1.TabIndex = 188
        Me.Label_Modell1.Text = "Modell:"
        Me.Label_Modell1.Visible = False
        '
        'Label_ZuletztOnline1
        '
        Me.Label_ZuletztOnline1.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.Label_ZuletztOnline1.Location = New System.Drawing.Point(315, 62)
        Me.Label_ZuletztOnline1.Name = "Label_ZuletztOnline1"
        Me.Label_ZuletztOnline1.Size = New System.Drawing.Size(195, 22)
        Me.Label_ZuletztOnline1.TabIndex = 190
        Me.Label_ZuletztOnline1.Text = "22.12.2024 44:56:13"
        Me.Label_ZuletztOnline1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label_ZuletztOnline2
        '
        Me.Label_ZuletztOnline2.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.Label_ZuletztOnline2.Location = New System.Drawing.Point(315, 163)
        Me.Label_ZuletztOnline2.Name = "Label_ZuletztOnline2"
        Me.Label_ZuletztOnline2.Size = New System.Drawing.Size(195, 22)
        Me.Label_ZuletztOnline2.TabIndex = 199
        Me.Label_ZuletztOnline2.Text = "22.12.2024 44:56:13"
        Me.Label_ZuletztOnline2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox_Modell2
        '
        Me.ComboBox_Modell2.Enabled = False
        Me.ComboBox_Modell2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Modell2.FormattingEnabled = True
        Me.ComboBox_Modell2.Items.AddRange(New Object() {"Smartphone", "Tablet", "TorleVia Mobile M", "TorleVia Mobile V (mit Drucker)"})
        Me.ComboBox_Modell2.Location = New System.Drawing.Point(180, 219)
        Me.ComboBox_Modell2.Name = "ComboBox_Modell2"
        Me.ComboBox_Modell2.Size = New System.Drawing.Size(330, 27)
        Me.ComboBox_Modell2.TabIndex = 198
        '
        'Label_Modell2
        '
        Me.Label_Modell2.AutoSize = True
        Me.Label_Modell2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Modell2.Location = New System.Drawing.Point(96, 222)
        Me.Label_Modell2.Name = "Label_Modell2"
        Me.Label_Modell2.Size = New System.Drawing.Size(54, 19)
        Me.Label_Modell2.TabIndex = 197
        Me.Label_Modell2.Text = "Modell:"
        Me.Label_Modell2.Visible = False
        '
        'ComboBox_Drucker2
        '
        Me.ComboBox_Drucker2.Enabled = False
        Me.ComboBox_Drucker2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Drucker2.FormattingEnabled = True
        Me.ComboBox_Drucker2.Location = New System.Drawing.Point(180, 189)
        Me.ComboBox_Drucker2.Name = "ComboBox_Drucker2"
        Me.ComboBox_Drucker2.Size = New System.Drawing.Size(330, 27)
        Me.ComboBox_Drucker2.TabIndex = 196
        '
        'Label_Drucker2
        '
        Me.Label_Drucker2.AutoSize = True
        Me.Label_Drucker2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Drucker2.Location = New System.Drawing.Point(96, 192)
        Me.Label_Drucker2.Name = "Label_Drucker2"
        Me.Label_Drucker2.Size = New System.Drawing.Size(61, 19)
        Me.Label_Drucker2.TabIndex = 195
        Me.Label_Drucker2.Text = "Drucker:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(96, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 19)
        Me.Label5.TabIndex = 194
        Me.Label5.Text = "IP-Adresse:"
        '
        'TextBox_IP2
        '
        Me.TextBox_IP2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_IP2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_IP2.Location = New System.Drawing.Point(180, 163)
        Me.TextBox_IP2.Name = "TextBox_IP2"
        Me.TextBox_IP2.Size = New System.Drawing.Size(115, 17)
        Me.TextBox_IP2.TabIndex = 193
        Me.TextBox_IP2.Text = "192.168.0.139"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 28)
        Me.Label6.TabIndex = 192
        Me.Label6.Text = "2"
        '
        'PictureBox_Device2
        '
        Me.PictureBox_Device2.Image = My.Resources.Resources.v2
        Me.PictureBox_Device2.Location = New System.Drawing.Point(16, 164)
        Me.PictureBox_Device2.Name = "PictureBox_Device2"
        Me.PictureBox_Device2.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox_Device2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Device2.TabIndex = 191
        Me.PictureBox_Device2.TabStop = False
        '
        'Label_ZuletztOnline3
        '
        Me.Label_ZuletztOnline3.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.Label_ZuletztOnline3.Location = New System.Drawing.Point(315, 262)
        Me.Label_ZuletztOnline3.Name = "Label_ZuletztOnline3"
        Me.Label_ZuletztOnline3.Size = New System.Drawing.Size(195, 22)
        Me.Label_ZuletztOnline3.TabIndex = 208
        Me.Label_ZuletztOnline3.Text = "22.12.2024 44:56:13"
        Me.Label_ZuletztOnline3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBox_Modell3
        '
        Me.ComboBox_Modell3.Enabled = False
        Me.ComboBox_Modell3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Modell3.FormattingEnabled = True
        Me.ComboBox_Modell3.Items.AddRange(New Object() {"Smartphone", "Tablet", "TorleVia Mobile M", "TorleVia Mobile V (mit Drucker)"})
        Me.ComboBox_Modell3.Location = New System.Drawing.Point(180, 318)
        Me.ComboBox_Modell3.Name = "ComboBox_Modell3"
        Me.ComboBox_Modell3.Size = New System.Drawing.Size(330, 27)
        Me.ComboBox_Modell3.TabIndex = 207
        '
        'Label_Modell3
        '
        Me.Label_Modell3.AutoSize = True
        Me.Label_Modell3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Modell3.Location = New System.Drawing.Point(96, 321)
        Me.Label_Modell3.Name = "Label_Modell3"
        Me.Label_Modell3.Size = New System.Drawing.Size(54, 19)
        Me.Label_Modell3.TabIndex = 206
        Me.Label_Modell3.Text = "Modell:"
        Me.Label_Modell3.Visible = False
        '
        'ComboBox_Drucker3
        '
        Me.ComboBox_Drucker3.Enabled = False
        Me.ComboBox_Drucker3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Drucker3.FormattingEnabled = True
        Me.ComboBox_Drucker3.Location = New System.Drawing.Point(180, 288)
        Me.ComboBox_Drucker3.Name = "ComboBox_Drucker3"
        Me.ComboBox_Drucker3.Size = New System.Drawing.Size(330, 27)
        Me.ComboBox_Drucker3.TabIndex = 205
        '
        'Label_Drucker3
        '
        Me.Label_Drucker3.AutoSize = True
        Me.Label_Drucker3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Drucker3.Location = New System.Drawing.Point(96, 291)
        Me.Label_Drucker3.Name = "Label_Drucker3"
        Me.Label_Drucker3.Size = New System.Drawing.Size(61, 19)
        Me.Label_Drucker3.TabIndex = 204
        Me.Label_Drucker3.Text = "Drucker:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(96, 263)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 19)
        Me.Label11.TabIndex = 203
        Me.Label11.Text = "IP-Adresse:"
        '
        'TextBox_IP3
        '
        Me.TextBox_IP3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_IP3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_IP3.Location = New System.Drawing.Point(180, 262)
        Me.TextBox_IP3.Name = "TextBox_IP3"
        Me.TextBox_IP3.Size = New System.Drawing.Size(115, 17)
        Me.TextBox_IP3.TabIndex = 202
        Me.TextBox_IP3.Text = "192.168.0.139"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 260)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(25, 28)
        Me.Label12.TabIndex = 201
        Me.Label12.Text = "3"
        '
        'PictureBox_Device3
        '
        Me.PictureBox_Device3.Image = My.Resources.Resources.m2
        Me.PictureBox_Device3.Location = New System.Drawing.Point(16, 263)
        Me.PictureBox_Device3.Name = "PictureBox_Device3"
        Me.PictureBox_Device3.Size = New System.Drawing.Size(80, 80)
        Me.PictureBox_Device3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Device3.TabIndex = 200
        Me.PictureBox_Device3.TabStop = False
        '
        'Button_Konfig
        '
        Me.Button_Konfig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Konfig.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Konfig.Location = New System.Drawing.Point(204, 10)
        Me.Button_Konfig.Name = "Button_Konfig"
        Me.Button_Konfig.Size = New System.Drawing.Size(175, 30)
        Me.Button_Konfig.TabIndex = 209
        Me.Button_Konfig.Text = "Gerätek konfigurieren"
        Me.Button_Konfig.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(7, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(507, 1)
        Me.Panel2.TabIndex = 210
        '
        'TextBox_Debug2
        '
        Me.TextBox_Debug2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Debug2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Debug2.Location = New System.Drawing.Point(180, 190)
        Me.TextBox_Debug2.Multiline = True
        Me.TextBox_Debug2.Name = "TextBox_Debug2"
        Me.TextBox_Debug2.Size = New System.Drawing.Size(330, 56)
        Me.TextBox_Debug2.TabIndex = 211
        '
        'TextBox_Debug3
        '
        Me.TextBox_Debug3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Debug3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Debug3.Location = New System.Drawing.Point(180, 289)
        Me.TextBox_Debug3.Multiline = True
        Me.TextBox_Debug3.Name = "TextBox_Debug3"
        Me.TextBox_Debug3.Size = New System.Drawing.Size(330, 56)
        Me.TextBox_Debug3.TabIndex = 212
        '
        'Label_AktuelleIP
        '
        Me.Label_AktuelleIP.AutoSize = True
        Me.Label_AktuelleIP.BackColor = System.Drawing.Color.Transparent
        Me.Label_AktuelleIP.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AktuelleIP.Location = New System.Drawing.Point(9, 24)
        Me.Label_AktuelleIP.Name = "Label_AktuelleIP"
        Me.Label_AktuelleIP.Size = New System.Drawing.Size(101, 16)
        Me.Label_AktuelleIP.TabIndex = 213
        Me.Label_AktuelleIP.Text = "192.168.192.154"
        '
        'Panel_ToolsUnten
        '
        Me.Panel_ToolsUnten.Controls.Add(Me.Label_AktuelleIP)
        Me.Panel_ToolsUnten.Controls.Add(Me.Label2)
        Me.Panel_ToolsUnten.Controls.Add(Me.Button_Notaus)
        Me.Panel_ToolsUnten.Controls.Add(Me.Panel2)
        Me.Panel_ToolsUnten.Controls.Add(Me.Button_Konfig)
        Me.Panel_ToolsUnten.Controls.Add(Me.btn_SmartSyncBackoffice)
        Me.Panel_ToolsUnten.Location = New System.Drawing.Point(0, 350)
        Me.Panel_ToolsUnten.Name = "Panel_ToolsUnten"
        Me.Panel_ToolsUnten.Size = New System.Drawing.Size(521, 50)
        Me.Panel_ToolsUnten.TabIndex = 214
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.Label2.Location = New System.Drawing.Point(9, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 16)
        Me.Label2.TabIndex = 214
        Me.Label2.Text = "Letzte IP:"
        '
        'TextBox_focus
        '
        Me.TextBox_focus.Location = New System.Drawing.Point(605, 101)
        Me.TextBox_focus.Name = "TextBox_focus"
        Me.TextBox_focus.Size = New System.Drawing.Size(146, 20)
        Me.TextBox_focus.TabIndex = 215
        Me.TextBox_focus.Text = "focusbox"
        '
        'FRM_SmartSync
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(523, 399)
        Me.Controls.Add(Me.TextBox_focus)
        Me.Controls.Add(Me.Panel_ToolsUnten)
        Me.Controls.Add(Me.TextBox_Debug3)
        Me.Controls.Add(Me.TextBox_Debug2)
        Me.Controls.Add(Me.TextBox_Debug1)
        Me.Controls.Add(Me.Label_ZuletztOnline3)
        Me.Controls.Add(Me.ComboBox_Modell3)
        Me.Controls.Add(Me.Label_Modell3)
        Me.Controls.Add(Me.ComboBox_Drucker3)
        Me.Controls.Add(Me.Label_Drucker3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox_IP3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.PictureBox_Device3)
        Me.Controls.Add(Me.Label_ZuletztOnline2)
        Me.Controls.Add(Me.ComboBox_Modell2)
        Me.Controls.Add(Me.Label_Modell2)
        Me.Controls.Add(Me.ComboBox_Drucker2)
        Me.Controls.Add(Me.Label_Drucker2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox_IP2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureBox_Device2)
        Me.Controls.Add(Me.Label_ZuletztOnline1)
        Me.Controls.Add(Me.ComboBox_Modell1)
        Me.Controls.Add(Me.Label_Modell1)
        Me.Controls.Add(Me.ComboBox_Drucker1)
        Me.Controls.Add(Me.Label_Drucker1)
        Me.Controls.Add(Me.Label_IP1)
        Me.Controls.Add(Me.TextBox_IP1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.PictureBox_Device1)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_firewall)
        Me.Controls.Add(Me.lbl_Verbindungsdaten)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRM_SmartSync"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TorleVia FlexX PRO Smart Sync"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Device1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Device2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Device3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ToolsUnten.ResumeLayout(False)
        Me.Panel_ToolsUnten.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbl_firewall As Label
    Friend WithEvents btn_SmartSyncBackoffice As Button
    Friend WithEvents lbl_Verbindungsdaten As Label
    Friend WithEvents Timer_SmartSync As Timer
    Friend WithEvents TextBox_Debug1 As TextBox
    Friend WithEvents Button_Notaus As Button
    Friend WithEvents PictureBox_Device1 As PictureBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label_IP1 As Label
    Friend WithEvents TextBox_IP1 As TextBox
    Friend WithEvents Label_Drucker1 As Label
    Friend WithEvents ComboBox_Drucker1 As ComboBox
    Friend WithEvents ComboBox_Modell1 As ComboBox
    Friend WithEvents Label_Modell1 As Label
    Friend WithEvents Label_ZuletztOnline1 As Label
    Friend WithEvents Label_ZuletztOnline2 As Label
    Friend WithEvents ComboBox_Modell2 As ComboBox
    Friend WithEvents Label_Modell2 As Label
    Friend WithEvents ComboBox_Drucker2 As ComboBox
    Friend WithEvents Label_Drucker2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox_IP2 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents PictureBox_Device2 As PictureBox
    Friend WithEvents Label_ZuletztOnline3 As Label
    Friend WithEvents ComboBox_Modell3 As ComboBox
    Friend WithEvents Label_Modell3 As Label
    Friend WithEvents ComboBox_Drucker3 As ComboBox
    Friend WithEvents Label_Drucker3 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBox_IP3 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents PictureBox_Device3 As PictureBox
    Friend WithEvents Button_Konfig As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TextBox_Debug2 As TextBox
    Friend WithEvents TextBox_Debug3 As TextBox
    Friend WithEvents Label_AktuelleIP As Label
    Friend WithEvents Panel_ToolsUnten As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_focus As TextBox
End Class
