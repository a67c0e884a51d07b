<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_manager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_manager))
        Me.btn_Entsperren = New System.Windows.Forms.Button
        Me.btn_beenden = New System.Windows.Forms.Button
        Me.PictureBox_XX = New System.Windows.Forms.PictureBox
        Me.lbl_Ausgabe = New System.Windows.Forms.Label
        Me.btn_Verbindungstest = New System.Windows.Forms.Button
        Me.lbl_status = New System.Windows.Forms.Label
        Me.Panel_aktuell = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel_minimal = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel_Maximal = New System.Windows.Forms.Panel
        Me.Label_aktuell = New System.Windows.Forms.Label
        Me.Label_minimal = New System.Windows.Forms.Label
        Me.Label_maximal = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btn_Zeiteinstellen = New System.Windows.Forms.Button
        Me.Panel_aktuell.SuspendLayout()
        Me.Panel_minimal.SuspendLayout()
        Me.Panel_Maximal.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Entsperren
        '
        Me.btn_Entsperren.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_Entsperren.ForeColor = System.Drawing.Color.White
        Me.btn_Entsperren.Location = New System.Drawing.Point(4, 59)
        Me.btn_Entsperren.Name = "btn_Entsperren"
        Me.btn_Entsperren.Size = New System.Drawing.Size(154, 36)
        Me.btn_Entsperren.TabIndex = 70
        Me.btn_Entsperren.Text = "Alle Tische entsperren"
        '
        'btn_beenden
        '
        Me.btn_beenden.BackColor = System.Drawing.Color.Black
        Me.btn_beenden.ForeColor = System.Drawing.Color.White
        Me.btn_beenden.Location = New System.Drawing.Point(4, 362)
        Me.btn_beenden.Name = "btn_beenden"
        Me.btn_beenden.Size = New System.Drawing.Size(233, 36)
        Me.btn_beenden.TabIndex = 71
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
        'lbl_Ausgabe
        '
        Me.lbl_Ausgabe.Location = New System.Drawing.Point(4, 102)
        Me.lbl_Ausgabe.Name = "lbl_Ausgabe"
        Me.lbl_Ausgabe.Size = New System.Drawing.Size(233, 45)
        Me.lbl_Ausgabe.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_Verbindungstest
        '
        Me.btn_Verbindungstest.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_Verbindungstest.ForeColor = System.Drawing.Color.Black
        Me.btn_Verbindungstest.Location = New System.Drawing.Point(3, 3)
        Me.btn_Verbindungstest.Name = "btn_Verbindungstest"
        Me.btn_Verbindungstest.Size = New System.Drawing.Size(227, 36)
        Me.btn_Verbindungstest.TabIndex = 73
        Me.btn_Verbindungstest.Text = "Verbindungstest starten"
        '
        'lbl_status
        '
        Me.lbl_status.Location = New System.Drawing.Point(3, 42)
        Me.lbl_status.Name = "lbl_status"
        Me.lbl_status.Size = New System.Drawing.Size(227, 21)
        Me.lbl_status.Text = "Test: 4kb Blöcke werden übertragen"
        Me.lbl_status.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_aktuell
        '
        Me.Panel_aktuell.BackColor = System.Drawing.Color.LawnGreen
        Me.Panel_aktuell.Controls.Add(Me.Label1)
        Me.Panel_aktuell.Location = New System.Drawing.Point(4, 82)
        Me.Panel_aktuell.Name = "Panel_aktuell"
        Me.Panel_aktuell.Size = New System.Drawing.Size(137, 25)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(1, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 38)
        Me.Label1.Text = "aktuell:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(1, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 31)
        Me.Label2.Text = "minimal:"
        '
        'Panel_minimal
        '
        Me.Panel_minimal.BackColor = System.Drawing.Color.LawnGreen
        Me.Panel_minimal.Controls.Add(Me.Label2)
        Me.Panel_minimal.Location = New System.Drawing.Point(4, 113)
        Me.Panel_minimal.Name = "Panel_minimal"
        Me.Panel_minimal.Size = New System.Drawing.Size(137, 25)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(1, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 30)
        Me.Label3.Text = "maximal:"
        '
        'Panel_Maximal
        '
        Me.Panel_Maximal.BackColor = System.Drawing.Color.LawnGreen
        Me.Panel_Maximal.Controls.Add(Me.Label3)
        Me.Panel_Maximal.Location = New System.Drawing.Point(4, 144)
        Me.Panel_Maximal.Name = "Panel_Maximal"
        Me.Panel_Maximal.Size = New System.Drawing.Size(137, 25)
        '
        'Label_aktuell
        '
        Me.Label_aktuell.Location = New System.Drawing.Point(147, 87)
        Me.Label_aktuell.Name = "Label_aktuell"
        Me.Label_aktuell.Size = New System.Drawing.Size(75, 20)
        Me.Label_aktuell.Text = "0 ms"
        '
        'Label_minimal
        '
        Me.Label_minimal.Location = New System.Drawing.Point(147, 118)
        Me.Label_minimal.Name = "Label_minimal"
        Me.Label_minimal.Size = New System.Drawing.Size(75, 20)
        Me.Label_minimal.Text = "0 ms"
        '
        'Label_maximal
        '
        Me.Label_maximal.Location = New System.Drawing.Point(147, 149)
        Me.Label_maximal.Name = "Label_maximal"
        Me.Label_maximal.Size = New System.Drawing.Size(75, 20)
        Me.Label_maximal.Text = "0 ms"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(4, 66)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(224, 10)
        Me.ProgressBar1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btn_Verbindungstest)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Controls.Add(Me.lbl_status)
        Me.Panel1.Controls.Add(Me.Label_maximal)
        Me.Panel1.Controls.Add(Me.Panel_aktuell)
        Me.Panel1.Controls.Add(Me.Label_minimal)
        Me.Panel1.Controls.Add(Me.Panel_minimal)
        Me.Panel1.Controls.Add(Me.Label_aktuell)
        Me.Panel1.Controls.Add(Me.Panel_Maximal)
        Me.Panel1.Location = New System.Drawing.Point(4, 161)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(233, 175)
        '
        'btn_Zeiteinstellen
        '
        Me.btn_Zeiteinstellen.BackColor = System.Drawing.Color.White
        Me.btn_Zeiteinstellen.Location = New System.Drawing.Point(164, 59)
        Me.btn_Zeiteinstellen.Name = "btn_Zeiteinstellen"
        Me.btn_Zeiteinstellen.Size = New System.Drawing.Size(73, 36)
        Me.btn_Zeiteinstellen.TabIndex = 73
        Me.btn_Zeiteinstellen.Text = "GETDATE"
        '
        'frm_manager
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(240, 400)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Zeiteinstellen)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_Ausgabe)
        Me.Controls.Add(Me.btn_Entsperren)
        Me.Controls.Add(Me.btn_beenden)
        Me.Controls.Add(Me.PictureBox_XX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MinimizeBox = False
        Me.Name = "frm_manager"
        Me.Tag = "frm_manager"
        Me.Text = "frm_manager"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel_aktuell.ResumeLayout(False)
        Me.Panel_minimal.ResumeLayout(False)
        Me.Panel_Maximal.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Entsperren As System.Windows.Forms.Button
    Friend WithEvents btn_beenden As System.Windows.Forms.Button
    Friend WithEvents PictureBox_XX As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Ausgabe As System.Windows.Forms.Label
    Friend WithEvents btn_Verbindungstest As System.Windows.Forms.Button
    Friend WithEvents lbl_status As System.Windows.Forms.Label
    Friend WithEvents Panel_aktuell As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel_minimal As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel_Maximal As System.Windows.Forms.Panel
    Friend WithEvents Label_aktuell As System.Windows.Forms.Label
    Friend WithEvents Label_minimal As System.Windows.Forms.Label
    Friend WithEvents Label_maximal As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_Zeiteinstellen As System.Windows.Forms.Button
End Class
