<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRM_Monatssummen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_Monatssummen))
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.btn_erstellen = New System.Windows.Forms.Button()
        Me.Panel_vorschau = New System.Windows.Forms.Panel()
        Me.btn_pdf = New System.Windows.Forms.Button()
        Me.btn_drucken = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox_drucker = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Datenbank = New System.Windows.Forms.ComboBox()
        Me.Label_Archiv = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.PictureBox_ArtNrPlus = New System.Windows.Forms.PictureBox()
        Me.PictureBox_ArtNrMinus = New System.Windows.Forms.PictureBox()
        Me.lbl_datum = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_reset = New System.Windows.Forms.Button()
        Me.ComboBox_TagBis = New System.Windows.Forms.ComboBox()
        Me.ComboBox_TagVon = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ArchivoptionenAktivierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_Emailversand = New System.Windows.Forms.Button()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ArtNrPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ArtNrMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.pdficon16
        Me.PictureBox4.Location = New System.Drawing.Point(14, 15)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 23)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 203
        Me.PictureBox4.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(36, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(243, 28)
        Me.Label5.TabIndex = 202
        Me.Label5.Text = "Perioden Kontrollliste"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(754, 15)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 201
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(791, 682)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(201, 35)
        Me.btn_schließen.TabIndex = 199
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'btn_erstellen
        '
        Me.btn_erstellen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_erstellen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_erstellen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_erstellen.ForeColor = System.Drawing.Color.White
        Me.btn_erstellen.Image = My.Resources.Resources.aktualisieren
        Me.btn_erstellen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_erstellen.Location = New System.Drawing.Point(754, 87)
        Me.btn_erstellen.Name = "btn_erstellen"
        Me.btn_erstellen.Size = New System.Drawing.Size(238, 35)
        Me.btn_erstellen.TabIndex = 200
        Me.btn_erstellen.Text = " Kontrollliste erstellen"
        Me.btn_erstellen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_erstellen.UseVisualStyleBackColor = False
        '
        'Panel_vorschau
        '
        Me.Panel_vorschau.BackColor = System.Drawing.Color.White
        Me.Panel_vorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_vorschau.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_vorschau.Location = New System.Drawing.Point(16, 132)
        Me.Panel_vorschau.Name = "Panel_vorschau"
        Me.Panel_vorschau.Size = New System.Drawing.Size(976, 460)
        Me.Panel_vorschau.TabIndex = 204
        '
        'btn_pdf
        '
        Me.btn_pdf.BackColor = System.Drawing.Color.White
        Me.btn_pdf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_pdf.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_pdf.Image = My.Resources.Resources.pdf16
        Me.btn_pdf.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_pdf.Location = New System.Drawing.Point(792, 598)
        Me.btn_pdf.Name = "btn_pdf"
        Me.btn_pdf.Size = New System.Drawing.Size(200, 35)
        Me.btn_pdf.TabIndex = 206
        Me.btn_pdf.Text = " PDF anzeigen"
        Me.btn_pdf.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_pdf.UseVisualStyleBackColor = False
        '
        'btn_drucken
        '
        Me.btn_drucken.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_drucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_drucken.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.btn_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_drucken.Location = New System.Drawing.Point(586, 598)
        Me.btn_drucken.Name = "btn_drucken"
        Me.btn_drucken.Size = New System.Drawing.Size(200, 35)
        Me.btn_drucken.TabIndex = 205
        Me.btn_drucken.Text = " Ansicht drucken"
        Me.btn_drucken.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_drucken.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(12, 606)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 19)
        Me.Label4.TabIndex = 208
        Me.Label4.Text = "Drucker:"
        '
        'ComboBox_drucker
        '
        Me.ComboBox_drucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_drucker.FormattingEnabled = True
        Me.ComboBox_drucker.Location = New System.Drawing.Point(102, 603)
        Me.ComboBox_drucker.Name = "ComboBox_drucker"
        Me.ComboBox_drucker.Size = New System.Drawing.Size(274, 27)
        Me.ComboBox_drucker.TabIndex = 207
        '
        'ComboBox_Datenbank
        '
        Me.ComboBox_Datenbank.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Datenbank.FormattingEnabled = True
        Me.ComboBox_Datenbank.Location = New System.Drawing.Point(161, 687)
        Me.ComboBox_Datenbank.Name = "ComboBox_Datenbank"
        Me.ComboBox_Datenbank.Size = New System.Drawing.Size(215, 27)
        Me.ComboBox_Datenbank.TabIndex = 209
        Me.ComboBox_Datenbank.Text = "Umsaetze.bfp"
        Me.ComboBox_Datenbank.Visible = False
        '
        'Label_Archiv
        '
        Me.Label_Archiv.AutoSize = True
        Me.Label_Archiv.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Archiv.Location = New System.Drawing.Point(12, 690)
        Me.Label_Archiv.Name = "Label_Archiv"
        Me.Label_Archiv.Size = New System.Drawing.Size(124, 19)
        Me.Label_Archiv.TabIndex = 210
        Me.Label_Archiv.Text = "Archiv-Datenbank:"
        Me.Label_Archiv.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton1.Location = New System.Drawing.Point(16, 70)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(115, 23)
        Me.RadioButton1.TabIndex = 211
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Monat wählen"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton2.Location = New System.Drawing.Point(16, 96)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(175, 23)
        Me.RadioButton2.TabIndex = 212
        Me.RadioButton2.Text = "Tagesabschlüsse wählen"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'PictureBox_ArtNrPlus
        '
        Me.PictureBox_ArtNrPlus.Image = My.Resources.Resources.Pfeil_rechts
        Me.PictureBox_ArtNrPlus.Location = New System.Drawing.Point(224, 11)
        Me.PictureBox_ArtNrPlus.Name = "PictureBox_ArtNrPlus"
        Me.PictureBox_ArtNrPlus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ArtNrPlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ArtNrPlus.TabIndex = 215
        Me.PictureBox_ArtNrPlus.TabStop = False
        '
        'PictureBox_ArtNrMinus
        '
        Me.PictureBox_ArtNrMinus.Image = My.Resources.Resources.Pfeil_links
        Me.PictureBox_ArtNrMinus.Location = New System.Drawing.Point(17, 11)
        Me.PictureBox_ArtNrMinus.Name = "PictureBox_ArtNrMinus"
        Me.PictureBox_ArtNrMinus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ArtNrMinus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ArtNrMinus.TabIndex = 214
        Me.PictureBox_ArtNrMinus.TabStop = False
        '
        'lbl_datum
        '
        Me.lbl_datum.BackColor = System.Drawing.Color.White
        Me.lbl_datum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_datum.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_datum.Location = New System.Drawing.Point(48, 7)
        Me.lbl_datum.Name = "lbl_datum"
        Me.lbl_datum.Size = New System.Drawing.Size(170, 30)
        Me.lbl_datum.TabIndex = 213
        Me.lbl_datum.Text = "31. Dezember 2018"
        Me.lbl_datum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(4, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 19)
        Me.Label3.TabIndex = 217
        Me.Label3.Text = "bis:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(4, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 19)
        Me.Label2.TabIndex = 216
        Me.Label2.Text = "von:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_reset)
        Me.Panel1.Controls.Add(Me.PictureBox_ArtNrPlus)
        Me.Panel1.Controls.Add(Me.PictureBox_ArtNrMinus)
        Me.Panel1.Controls.Add(Me.lbl_datum)
        Me.Panel1.Location = New System.Drawing.Point(308, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(428, 39)
        Me.Panel1.TabIndex = 218
        '
        'btn_reset
        '
        Me.btn_reset.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_reset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_reset.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_reset.ForeColor = System.Drawing.Color.White
        Me.btn_reset.Image = My.Resources.Resources.aktualisieren
        Me.btn_reset.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_reset.Location = New System.Drawing.Point(274, 7)
        Me.btn_reset.Name = "btn_reset"
        Me.btn_reset.Size = New System.Drawing.Size(138, 30)
        Me.btn_reset.TabIndex = 216
        Me.btn_reset.TabStop = False
        Me.btn_reset.Text = " zeige heute"
        Me.btn_reset.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_reset.UseVisualStyleBackColor = False
        '
        'ComboBox_TagBis
        '
        Me.ComboBox_TagBis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_TagBis.FormattingEnabled = True
        Me.ComboBox_TagBis.Location = New System.Drawing.Point(68, 32)
        Me.ComboBox_TagBis.Name = "ComboBox_TagBis"
        Me.ComboBox_TagBis.Size = New System.Drawing.Size(396, 27)
        Me.ComboBox_TagBis.TabIndex = 219
        '
        'ComboBox_TagVon
        '
        Me.ComboBox_TagVon.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_TagVon.FormattingEnabled = True
        Me.ComboBox_TagVon.Location = New System.Drawing.Point(68, 1)
        Me.ComboBox_TagVon.Name = "ComboBox_TagVon"
        Me.ComboBox_TagVon.Size = New System.Drawing.Size(396, 27)
        Me.ComboBox_TagVon.TabIndex = 220
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ComboBox_TagVon)
        Me.Panel2.Controls.Add(Me.ComboBox_TagBis)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(255, 65)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(468, 61)
        Me.Panel2.TabIndex = 221
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(999, 217)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 222
        Me.DateTimePicker1.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoptionenAktivierenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(236, 28)
        '
        'ArchivoptionenAktivierenToolStripMenuItem
        '
        Me.ArchivoptionenAktivierenToolStripMenuItem.Name = "ArchivoptionenAktivierenToolStripMenuItem"
        Me.ArchivoptionenAktivierenToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.ArchivoptionenAktivierenToolStripMenuItem.Text = "Archivoptionen aktivieren"
        '
        'Button_Emailversand
        '
        Me.Button_Emailversand.BackColor = System.Drawing.Color.White
        Me.Button_Emailversand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Emailversand.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Emailversand.ForeColor = System.Drawing.Color.Black
        Me.Button_Emailversand.Image = My.Resources.Resources.icon_mail_weisserhintergrund
        Me.Button_Emailversand.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Emailversand.Location = New System.Drawing.Point(392, 598)
        Me.Button_Emailversand.Name = "Button_Emailversand"
        Me.Button_Emailversand.Size = New System.Drawing.Size(188, 35)
        Me.Button_Emailversand.TabIndex = 476
        Me.Button_Emailversand.Text = " per Email versenden"
        Me.Button_Emailversand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Emailversand.UseVisualStyleBackColor = False
        '
        'FRM_Monatssummen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Button_Emailversand)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.ComboBox_Datenbank)
        Me.Controls.Add(Me.Label_Archiv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox_drucker)
        Me.Controls.Add(Me.btn_pdf)
        Me.Controls.Add(Me.btn_drucken)
        Me.Controls.Add(Me.Panel_vorschau)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.btn_erstellen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FRM_Monatssummen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Perioden Kontrollliste"
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ArtNrPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ArtNrMinus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents btn_schließen As Button
    Friend WithEvents btn_erstellen As Button
    Friend WithEvents Panel_vorschau As Panel
    Friend WithEvents btn_pdf As Button
    Friend WithEvents btn_drucken As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox_drucker As ComboBox
    Friend WithEvents ComboBox_Datenbank As ComboBox
    Friend WithEvents Label_Archiv As Label
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents PictureBox_ArtNrPlus As PictureBox
    Friend WithEvents PictureBox_ArtNrMinus As PictureBox
    Friend WithEvents lbl_datum As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ComboBox_TagBis As ComboBox
    Friend WithEvents ComboBox_TagVon As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btn_reset As Button
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ArchivoptionenAktivierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button_Emailversand As Button
End Class
