<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Artikelgruppenbericht
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Artikelgruppenbericht))
        Me.ComboBox_Tagab = New System.Windows.Forms.ComboBox()
        Me.Label_Artikelanzahl = New System.Windows.Forms.Label()
        Me.ComboBox_drucker = New System.Windows.Forms.ComboBox()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.btn_drucken = New System.Windows.Forms.Button()
        Me.btn_pdf = New System.Windows.Forms.Button()
        Me.Panel_vorschau = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Datenbank = New System.Windows.Forms.ComboBox()
        Me.Label_Archiv = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePicker_bis = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_von = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_Artikelgruppe = New System.Windows.Forms.ComboBox()
        Me.btn_erstellen = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Mitarbeiter = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ArchivoptionenAktivierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_Emailversand = New System.Windows.Forms.Button()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox_Tagab
        '
        Me.ComboBox_Tagab.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Tagab.FormattingEnabled = True
        Me.ComboBox_Tagab.Location = New System.Drawing.Point(461, 126)
        Me.ComboBox_Tagab.Name = "ComboBox_Tagab"
        Me.ComboBox_Tagab.Size = New System.Drawing.Size(523, 27)
        Me.ComboBox_Tagab.TabIndex = 74
        '
        'Label_Artikelanzahl
        '
        Me.Label_Artikelanzahl.AutoSize = True
        Me.Label_Artikelanzahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Artikelanzahl.Location = New System.Drawing.Point(14, 617)
        Me.Label_Artikelanzahl.Name = "Label_Artikelanzahl"
        Me.Label_Artikelanzahl.Size = New System.Drawing.Size(141, 19)
        Me.Label_Artikelanzahl.TabIndex = 71
        Me.Label_Artikelanzahl.Text = "Ausgabedrucker (A4):"
        '
        'ComboBox_drucker
        '
        Me.ComboBox_drucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_drucker.FormattingEnabled = True
        Me.ComboBox_drucker.Location = New System.Drawing.Point(177, 617)
        Me.ComboBox_drucker.Name = "ComboBox_drucker"
        Me.ComboBox_drucker.Size = New System.Drawing.Size(265, 27)
        Me.ComboBox_drucker.TabIndex = 70
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(790, 672)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(194, 35)
        Me.btn_schließen.TabIndex = 8
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'btn_drucken
        '
        Me.btn_drucken.BackColor = System.Drawing.Color.White
        Me.btn_drucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_drucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_drucken.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.btn_drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_drucken.Location = New System.Drawing.Point(643, 617)
        Me.btn_drucken.Name = "btn_drucken"
        Me.btn_drucken.Size = New System.Drawing.Size(171, 35)
        Me.btn_drucken.TabIndex = 67
        Me.btn_drucken.Text = " Ansicht drucken"
        Me.btn_drucken.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_drucken.UseVisualStyleBackColor = False
        '
        'btn_pdf
        '
        Me.btn_pdf.BackColor = System.Drawing.Color.White
        Me.btn_pdf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_pdf.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_pdf.Image = My.Resources.Resources.pdf16
        Me.btn_pdf.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_pdf.Location = New System.Drawing.Point(820, 617)
        Me.btn_pdf.Name = "btn_pdf"
        Me.btn_pdf.Size = New System.Drawing.Size(164, 35)
        Me.btn_pdf.TabIndex = 68
        Me.btn_pdf.Text = " PDF anzeigen"
        Me.btn_pdf.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_pdf.UseVisualStyleBackColor = False
        '
        'Panel_vorschau
        '
        Me.Panel_vorschau.BackColor = System.Drawing.Color.White
        Me.Panel_vorschau.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_vorschau.Location = New System.Drawing.Point(18, 167)
        Me.Panel_vorschau.Name = "Panel_vorschau"
        Me.Panel_vorschau.Size = New System.Drawing.Size(966, 438)
        Me.Panel_vorschau.TabIndex = 64
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(413, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 19)
        Me.Label2.TabIndex = 76
        Me.Label2.Text = "Tag:"
        '
        'ComboBox_Datenbank
        '
        Me.ComboBox_Datenbank.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Datenbank.FormattingEnabled = True
        Me.ComboBox_Datenbank.Location = New System.Drawing.Point(489, 680)
        Me.ComboBox_Datenbank.Name = "ComboBox_Datenbank"
        Me.ComboBox_Datenbank.Size = New System.Drawing.Size(195, 27)
        Me.ComboBox_Datenbank.TabIndex = 107
        Me.ComboBox_Datenbank.Text = "Umsaetze.bfp"
        Me.ComboBox_Datenbank.Visible = False
        '
        'Label_Archiv
        '
        Me.Label_Archiv.AutoSize = True
        Me.Label_Archiv.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Archiv.Location = New System.Drawing.Point(349, 683)
        Me.Label_Archiv.Name = "Label_Archiv"
        Me.Label_Archiv.Size = New System.Drawing.Size(124, 19)
        Me.Label_Archiv.TabIndex = 108
        Me.Label_Archiv.Text = "Archiv-Datenbank:"
        Me.Label_Archiv.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(413, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 19)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "bis:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(413, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 19)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "von:"
        '
        'DateTimePicker_bis
        '
        Me.DateTimePicker_bis.CustomFormat = "dd.MMMM yyyy HH:mm:ss"
        Me.DateTimePicker_bis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker_bis.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_bis.Location = New System.Drawing.Point(461, 97)
        Me.DateTimePicker_bis.Name = "DateTimePicker_bis"
        Me.DateTimePicker_bis.Size = New System.Drawing.Size(234, 24)
        Me.DateTimePicker_bis.TabIndex = 104
        '
        'DateTimePicker_von
        '
        Me.DateTimePicker_von.CustomFormat = "dd.MMMM yyyy HH:mm:ss"
        Me.DateTimePicker_von.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker_von.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_von.Location = New System.Drawing.Point(461, 66)
        Me.DateTimePicker_von.Name = "DateTimePicker_von"
        Me.DateTimePicker_von.Size = New System.Drawing.Size(234, 24)
        Me.DateTimePicker_von.TabIndex = 103
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(14, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 19)
        Me.Label5.TabIndex = 102
        Me.Label5.Text = "Artikelgruppe:"
        '
        'ComboBox_Artikelgruppe
        '
        Me.ComboBox_Artikelgruppe.BackColor = System.Drawing.Color.GreenYellow
        Me.ComboBox_Artikelgruppe.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Artikelgruppe.FormattingEnabled = True
        Me.ComboBox_Artikelgruppe.Location = New System.Drawing.Point(137, 65)
        Me.ComboBox_Artikelgruppe.Name = "ComboBox_Artikelgruppe"
        Me.ComboBox_Artikelgruppe.Size = New System.Drawing.Size(253, 27)
        Me.ComboBox_Artikelgruppe.TabIndex = 101
        '
        'btn_erstellen
        '
        Me.btn_erstellen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_erstellen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_erstellen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_erstellen.ForeColor = System.Drawing.Color.White
        Me.btn_erstellen.Image = My.Resources.Resources.aktualisieren
        Me.btn_erstellen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_erstellen.Location = New System.Drawing.Point(716, 65)
        Me.btn_erstellen.Name = "btn_erstellen"
        Me.btn_erstellen.Size = New System.Drawing.Size(268, 55)
        Me.btn_erstellen.TabIndex = 100
        Me.btn_erstellen.Text = " Artikelgruppenbericht erstellen"
        Me.btn_erstellen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_erstellen.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(14, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 19)
        Me.Label1.TabIndex = 110
        Me.Label1.Text = "Mitarbeiter:"
        '
        'ComboBox_Mitarbeiter
        '
        Me.ComboBox_Mitarbeiter.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Mitarbeiter.FormattingEnabled = True
        Me.ComboBox_Mitarbeiter.Location = New System.Drawing.Point(137, 96)
        Me.ComboBox_Mitarbeiter.Name = "ComboBox_Mitarbeiter"
        Me.ComboBox_Mitarbeiter.Size = New System.Drawing.Size(253, 27)
        Me.ComboBox_Mitarbeiter.TabIndex = 109
        Me.ComboBox_Mitarbeiter.Text = "alle Mitarbeiter"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(40, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(249, 28)
        Me.Label8.TabIndex = 181
        Me.Label8.Text = "Artikelgruppenbericht"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(18, 672)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 182
        Me.pic_bonitflexX.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.pdficon16
        Me.PictureBox4.Location = New System.Drawing.Point(18, 20)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 23)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 196
        Me.PictureBox4.TabStop = False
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
        Me.Button_Emailversand.Location = New System.Drawing.Point(449, 617)
        Me.Button_Emailversand.Name = "Button_Emailversand"
        Me.Button_Emailversand.Size = New System.Drawing.Size(188, 35)
        Me.Button_Emailversand.TabIndex = 475
        Me.Button_Emailversand.Text = " per Email versenden"
        Me.Button_Emailversand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Emailversand.UseVisualStyleBackColor = False
        '
        'frm_Artikelgruppenbericht
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Button_Emailversand)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox_Mitarbeiter)
        Me.Controls.Add(Me.ComboBox_Datenbank)
        Me.Controls.Add(Me.Label_Archiv)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DateTimePicker_bis)
        Me.Controls.Add(Me.DateTimePicker_von)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox_Artikelgruppe)
        Me.Controls.Add(Me.btn_erstellen)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox_Tagab)
        Me.Controls.Add(Me.Label_Artikelanzahl)
        Me.Controls.Add(Me.ComboBox_drucker)
        Me.Controls.Add(Me.btn_drucken)
        Me.Controls.Add(Me.btn_pdf)
        Me.Controls.Add(Me.Panel_vorschau)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_Artikelgruppenbericht"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Artikelgruppenbericht"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox_Tagab As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Artikelanzahl As System.Windows.Forms.Label
    Friend WithEvents ComboBox_drucker As System.Windows.Forms.ComboBox
    Friend WithEvents btn_schließen As System.Windows.Forms.Button
    Friend WithEvents btn_drucken As System.Windows.Forms.Button
    Friend WithEvents btn_pdf As System.Windows.Forms.Button
    Friend WithEvents Panel_vorschau As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Datenbank As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Archiv As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_bis As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker_von As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Artikelgruppe As System.Windows.Forms.ComboBox
    Friend WithEvents btn_erstellen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Mitarbeiter As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pic_bonitflexX As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ArchivoptionenAktivierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_Emailversand As System.Windows.Forms.Button
End Class
