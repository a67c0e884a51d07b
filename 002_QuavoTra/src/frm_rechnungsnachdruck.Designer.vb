<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_rechnungsnachdruck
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_rechnungsnachdruck))
        Me.btn_RechnungDrucken = New System.Windows.Forms.Button()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.listview_rechnungen = New System.Windows.Forms.ListView()
        Me.ContextMenuRechnungsNachdruck = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComboBox_Datenbank = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CheckBox_Duplikat = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Formular = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_AlternativerDrucker = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_Kundennummer = New System.Windows.Forms.TextBox()
        Me.btn_sucheKundennummer = New System.Windows.Forms.Button()
        Me.ComboBox_bediener = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Zahlart = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel_Rechnungsvorschau = New System.Windows.Forms.Panel()
        Me.TextBox_Rechnungsnummer = New System.Windows.Forms.TextBox()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Aktualisieren = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Alle = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button_Emailversand = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button_Aktualisieren = New System.Windows.Forms.Button()
        Me.ContextMenuRechnungsNachdruck.SuspendLayout()
        Me.Panel_Rechnungsvorschau.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Aktualisieren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Alle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_RechnungDrucken
        '
        Me.btn_RechnungDrucken.BackColor = System.Drawing.Color.White
        Me.btn_RechnungDrucken.Enabled = False
        Me.btn_RechnungDrucken.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RechnungDrucken.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_RechnungDrucken.ForeColor = System.Drawing.Color.Black
        Me.btn_RechnungDrucken.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.btn_RechnungDrucken.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_RechnungDrucken.Location = New System.Drawing.Point(763, 530)
        Me.btn_RechnungDrucken.Name = "btn_RechnungDrucken"
        Me.btn_RechnungDrucken.Size = New System.Drawing.Size(221, 59)
        Me.btn_RechnungDrucken.TabIndex = 27
        Me.btn_RechnungDrucken.Text = " Rechnung nachdrucken"
        Me.btn_RechnungDrucken.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_RechnungDrucken.UseVisualStyleBackColor = False
        '
        'btn_ok
        '
        Me.btn_ok.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ok.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ok.ForeColor = System.Drawing.Color.White
        Me.btn_ok.Image = My.Resources.Resources.undo_roterhintergrund
        Me.btn_ok.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ok.Location = New System.Drawing.Point(763, 595)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(221, 59)
        Me.btn_ok.TabIndex = 28
        Me.btn_ok.Text = " Schließen"
        Me.btn_ok.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_ok.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(250, 28)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Rechnung nachdrucken"
        '
        'listview_rechnungen
        '
        Me.listview_rechnungen.ContextMenuStrip = Me.ContextMenuRechnungsNachdruck
        Me.listview_rechnungen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.listview_rechnungen.FullRowSelect = True
        Me.listview_rechnungen.GridLines = True
        Me.listview_rechnungen.HideSelection = False
        Me.listview_rechnungen.Location = New System.Drawing.Point(12, 57)
        Me.listview_rechnungen.Name = "listview_rechnungen"
        Me.listview_rechnungen.Size = New System.Drawing.Size(453, 463)
        Me.listview_rechnungen.TabIndex = 34
        Me.listview_rechnungen.UseCompatibleStateImageBehavior = False
        Me.listview_rechnungen.View = System.Windows.Forms.View.Details
        '
        'ContextMenuRechnungsNachdruck
        '
        Me.ContextMenuRechnungsNachdruck.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripMenuItem17})
        Me.ContextMenuRechnungsNachdruck.Name = "ContextMenuStripLagerListen"
        Me.ContextMenuRechnungsNachdruck.Size = New System.Drawing.Size(210, 48)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(209, 22)
        Me.ToolStripMenuItem16.Text = "Ansicht drucken"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(209, 22)
        Me.ToolStripMenuItem17.Text = "Ansicht als CSV speichern"
        '
        'ComboBox_Datenbank
        '
        Me.ComboBox_Datenbank.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Datenbank.FormattingEnabled = True
        Me.ComboBox_Datenbank.Items.AddRange(New Object() {"Umsaetze.bfp", "Umsaetze_Archiv_2014"})
        Me.ComboBox_Datenbank.Location = New System.Drawing.Point(438, 13)
        Me.ComboBox_Datenbank.Name = "ComboBox_Datenbank"
        Me.ComboBox_Datenbank.Size = New System.Drawing.Size(176, 27)
        Me.ComboBox_Datenbank.TabIndex = 74
        Me.ComboBox_Datenbank.Text = "Umsaetze.bfp"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(335, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 19)
        Me.Label13.TabIndex = 75
        Me.Label13.Text = "Datenbank:"
        '
        'CheckBox_Duplikat
        '
        Me.CheckBox_Duplikat.AutoSize = True
        Me.CheckBox_Duplikat.Checked = True
        Me.CheckBox_Duplikat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Duplikat.Enabled = False
        Me.CheckBox_Duplikat.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Duplikat.Location = New System.Drawing.Point(216, 629)
        Me.CheckBox_Duplikat.Name = "CheckBox_Duplikat"
        Me.CheckBox_Duplikat.Size = New System.Drawing.Size(172, 23)
        Me.CheckBox_Duplikat.TabIndex = 76
        Me.CheckBox_Duplikat.Text = """DUPLIKAT"" andrucken"
        Me.CheckBox_Duplikat.UseVisualStyleBackColor = True
        '
        'ComboBox_Formular
        '
        Me.ComboBox_Formular.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Formular.FormattingEnabled = True
        Me.ComboBox_Formular.Items.AddRange(New Object() {"Umsaetze.bfp", "Umsaetze_Archiv_2014"})
        Me.ComboBox_Formular.Location = New System.Drawing.Point(553, 530)
        Me.ComboBox_Formular.Name = "ComboBox_Formular"
        Me.ComboBox_Formular.Size = New System.Drawing.Size(188, 27)
        Me.ComboBox_Formular.TabIndex = 77
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(467, 533)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 19)
        Me.Label2.TabIndex = 78
        Me.Label2.Text = "Formular:"
        '
        'ComboBox_AlternativerDrucker
        '
        Me.ComboBox_AlternativerDrucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_AlternativerDrucker.FormattingEnabled = True
        Me.ComboBox_AlternativerDrucker.Items.AddRange(New Object() {"Umsaetze.bfp", "Umsaetze_Archiv_2014"})
        Me.ComboBox_AlternativerDrucker.Location = New System.Drawing.Point(553, 562)
        Me.ComboBox_AlternativerDrucker.Name = "ComboBox_AlternativerDrucker"
        Me.ComboBox_AlternativerDrucker.Size = New System.Drawing.Size(188, 27)
        Me.ComboBox_AlternativerDrucker.TabIndex = 79
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(467, 565)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 19)
        Me.Label3.TabIndex = 80
        Me.Label3.Text = "Drucker:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(12, 567)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 19)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "Kundennummer:"
        '
        'TextBox_Kundennummer
        '
        Me.TextBox_Kundennummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Kundennummer.Location = New System.Drawing.Point(216, 565)
        Me.TextBox_Kundennummer.Name = "TextBox_Kundennummer"
        Me.TextBox_Kundennummer.Size = New System.Drawing.Size(182, 24)
        Me.TextBox_Kundennummer.TabIndex = 82
        Me.TextBox_Kundennummer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_sucheKundennummer
        '
        Me.btn_sucheKundennummer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_sucheKundennummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_sucheKundennummer.Location = New System.Drawing.Point(404, 565)
        Me.btn_sucheKundennummer.Name = "btn_sucheKundennummer"
        Me.btn_sucheKundennummer.Size = New System.Drawing.Size(30, 25)
        Me.btn_sucheKundennummer.TabIndex = 83
        Me.btn_sucheKundennummer.Text = "..."
        Me.btn_sucheKundennummer.UseVisualStyleBackColor = True
        '
        'ComboBox_bediener
        '
        Me.ComboBox_bediener.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboBox_bediener.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_bediener.FormattingEnabled = True
        Me.ComboBox_bediener.Items.AddRange(New Object() {"Umsaetze.bfp", "Umsaetze_Archiv_2014"})
        Me.ComboBox_bediener.Location = New System.Drawing.Point(264, 410)
        Me.ComboBox_bediener.Name = "ComboBox_bediener"
        Me.ComboBox_bediener.Size = New System.Drawing.Size(218, 27)
        Me.ComboBox_bediener.TabIndex = 90
        Me.ComboBox_bediener.Visible = False
        '
        'ComboBox_Zahlart
        '
        Me.ComboBox_Zahlart.Enabled = False
        Me.ComboBox_Zahlart.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Zahlart.FormattingEnabled = True
        Me.ComboBox_Zahlart.Items.AddRange(New Object() {"Umsaetze.bfp", "Umsaetze_Archiv_2014"})
        Me.ComboBox_Zahlart.Location = New System.Drawing.Point(216, 530)
        Me.ComboBox_Zahlart.Name = "ComboBox_Zahlart"
        Me.ComboBox_Zahlart.Size = New System.Drawing.Size(218, 27)
        Me.ComboBox_Zahlart.TabIndex = 92
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(12, 533)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 19)
        Me.Label7.TabIndex = 93
        Me.Label7.Text = "Zahlart:"
        '
        'Panel_Rechnungsvorschau
        '
        Me.Panel_Rechnungsvorschau.BackColor = System.Drawing.Color.White
        Me.Panel_Rechnungsvorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Rechnungsvorschau.Controls.Add(Me.ComboBox_bediener)
        Me.Panel_Rechnungsvorschau.Location = New System.Drawing.Point(471, 57)
        Me.Panel_Rechnungsvorschau.Name = "Panel_Rechnungsvorschau"
        Me.Panel_Rechnungsvorschau.Size = New System.Drawing.Size(513, 463)
        Me.Panel_Rechnungsvorschau.TabIndex = 95
        '
        'TextBox_Rechnungsnummer
        '
        Me.TextBox_Rechnungsnummer.BackColor = System.Drawing.Color.White
        Me.TextBox_Rechnungsnummer.Enabled = False
        Me.TextBox_Rechnungsnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Rechnungsnummer.Location = New System.Drawing.Point(216, 597)
        Me.TextBox_Rechnungsnummer.Name = "TextBox_Rechnungsnummer"
        Me.TextBox_Rechnungsnummer.Size = New System.Drawing.Size(182, 24)
        Me.TextBox_Rechnungsnummer.TabIndex = 0
        Me.TextBox_Rechnungsnummer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(746, 9)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 180
        Me.pic_bonitflexX.TabStop = False
        '
        'PictureBox_Aktualisieren
        '
        Me.PictureBox_Aktualisieren.Image = My.Resources.Resources.aktualisieren
        Me.PictureBox_Aktualisieren.Location = New System.Drawing.Point(638, 15)
        Me.PictureBox_Aktualisieren.Name = "PictureBox_Aktualisieren"
        Me.PictureBox_Aktualisieren.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Aktualisieren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Aktualisieren.TabIndex = 181
        Me.PictureBox_Aktualisieren.TabStop = False
        '
        'PictureBox_Alle
        '
        Me.PictureBox_Alle.Image = My.Resources.Resources.aktualisieren
        Me.PictureBox_Alle.Location = New System.Drawing.Point(683, 16)
        Me.PictureBox_Alle.Name = "PictureBox_Alle"
        Me.PictureBox_Alle.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Alle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Alle.TabIndex = 182
        Me.PictureBox_Alle.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(12, 600)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 19)
        Me.Label1.TabIndex = 183
        Me.Label1.Text = "Rechnungsnummer:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(106, 245)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(255, 19)
        Me.Label5.TabIndex = 184
        Me.Label5.Text = "Dieser Vorgang dauert einen Moment ..."
        '
        'Button_Emailversand
        '
        Me.Button_Emailversand.BackColor = System.Drawing.Color.White
        Me.Button_Emailversand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Emailversand.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Emailversand.ForeColor = System.Drawing.Color.Black
        Me.Button_Emailversand.Image = My.Resources.Resources.icon_mail_weisserhintergrund
        Me.Button_Emailversand.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Emailversand.Location = New System.Drawing.Point(553, 595)
        Me.Button_Emailversand.Name = "Button_Emailversand"
        Me.Button_Emailversand.Size = New System.Drawing.Size(188, 34)
        Me.Button_Emailversand.TabIndex = 474
        Me.Button_Emailversand.Text = " per Email versenden"
        Me.Button_Emailversand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Emailversand.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(629, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 16)
        Me.Label6.TabIndex = 475
        Me.Label6.Text = "3.000"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(667, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 16)
        Me.Label8.TabIndex = 476
        Me.Label8.Text = "100.000"
        '
        'Button_Aktualisieren
        '
        Me.Button_Aktualisieren.BackColor = System.Drawing.Color.White
        Me.Button_Aktualisieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Aktualisieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Aktualisieren.ForeColor = System.Drawing.Color.Black
        Me.Button_Aktualisieren.Image = My.Resources.Resources.aktualisieren
        Me.Button_Aktualisieren.Location = New System.Drawing.Point(471, 595)
        Me.Button_Aktualisieren.Name = "Button_Aktualisieren"
        Me.Button_Aktualisieren.Size = New System.Drawing.Size(76, 34)
        Me.Button_Aktualisieren.TabIndex = 477
        Me.Button_Aktualisieren.UseVisualStyleBackColor = False
        '
        'frm_rechnungsnachdruck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(996, 663)
        Me.Controls.Add(Me.Button_Aktualisieren)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button_Emailversand)
        Me.Controls.Add(Me.listview_rechnungen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox_Alle)
        Me.Controls.Add(Me.PictureBox_Aktualisieren)
        Me.Controls.Add(Me.TextBox_Rechnungsnummer)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.Panel_Rechnungsvorschau)
        Me.Controls.Add(Me.ComboBox_Zahlart)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btn_sucheKundennummer)
        Me.Controls.Add(Me.TextBox_Kundennummer)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox_AlternativerDrucker)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox_Formular)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CheckBox_Duplikat)
        Me.Controls.Add(Me.ComboBox_Datenbank)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btn_RechnungDrucken)
        Me.Controls.Add(Me.Label5)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_rechnungsnachdruck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX Rechnungsnachdruck"
        Me.ContextMenuRechnungsNachdruck.ResumeLayout(False)
        Me.Panel_Rechnungsvorschau.ResumeLayout(False)
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Aktualisieren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Alle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_RechnungDrucken As Button
    Friend WithEvents btn_ok As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents listview_rechnungen As ListView
    Friend WithEvents ComboBox_Datenbank As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents CheckBox_Duplikat As CheckBox
    Friend WithEvents ComboBox_Formular As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox_AlternativerDrucker As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox_Kundennummer As TextBox
    Friend WithEvents btn_sucheKundennummer As Button
    Friend WithEvents ComboBox_bediener As ComboBox
    Friend WithEvents ComboBox_Zahlart As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel_Rechnungsvorschau As Panel
    Friend WithEvents ContextMenuRechnungsNachdruck As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem16 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As ToolStripMenuItem
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents TextBox_Rechnungsnummer As TextBox
    Friend WithEvents PictureBox_Aktualisieren As PictureBox
    Friend WithEvents PictureBox_Alle As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Button_Emailversand As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Button_Aktualisieren As Button
End Class
