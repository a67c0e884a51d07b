<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Hauptform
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Hauptform))
        Me.PictureBox_XX = New System.Windows.Forms.PictureBox
        Me.lbl_Copyright = New System.Windows.Forms.Label
        Me.btn_setup = New System.Windows.Forms.Button
        Me.lbl_GeraeteID = New System.Windows.Forms.Label
        Me.btn_beenden = New System.Windows.Forms.Button
        Me.TextBox_Benutzerkennung = New System.Windows.Forms.TextBox
        Me.lbl_Benutzerkennungeingeben = New System.Windows.Forms.Label
        Me.btn_anmelden = New System.Windows.Forms.Button
        Me.InputPanel1 = New Microsoft.WindowsCE.Forms.InputPanel
        Me.lbl_Version = New System.Windows.Forms.Label
        Me.lbl_Fehlermeldung = New System.Windows.Forms.Label
        Me.btn_Tischuebersicht = New System.Windows.Forms.Button
        Me.btn_Manager = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.SuspendLayout()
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
        'lbl_Copyright
        '
        Me.lbl_Copyright.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Copyright.ForeColor = System.Drawing.Color.Black
        Me.lbl_Copyright.Location = New System.Drawing.Point(3, 59)
        Me.lbl_Copyright.Name = "lbl_Copyright"
        Me.lbl_Copyright.Size = New System.Drawing.Size(233, 42)
        Me.lbl_Copyright.Text = "©2021 torlevia.at Software"
        Me.lbl_Copyright.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_setup
        '
        Me.btn_setup.BackColor = System.Drawing.Color.White
        Me.btn_setup.Location = New System.Drawing.Point(4, 359)
        Me.btn_setup.Name = "btn_setup"
        Me.btn_setup.Size = New System.Drawing.Size(76, 36)
        Me.btn_setup.TabIndex = 45
        Me.btn_setup.Text = "Setup"
        '
        'lbl_GeraeteID
        '
        Me.lbl_GeraeteID.BackColor = System.Drawing.Color.White
        Me.lbl_GeraeteID.ForeColor = System.Drawing.Color.Black
        Me.lbl_GeraeteID.Location = New System.Drawing.Point(3, 208)
        Me.lbl_GeraeteID.Name = "lbl_GeraeteID"
        Me.lbl_GeraeteID.Size = New System.Drawing.Size(233, 87)
        Me.lbl_GeraeteID.Text = "GeräteID: #12B8198AF" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Host-Adresse: bonitserver" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Host Port: 5555"
        Me.lbl_GeraeteID.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_beenden
        '
        Me.btn_beenden.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_beenden.ForeColor = System.Drawing.Color.White
        Me.btn_beenden.Location = New System.Drawing.Point(160, 359)
        Me.btn_beenden.Name = "btn_beenden"
        Me.btn_beenden.Size = New System.Drawing.Size(76, 36)
        Me.btn_beenden.TabIndex = 46
        Me.btn_beenden.Text = "Beenden"
        '
        'TextBox_Benutzerkennung
        '
        Me.TextBox_Benutzerkennung.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox_Benutzerkennung.Location = New System.Drawing.Point(4, 134)
        Me.TextBox_Benutzerkennung.Name = "TextBox_Benutzerkennung"
        Me.TextBox_Benutzerkennung.Size = New System.Drawing.Size(112, 39)
        Me.TextBox_Benutzerkennung.TabIndex = 48
        '
        'lbl_Benutzerkennungeingeben
        '
        Me.lbl_Benutzerkennungeingeben.ForeColor = System.Drawing.Color.Black
        Me.lbl_Benutzerkennungeingeben.Location = New System.Drawing.Point(3, 111)
        Me.lbl_Benutzerkennungeingeben.Name = "lbl_Benutzerkennungeingeben"
        Me.lbl_Benutzerkennungeingeben.Size = New System.Drawing.Size(234, 20)
        Me.lbl_Benutzerkennungeingeben.Text = "Bitte Benutzerkennung eingeben:"
        Me.lbl_Benutzerkennungeingeben.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_anmelden
        '
        Me.btn_anmelden.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_anmelden.Location = New System.Drawing.Point(122, 134)
        Me.btn_anmelden.Name = "btn_anmelden"
        Me.btn_anmelden.Size = New System.Drawing.Size(114, 33)
        Me.btn_anmelden.TabIndex = 50
        Me.btn_anmelden.Text = "anmelden"
        '
        'lbl_Version
        '
        Me.lbl_Version.Location = New System.Drawing.Point(3, 81)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Size = New System.Drawing.Size(233, 20)
        Me.lbl_Version.Text = "Versionsnummer: 1.0.0.0."
        Me.lbl_Version.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_Fehlermeldung
        '
        Me.lbl_Fehlermeldung.BackColor = System.Drawing.Color.White
        Me.lbl_Fehlermeldung.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Fehlermeldung.ForeColor = System.Drawing.Color.White
        Me.lbl_Fehlermeldung.Location = New System.Drawing.Point(3, 182)
        Me.lbl_Fehlermeldung.Name = "lbl_Fehlermeldung"
        Me.lbl_Fehlermeldung.Size = New System.Drawing.Size(233, 15)
        Me.lbl_Fehlermeldung.Text = "Fehlermeldungen hier"
        Me.lbl_Fehlermeldung.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbl_Fehlermeldung.Visible = False
        '
        'btn_Tischuebersicht
        '
        Me.btn_Tischuebersicht.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_Tischuebersicht.Enabled = False
        Me.btn_Tischuebersicht.Location = New System.Drawing.Point(4, 317)
        Me.btn_Tischuebersicht.Name = "btn_Tischuebersicht"
        Me.btn_Tischuebersicht.Size = New System.Drawing.Size(232, 36)
        Me.btn_Tischuebersicht.TabIndex = 61
        Me.btn_Tischuebersicht.Text = "Start"
        '
        'btn_Manager
        '
        Me.btn_Manager.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_Manager.Enabled = False
        Me.btn_Manager.ForeColor = System.Drawing.Color.White
        Me.btn_Manager.Location = New System.Drawing.Point(82, 359)
        Me.btn_Manager.Name = "btn_Manager"
        Me.btn_Manager.Size = New System.Drawing.Size(76, 36)
        Me.btn_Manager.TabIndex = 62
        Me.btn_Manager.Text = "Manager"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(4, 291)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(232, 20)
        Me.ProgressBar1.Visible = False
        '
        'frm_Hauptform
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btn_Manager)
        Me.Controls.Add(Me.btn_Tischuebersicht)
        Me.Controls.Add(Me.lbl_Fehlermeldung)
        Me.Controls.Add(Me.lbl_Version)
        Me.Controls.Add(Me.btn_anmelden)
        Me.Controls.Add(Me.lbl_Benutzerkennungeingeben)
        Me.Controls.Add(Me.TextBox_Benutzerkennung)
        Me.Controls.Add(Me.btn_setup)
        Me.Controls.Add(Me.lbl_GeraeteID)
        Me.Controls.Add(Me.btn_beenden)
        Me.Controls.Add(Me.lbl_Copyright)
        Me.Controls.Add(Me.PictureBox_XX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MinimizeBox = False
        Me.Name = "frm_Hauptform"
        Me.Tag = "Hauptform"
        Me.Text = "Hauptform"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox_XX As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Copyright As System.Windows.Forms.Label
    Friend WithEvents btn_setup As System.Windows.Forms.Button
    Friend WithEvents lbl_GeraeteID As System.Windows.Forms.Label
    Friend WithEvents btn_beenden As System.Windows.Forms.Button
    Friend WithEvents TextBox_Benutzerkennung As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Benutzerkennungeingeben As System.Windows.Forms.Label
    Friend WithEvents btn_anmelden As System.Windows.Forms.Button
    Friend WithEvents InputPanel1 As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Friend WithEvents lbl_Fehlermeldung As System.Windows.Forms.Label
    Friend WithEvents btn_Tischuebersicht As System.Windows.Forms.Button
    Friend WithEvents btn_Manager As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar

End Class
