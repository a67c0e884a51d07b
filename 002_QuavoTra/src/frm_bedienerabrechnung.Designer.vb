<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_bedienerabrechnung
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_bedienerabrechnung))
        Me.ComboBox_Bediener = New System.Windows.Forms.ComboBox()
        Me.lbl_titel = New System.Windows.Forms.Label()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.Panel_vorschau = New System.Windows.Forms.Panel()
        Me.lbl_keineBuchungen = New System.Windows.Forms.Label()
        Me.btn_PDF = New System.Windows.Forms.Button()
        Me.btn_drucken = New System.Windows.Forms.Button()
        Me.ComboBox_drucker = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox_Bondrucker = New System.Windows.Forms.CheckBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Button_Emailversand = New System.Windows.Forms.Button()
        Me.Panel_vorschau.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ComboBox_Bediener
        '
        Me.ComboBox_Bediener.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Bediener.FormattingEnabled = True
        Me.ComboBox_Bediener.Location = New System.Drawing.Point(517, 78)
        Me.ComboBox_Bediener.Name = "ComboBox_Bediener"
        Me.ComboBox_Bediener.Size = New System.Drawing.Size(471, 27)
        Me.ComboBox_Bediener.TabIndex = 4
        '
        'lbl_titel
        '
        Me.lbl_titel.AutoSize = True
        Me.lbl_titel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_titel.Location = New System.Drawing.Point(12, 81)
        Me.lbl_titel.Name = "lbl_titel"
        Me.lbl_titel.Size = New System.Drawing.Size(470, 19)
        Me.lbl_titel.TabIndex = 0
        Me.lbl_titel.Text = "Zeige Umsätze von folgendem Mitarbeiter seit dem letzten Tagesabschluss:"
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(788, 682)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(200, 35)
        Me.btn_schließen.TabIndex = 8
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'Panel_vorschau
        '
        Me.Panel_vorschau.BackColor = System.Drawing.Color.White
        Me.Panel_vorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_vorschau.Controls.Add(Me.lbl_keineBuchungen)
        Me.Panel_vorschau.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_vorschau.Location = New System.Drawing.Point(16, 111)
        Me.Panel_vorschau.Name = "Panel_vorschau"
        Me.Panel_vorschau.Size = New System.Drawing.Size(972, 487)
        Me.Panel_vorschau.TabIndex = 94
        '
        'lbl_keineBuchungen
        '
        Me.lbl_keineBuchungen.AutoSize = True
        Me.lbl_keineBuchungen.Location = New System.Drawing.Point(370, 218)
        Me.lbl_keineBuchungen.Name = "lbl_keineBuchungen"
        Me.lbl_keineBuchungen.Size = New System.Drawing.Size(190, 19)
        Me.lbl_keineBuchungen.TabIndex = 0
        Me.lbl_keineBuchungen.Text = "Keine Buchungen vorhanden!"
        Me.lbl_keineBuchungen.Visible = False
        '
        'btn_PDF
        '
        Me.btn_PDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_PDF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PDF.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_PDF.ForeColor = System.Drawing.Color.White
        Me.btn_PDF.Image = My.Resources.Resources.pdf16
        Me.btn_PDF.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_PDF.Location = New System.Drawing.Point(788, 604)
        Me.btn_PDF.Name = "btn_PDF"
        Me.btn_PDF.Size = New System.Drawing.Size(200, 61)
        Me.btn_PDF.TabIndex = 95
        Me.btn_PDF.Text = " PDF anzeigen"
        Me.btn_PDF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_PDF.UseVisualStyleBackColor = False
        '
        'btn_drucken
        '
        Me.btn_drucken.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_drucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_drucken.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.btn_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_drucken.Location = New System.Drawing.Point(582, 604)
        Me.btn_drucken.Name = "btn_drucken"
        Me.btn_drucken.Size = New System.Drawing.Size(200, 61)
        Me.btn_drucken.TabIndex = 96
        Me.btn_drucken.Text = " Bericht drucken"
        Me.btn_drucken.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_drucken.UseVisualStyleBackColor = False
        '
        'ComboBox_drucker
        '
        Me.ComboBox_drucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_drucker.FormattingEnabled = True
        Me.ComboBox_drucker.Location = New System.Drawing.Point(89, 609)
        Me.ComboBox_drucker.Name = "ComboBox_drucker"
        Me.ComboBox_drucker.Size = New System.Drawing.Size(309, 27)
        Me.ComboBox_drucker.TabIndex = 97
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(12, 612)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 19)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "Drucker:"
        '
        'CheckBox_Bondrucker
        '
        Me.CheckBox_Bondrucker.AutoSize = True
        Me.CheckBox_Bondrucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Bondrucker.Location = New System.Drawing.Point(89, 642)
        Me.CheckBox_Bondrucker.Name = "CheckBox_Bondrucker"
        Me.CheckBox_Bondrucker.Size = New System.Drawing.Size(301, 23)
        Me.CheckBox_Bondrucker.TabIndex = 99
        Me.CheckBox_Bondrucker.Text = "Bericht für Bondrucker Ausgabe formatieren"
        Me.CheckBox_Bondrucker.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.pdficon16
        Me.PictureBox4.Location = New System.Drawing.Point(15, 19)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 23)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 201
        Me.PictureBox4.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(37, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(207, 28)
        Me.Label5.TabIndex = 200
        Me.Label5.Text = "Mitarbeiterbericht"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(750, 19)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 199
        Me.pic_bonitflexX.TabStop = False
        '
        'Button_Emailversand
        '
        Me.Button_Emailversand.BackColor = System.Drawing.Color.White
        Me.Button_Emailversand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Emailversand.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Emailversand.ForeColor = System.Drawing.Color.Black
        Me.Button_Emailversand.Image = My.Resources.Resources.icon_mail_weisserhintergrund
        Me.Button_Emailversand.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Emailversand.Location = New System.Drawing.Point(423, 604)
        Me.Button_Emailversand.Name = "Button_Emailversand"
        Me.Button_Emailversand.Size = New System.Drawing.Size(153, 61)
        Me.Button_Emailversand.TabIndex = 476
        Me.Button_Emailversand.Text = " per Email versenden"
        Me.Button_Emailversand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Emailversand.UseVisualStyleBackColor = False
        '
        'frm_bedienerabrechnung
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Button_Emailversand)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.CheckBox_Bondrucker)
        Me.Controls.Add(Me.ComboBox_drucker)
        Me.Controls.Add(Me.btn_drucken)
        Me.Controls.Add(Me.btn_PDF)
        Me.Controls.Add(Me.Panel_vorschau)
        Me.Controls.Add(Me.lbl_titel)
        Me.Controls.Add(Me.ComboBox_Bediener)
        Me.Controls.Add(Me.Label2)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_bedienerabrechnung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Mitarbeiterbericht"
        Me.Panel_vorschau.ResumeLayout(False)
        Me.Panel_vorschau.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox_Bediener As ComboBox
    Friend WithEvents lbl_titel As Label
    Friend WithEvents btn_schließen As Button
    Friend WithEvents Panel_vorschau As Panel
    Friend WithEvents btn_PDF As Button
    Friend WithEvents btn_drucken As Button
    Friend WithEvents ComboBox_drucker As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CheckBox_Bondrucker As CheckBox
    Friend WithEvents lbl_keineBuchungen As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Button_Emailversand As Button
End Class
