<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EFSTAKonfigD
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
        Me.TextBox_TL = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_TT = New System.Windows.Forms.TextBox()
        Me.CheckBox_CompactBon = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DruckeQR = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Fiscaltext = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TSEDatenSichern = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Statusfenster = New System.Windows.Forms.CheckBox()
        Me.btn_testen = New System.Windows.Forms.Button()
        Me.btn_Konfiguration = New System.Windows.Forms.Button()
        Me.btn_Elster = New System.Windows.Forms.Button()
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
        Me.CheckBox_aktiv.Text = "TSE (EFSTA Register) aktiv"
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
        Me.Label2.Text = "Laden-ID (TL):"
        '
        'TextBox_TL
        '
        Me.TextBox_TL.Location = New System.Drawing.Point(190, 76)
        Me.TextBox_TL.Name = "TextBox_TL"
        Me.TextBox_TL.Size = New System.Drawing.Size(240, 24)
        Me.TextBox_TL.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Terminal-ID (TT):"
        '
        'TextBox_TT
        '
        Me.TextBox_TT.Location = New System.Drawing.Point(190, 108)
        Me.TextBox_TT.Name = "TextBox_TT"
        Me.TextBox_TT.Size = New System.Drawing.Size(240, 24)
        Me.TextBox_TT.TabIndex = 3
        '
        'CheckBox_CompactBon
        '
        Me.CheckBox_CompactBon.AutoSize = True
        Me.CheckBox_CompactBon.Location = New System.Drawing.Point(12, 144)
        Me.CheckBox_CompactBon.Name = "CheckBox_CompactBon"
        Me.CheckBox_CompactBon.TabIndex = 4
        Me.CheckBox_CompactBon.Text = "TSE-Daten kompakt auf dem Beleg"
        '
        'CheckBox_DruckeQR
        '
        Me.CheckBox_DruckeQR.AutoSize = True
        Me.CheckBox_DruckeQR.Location = New System.Drawing.Point(12, 172)
        Me.CheckBox_DruckeQR.Name = "CheckBox_DruckeQR"
        Me.CheckBox_DruckeQR.TabIndex = 5
        Me.CheckBox_DruckeQR.Text = "QR-Code auf Belegen drucken"
        '
        'CheckBox_Fiscaltext
        '
        Me.CheckBox_Fiscaltext.AutoSize = True
        Me.CheckBox_Fiscaltext.Location = New System.Drawing.Point(12, 200)
        Me.CheckBox_Fiscaltext.Name = "CheckBox_Fiscaltext"
        Me.CheckBox_Fiscaltext.TabIndex = 6
        Me.CheckBox_Fiscaltext.Text = "Fiskaltext auf Belegen drucken"
        '
        'CheckBox_TSEDatenSichern
        '
        Me.CheckBox_TSEDatenSichern.AutoSize = True
        Me.CheckBox_TSEDatenSichern.Location = New System.Drawing.Point(12, 228)
        Me.CheckBox_TSEDatenSichern.Name = "CheckBox_TSEDatenSichern"
        Me.CheckBox_TSEDatenSichern.TabIndex = 7
        Me.CheckBox_TSEDatenSichern.Text = "TSE-Daten bei der Datensicherung exportieren"
        '
        'CheckBox_Statusfenster
        '
        Me.CheckBox_Statusfenster.AutoSize = True
        Me.CheckBox_Statusfenster.Location = New System.Drawing.Point(12, 256)
        Me.CheckBox_Statusfenster.Name = "CheckBox_Statusfenster"
        Me.CheckBox_Statusfenster.TabIndex = 8
        Me.CheckBox_Statusfenster.Text = "Statusfenster anzeigen"
        '
        'btn_testen
        '
        Me.btn_testen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_testen.Location = New System.Drawing.Point(12, 292)
        Me.btn_testen.Name = "btn_testen"
        Me.btn_testen.Size = New System.Drawing.Size(200, 40)
        Me.btn_testen.TabIndex = 9
        Me.btn_testen.Text = "TSE Status"
        '
        'btn_Konfiguration
        '
        Me.btn_Konfiguration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Konfiguration.Location = New System.Drawing.Point(222, 292)
        Me.btn_Konfiguration.Name = "btn_Konfiguration"
        Me.btn_Konfiguration.Size = New System.Drawing.Size(200, 40)
        Me.btn_Konfiguration.TabIndex = 10
        Me.btn_Konfiguration.Text = "Registerkonfiguration"
        '
        'btn_Elster
        '
        Me.btn_Elster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Elster.Location = New System.Drawing.Point(432, 292)
        Me.btn_Elster.Name = "btn_Elster"
        Me.btn_Elster.Size = New System.Drawing.Size(200, 40)
        Me.btn_Elster.TabIndex = 11
        Me.btn_Elster.Text = "ELSTER Meldung"
        '
        'TextBox_Ausgabe
        '
        Me.TextBox_Ausgabe.Multiline = True
        Me.TextBox_Ausgabe.ReadOnly = True
        Me.TextBox_Ausgabe.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Ausgabe.BackColor = System.Drawing.Color.White
        Me.TextBox_Ausgabe.Location = New System.Drawing.Point(12, 342)
        Me.TextBox_Ausgabe.Name = "TextBox_Ausgabe"
        Me.TextBox_Ausgabe.Size = New System.Drawing.Size(620, 220)
        Me.TextBox_Ausgabe.TabIndex = 12
        '
        'btn_speichern
        '
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_speichern.ForeColor = System.Drawing.Color.White
        Me.btn_speichern.UseVisualStyleBackColor = False
        Me.btn_speichern.Location = New System.Drawing.Point(12, 572)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(300, 50)
        Me.btn_speichern.TabIndex = 13
        Me.btn_speichern.Text = "speichern"
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Location = New System.Drawing.Point(432, 572)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(200, 50)
        Me.btn_abbrechen.TabIndex = 14
        Me.btn_abbrechen.Text = "abbrechen"
        '
        'frm_EFSTAKonfigD
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(644, 634)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBox_aktiv)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_IP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_TL)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_TT)
        Me.Controls.Add(Me.CheckBox_CompactBon)
        Me.Controls.Add(Me.CheckBox_DruckeQR)
        Me.Controls.Add(Me.CheckBox_Fiscaltext)
        Me.Controls.Add(Me.CheckBox_TSEDatenSichern)
        Me.Controls.Add(Me.CheckBox_Statusfenster)
        Me.Controls.Add(Me.btn_testen)
        Me.Controls.Add(Me.btn_Konfiguration)
        Me.Controls.Add(Me.btn_Elster)
        Me.Controls.Add(Me.TextBox_Ausgabe)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_EFSTAKonfigD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TSE / EFSTA Konfiguration (Deutschland)"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CheckBox_aktiv As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_IP As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_TL As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox_TT As TextBox
    Friend WithEvents CheckBox_CompactBon As CheckBox
    Friend WithEvents CheckBox_DruckeQR As CheckBox
    Friend WithEvents CheckBox_Fiscaltext As CheckBox
    Friend WithEvents CheckBox_TSEDatenSichern As CheckBox
    Friend WithEvents CheckBox_Statusfenster As CheckBox
    Friend WithEvents btn_testen As Button
    Friend WithEvents btn_Konfiguration As Button
    Friend WithEvents btn_Elster As Button
    Friend WithEvents TextBox_Ausgabe As TextBox
    Friend WithEvents btn_speichern As Button
    Friend WithEvents btn_abbrechen As Button
End Class
