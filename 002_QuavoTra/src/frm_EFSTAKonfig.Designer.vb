<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EFSTAKonfig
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

    'Wird vom Windows Form-Designer benötigt
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckBox_aktiv = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_IP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Port = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Kassennummer = New System.Windows.Forms.TextBox()
        Me.CheckBox_QRCode = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Testsignatur = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Statusfenster = New System.Windows.Forms.CheckBox()
        Me.btn_testen = New System.Windows.Forms.Button()
        Me.btn_SmartCard = New System.Windows.Forms.Button()
        Me.btn_Sicherung = New System.Windows.Forms.Button()
        Me.TextBox_Ausgabe = New System.Windows.Forms.TextBox()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CheckBox_aktiv
        '
        Me.CheckBox_aktiv.AutoSize = True
        Me.CheckBox_aktiv.Location = New System.Drawing.Point(12, 12)
        Me.CheckBox_aktiv.Name = "CheckBox_aktiv"
        Me.CheckBox_aktiv.TabIndex = 0
        Me.CheckBox_aktiv.Text = "Signatureinheit (EFSTA Register) aktiv"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Register IP:"
        '
        'TextBox_IP
        '
        Me.TextBox_IP.Location = New System.Drawing.Point(190, 44)
        Me.TextBox_IP.Name = "TextBox_IP"
        Me.TextBox_IP.Size = New System.Drawing.Size(240, 24)
        Me.TextBox_IP.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Port (Sicherung):"
        '
        'TextBox_Port
        '
        Me.TextBox_Port.Location = New System.Drawing.Point(190, 76)
        Me.TextBox_Port.Name = "TextBox_Port"
        Me.TextBox_Port.Size = New System.Drawing.Size(240, 24)
        Me.TextBox_Port.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Kassen-ID:"
        '
        'TextBox_Kassennummer
        '
        Me.TextBox_Kassennummer.Location = New System.Drawing.Point(190, 108)
        Me.TextBox_Kassennummer.Name = "TextBox_Kassennummer"
        Me.TextBox_Kassennummer.Size = New System.Drawing.Size(240, 24)
        Me.TextBox_Kassennummer.TabIndex = 3
        '
        'CheckBox_QRCode
        '
        Me.CheckBox_QRCode.AutoSize = True
        Me.CheckBox_QRCode.Location = New System.Drawing.Point(12, 144)
        Me.CheckBox_QRCode.Name = "CheckBox_QRCode"
        Me.CheckBox_QRCode.TabIndex = 4
        Me.CheckBox_QRCode.Text = "QR-Code auf Belegen drucken"
        '
        'CheckBox_Testsignatur
        '
        Me.CheckBox_Testsignatur.AutoSize = True
        Me.CheckBox_Testsignatur.Location = New System.Drawing.Point(12, 172)
        Me.CheckBox_Testsignatur.Name = "CheckBox_Testsignatur"
        Me.CheckBox_Testsignatur.TabIndex = 5
        Me.CheckBox_Testsignatur.Text = "Testsignatur beim Programmstart"
        '
        'CheckBox_Statusfenster
        '
        Me.CheckBox_Statusfenster.AutoSize = True
        Me.CheckBox_Statusfenster.Location = New System.Drawing.Point(12, 200)
        Me.CheckBox_Statusfenster.Name = "CheckBox_Statusfenster"
        Me.CheckBox_Statusfenster.TabIndex = 6
        Me.CheckBox_Statusfenster.Text = "Statusfenster anzeigen"
        '
        'btn_testen
        '
        Me.btn_testen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_testen.Location = New System.Drawing.Point(12, 236)
        Me.btn_testen.Name = "btn_testen"
        Me.btn_testen.Size = New System.Drawing.Size(200, 40)
        Me.btn_testen.TabIndex = 7
        Me.btn_testen.Text = "Register prüfen"
        '
        'btn_SmartCard
        '
        Me.btn_SmartCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SmartCard.Location = New System.Drawing.Point(222, 236)
        Me.btn_SmartCard.Name = "btn_SmartCard"
        Me.btn_SmartCard.Size = New System.Drawing.Size(200, 40)
        Me.btn_SmartCard.TabIndex = 8
        Me.btn_SmartCard.Text = "SmartCard prüfen"
        '
        'btn_Sicherung
        '
        Me.btn_Sicherung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Sicherung.Location = New System.Drawing.Point(432, 236)
        Me.btn_Sicherung.Name = "btn_Sicherung"
        Me.btn_Sicherung.Size = New System.Drawing.Size(200, 40)
        Me.btn_Sicherung.TabIndex = 9
        Me.btn_Sicherung.Text = "Registersicherung ..."
        '
        'TextBox_Ausgabe
        '
        Me.TextBox_Ausgabe.Multiline = True
        Me.TextBox_Ausgabe.ReadOnly = True
        Me.TextBox_Ausgabe.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Ausgabe.BackColor = System.Drawing.Color.White
        Me.TextBox_Ausgabe.Location = New System.Drawing.Point(12, 286)
        Me.TextBox_Ausgabe.Name = "TextBox_Ausgabe"
        Me.TextBox_Ausgabe.Size = New System.Drawing.Size(620, 220)
        Me.TextBox_Ausgabe.TabIndex = 10
        '
        'btn_speichern
        '
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_speichern.ForeColor = System.Drawing.Color.White
        Me.btn_speichern.UseVisualStyleBackColor = False
        Me.btn_speichern.Location = New System.Drawing.Point(12, 516)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(300, 50)
        Me.btn_speichern.TabIndex = 11
        Me.btn_speichern.Text = "speichern"
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Location = New System.Drawing.Point(432, 516)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(200, 50)
        Me.btn_abbrechen.TabIndex = 12
        Me.btn_abbrechen.Text = "abbrechen"
        '
        'frm_EFSTAKonfig
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(644, 578)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBox_aktiv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_IP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_Port)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_Kassennummer)
        Me.Controls.Add(Me.CheckBox_QRCode)
        Me.Controls.Add(Me.CheckBox_Testsignatur)
        Me.Controls.Add(Me.CheckBox_Statusfenster)
        Me.Controls.Add(Me.btn_testen)
        Me.Controls.Add(Me.btn_SmartCard)
        Me.Controls.Add(Me.btn_Sicherung)
        Me.Controls.Add(Me.TextBox_Ausgabe)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_EFSTAKonfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EFSTA Konfiguration (Österreich)"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CheckBox_aktiv As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_IP As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_Port As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox_Kassennummer As TextBox
    Friend WithEvents CheckBox_QRCode As CheckBox
    Friend WithEvents CheckBox_Testsignatur As CheckBox
    Friend WithEvents CheckBox_Statusfenster As CheckBox
    Friend WithEvents btn_testen As Button
    Friend WithEvents btn_SmartCard As Button
    Friend WithEvents btn_Sicherung As Button
    Friend WithEvents TextBox_Ausgabe As TextBox
    Friend WithEvents btn_speichern As Button
    Friend WithEvents btn_abbrechen As Button
End Class
