<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Setup
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Setup))
        Me.btn_Test = New System.Windows.Forms.Button
        Me.btn_beenden = New System.Windows.Forms.Button
        Me.PictureBox_XX = New System.Windows.Forms.PictureBox
        Me.ComboBox_DeviceID = New System.Windows.Forms.ComboBox
        Me.lbl_Servername = New System.Windows.Forms.Label
        Me.TextBox_Servername = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.TextBox_Portnummer = New System.Windows.Forms.TextBox
        Me.CheckBox_verbindeautomatisch = New System.Windows.Forms.CheckBox
        Me.lbl_status = New System.Windows.Forms.Label
        Me.CheckBox_Navigation = New System.Windows.Forms.CheckBox
        Me.CheckBox_SeitenBlaettern = New System.Windows.Forms.CheckBox
        Me.Label_WLANVorhanden = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btn_Test
        '
        Me.btn_Test.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_Test.Location = New System.Drawing.Point(4, 230)
        Me.btn_Test.Name = "btn_Test"
        Me.btn_Test.Size = New System.Drawing.Size(233, 36)
        Me.btn_Test.TabIndex = 48
        Me.btn_Test.Text = "Verbindung testen und speichern"
        '
        'btn_beenden
        '
        Me.btn_beenden.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_beenden.ForeColor = System.Drawing.Color.White
        Me.btn_beenden.Location = New System.Drawing.Point(4, 359)
        Me.btn_beenden.Name = "btn_beenden"
        Me.btn_beenden.Size = New System.Drawing.Size(233, 36)
        Me.btn_beenden.TabIndex = 49
        Me.btn_beenden.Text = "Zurück zum Hauptmenü"
        '
        'PictureBox_XX
        '
        Me.PictureBox_XX.BackColor = System.Drawing.Color.White
        Me.PictureBox_XX.Image = CType(resources.GetObject("PictureBox_XX.Image"), System.Drawing.Image)
        Me.PictureBox_XX.Location = New System.Drawing.Point(31, 12)
        Me.PictureBox_XX.Name = "PictureBox_XX"
        Me.PictureBox_XX.Size = New System.Drawing.Size(180, 28)
        Me.PictureBox_XX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ComboBox_DeviceID
        '
        Me.ComboBox_DeviceID.Items.Add("DEVICE01")
        Me.ComboBox_DeviceID.Items.Add("DEVICE02")
        Me.ComboBox_DeviceID.Items.Add("DEVICE03")
        Me.ComboBox_DeviceID.Items.Add("DEVICE04")
        Me.ComboBox_DeviceID.Items.Add("DEVICE05")
        Me.ComboBox_DeviceID.Items.Add("DEVICE06")
        Me.ComboBox_DeviceID.Items.Add("DEVICE07")
        Me.ComboBox_DeviceID.Items.Add("DEVICE08")
        Me.ComboBox_DeviceID.Items.Add("DEVICE09")
        Me.ComboBox_DeviceID.Items.Add("DEVICE10")
        Me.ComboBox_DeviceID.Location = New System.Drawing.Point(94, 98)
        Me.ComboBox_DeviceID.Name = "ComboBox_DeviceID"
        Me.ComboBox_DeviceID.Size = New System.Drawing.Size(143, 22)
        Me.ComboBox_DeviceID.TabIndex = 52
        '
        'lbl_Servername
        '
        Me.lbl_Servername.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_Servername.Location = New System.Drawing.Point(5, 75)
        Me.lbl_Servername.Name = "lbl_Servername"
        Me.lbl_Servername.Size = New System.Drawing.Size(93, 20)
        Me.lbl_Servername.Text = "Kasse IP/Port:"
        '
        'TextBox_Servername
        '
        Me.TextBox_Servername.Location = New System.Drawing.Point(94, 74)
        Me.TextBox_Servername.Name = "TextBox_Servername"
        Me.TextBox_Servername.Size = New System.Drawing.Size(105, 21)
        Me.TextBox_Servername.TabIndex = 54
        Me.TextBox_Servername.Text = "bonitserver"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(5, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 20)
        Me.Label1.Text = "Device-ID:"
        '
        'TextBox_Portnummer
        '
        Me.TextBox_Portnummer.Location = New System.Drawing.Point(195, 74)
        Me.TextBox_Portnummer.Name = "TextBox_Portnummer"
        Me.TextBox_Portnummer.Size = New System.Drawing.Size(42, 21)
        Me.TextBox_Portnummer.TabIndex = 58
        Me.TextBox_Portnummer.Text = "5555"
        '
        'CheckBox_verbindeautomatisch
        '
        Me.CheckBox_verbindeautomatisch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox_verbindeautomatisch.Location = New System.Drawing.Point(5, 136)
        Me.CheckBox_verbindeautomatisch.Name = "CheckBox_verbindeautomatisch"
        Me.CheckBox_verbindeautomatisch.Size = New System.Drawing.Size(233, 20)
        Me.CheckBox_verbindeautomatisch.TabIndex = 63
        Me.CheckBox_verbindeautomatisch.Text = "verbinde automatisch beim Start"
        '
        'lbl_status
        '
        Me.lbl_status.BackColor = System.Drawing.Color.White
        Me.lbl_status.Location = New System.Drawing.Point(4, 296)
        Me.lbl_status.Name = "lbl_status"
        Me.lbl_status.Size = New System.Drawing.Size(233, 49)
        Me.lbl_status.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckBox_Navigation
        '
        Me.CheckBox_Navigation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox_Navigation.Location = New System.Drawing.Point(5, 162)
        Me.CheckBox_Navigation.Name = "CheckBox_Navigation"
        Me.CheckBox_Navigation.Size = New System.Drawing.Size(233, 20)
        Me.CheckBox_Navigation.TabIndex = 75
        Me.CheckBox_Navigation.Text = "one-step-back mit ""xX"" Taste"
        '
        'CheckBox_SeitenBlaettern
        '
        Me.CheckBox_SeitenBlaettern.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox_SeitenBlaettern.Location = New System.Drawing.Point(5, 188)
        Me.CheckBox_SeitenBlaettern.Name = "CheckBox_SeitenBlaettern"
        Me.CheckBox_SeitenBlaettern.Size = New System.Drawing.Size(233, 20)
        Me.CheckBox_SeitenBlaettern.TabIndex = 86
        Me.CheckBox_SeitenBlaettern.Text = "Seiten-Blätterfunktion aktivieren"
        '
        'Label_WLANVorhanden
        '
        Me.Label_WLANVorhanden.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label_WLANVorhanden.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label_WLANVorhanden.Location = New System.Drawing.Point(3, 273)
        Me.Label_WLANVorhanden.Name = "Label_WLANVorhanden"
        Me.Label_WLANVorhanden.Size = New System.Drawing.Size(234, 20)
        Me.Label_WLANVorhanden.Text = "WLAN Verbindung vorhanden"
        Me.Label_WLANVorhanden.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label_WLANVorhanden.Visible = False
        '
        'frm_Setup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_status)
        Me.Controls.Add(Me.Label_WLANVorhanden)
        Me.Controls.Add(Me.CheckBox_SeitenBlaettern)
        Me.Controls.Add(Me.CheckBox_Navigation)
        Me.Controls.Add(Me.CheckBox_verbindeautomatisch)
        Me.Controls.Add(Me.TextBox_Portnummer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_Servername)
        Me.Controls.Add(Me.lbl_Servername)
        Me.Controls.Add(Me.ComboBox_DeviceID)
        Me.Controls.Add(Me.btn_Test)
        Me.Controls.Add(Me.btn_beenden)
        Me.Controls.Add(Me.PictureBox_XX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MinimizeBox = False
        Me.Name = "frm_Setup"
        Me.Tag = "Setupform"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Test As System.Windows.Forms.Button
    Friend WithEvents btn_beenden As System.Windows.Forms.Button
    Friend WithEvents PictureBox_XX As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox_DeviceID As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Servername As System.Windows.Forms.Label
    Friend WithEvents TextBox_Servername As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents TextBox_Portnummer As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_verbindeautomatisch As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_status As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Navigation As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_SeitenBlaettern As System.Windows.Forms.CheckBox
    Friend WithEvents Label_WLANVorhanden As System.Windows.Forms.Label
End Class
