<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Sicherheitseinrichtungausgefallen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Sicherheitseinrichtungausgefallen))
        Me.Panel_Grundeinstellungen = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_Nachricht = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btn_erneutpruefen = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LinkLabel_EFSTADienst = New System.Windows.Forms.LinkLabel()
        Me.btn_EFSTAProtokoll = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel_Grundeinstellungen.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Grundeinstellungen
        '
        Me.Panel_Grundeinstellungen.BackColor = System.Drawing.Color.White
        Me.Panel_Grundeinstellungen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Grundeinstellungen.Controls.Add(Me.Panel1)
        Me.Panel_Grundeinstellungen.Controls.Add(Me.Label7)
        Me.Panel_Grundeinstellungen.Controls.Add(Me.btn_erneutpruefen)
        Me.Panel_Grundeinstellungen.Controls.Add(Me.Label5)
        Me.Panel_Grundeinstellungen.Controls.Add(Me.LinkLabel_EFSTADienst)
        Me.Panel_Grundeinstellungen.Controls.Add(Me.btn_EFSTAProtokoll)
        Me.Panel_Grundeinstellungen.Controls.Add(Me.Label1)
        Me.Panel_Grundeinstellungen.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Grundeinstellungen.Name = "Panel_Grundeinstellungen"
        Me.Panel_Grundeinstellungen.Size = New System.Drawing.Size(640, 312)
        Me.Panel_Grundeinstellungen.TabIndex = 95
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.OrangeRed
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.lbl_Nachricht)
        Me.Panel1.Location = New System.Drawing.Point(-1, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(668, 64)
        Me.Panel1.TabIndex = 131
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Signaturkarteklein
        Me.PictureBox1.Location = New System.Drawing.Point(558, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(73, 44)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 96
        Me.PictureBox1.TabStop = False
        '
        'lbl_Nachricht
        '
        Me.lbl_Nachricht.AutoSize = True
        Me.lbl_Nachricht.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Nachricht.ForeColor = System.Drawing.Color.White
        Me.lbl_Nachricht.Location = New System.Drawing.Point(12, 16)
        Me.lbl_Nachricht.Name = "lbl_Nachricht"
        Me.lbl_Nachricht.Size = New System.Drawing.Size(378, 28)
        Me.lbl_Nachricht.TabIndex = 11
        Me.lbl_Nachricht.Text = "Sicherheitseinrichtung ausgefallen"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(9, 234)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(622, 65)
        Me.Label7.TabIndex = 132
        Me.Label7.Text = resources.GetString("Label7.Text")
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_erneutpruefen
        '
        Me.btn_erneutpruefen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_erneutpruefen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_erneutpruefen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_erneutpruefen.ForeColor = System.Drawing.Color.White
        Me.btn_erneutpruefen.Location = New System.Drawing.Point(321, 170)
        Me.btn_erneutpruefen.Name = "btn_erneutpruefen"
        Me.btn_erneutpruefen.Size = New System.Drawing.Size(306, 46)
        Me.btn_erneutpruefen.TabIndex = 129
        Me.btn_erneutpruefen.Text = "Signaturkarte erneut prüfen"
        Me.btn_erneutpruefen.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(121, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(194, 19)
        Me.Label5.TabIndex = 128
        Me.Label5.Text = "EFR Webservice konfigurieren:"
        '
        'LinkLabel_EFSTADienst
        '
        Me.LinkLabel_EFSTADienst.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.LinkLabel_EFSTADienst.Location = New System.Drawing.Point(321, 128)
        Me.LinkLabel_EFSTADienst.Name = "LinkLabel_EFSTADienst"
        Me.LinkLabel_EFSTADienst.Size = New System.Drawing.Size(256, 21)
        Me.LinkLabel_EFSTADienst.TabIndex = 127
        Me.LinkLabel_EFSTADienst.TabStop = True
        Me.LinkLabel_EFSTADienst.Text = "http://127.0.0.1:5618/config"
        '
        'btn_EFSTAProtokoll
        '
        Me.btn_EFSTAProtokoll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_EFSTAProtokoll.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_EFSTAProtokoll.Location = New System.Drawing.Point(12, 170)
        Me.btn_EFSTAProtokoll.Name = "btn_EFSTAProtokoll"
        Me.btn_EFSTAProtokoll.Size = New System.Drawing.Size(303, 46)
        Me.btn_EFSTAProtokoll.TabIndex = 30
        Me.btn_EFSTAProtokoll.Text = "weiter ohne Signatur"
        Me.btn_EFSTAProtokoll.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(14, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(617, 38)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "Smartcard nicht gefunden oder nicht erkannt. Stecken Sie den Smartcardreader erne" &
    "ut an und klicken auf ""Signaturkarte erneut prüfen""."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_Sicherheitseinrichtungausgefallen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(644, 314)
        Me.Controls.Add(Me.Panel_Grundeinstellungen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Sicherheitseinrichtungausgefallen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TorleVia FlexX Fiskal Benutzerhinweis"
        Me.Panel_Grundeinstellungen.ResumeLayout(False)
        Me.Panel_Grundeinstellungen.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_Grundeinstellungen As Panel
    Friend WithEvents btn_EFSTAProtokoll As Button
    Friend WithEvents lbl_Nachricht As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents LinkLabel_EFSTADienst As LinkLabel
    Friend WithEvents btn_erneutpruefen As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label7 As Label
End Class
