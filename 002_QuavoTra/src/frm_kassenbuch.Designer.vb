<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_kassenbuch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_kassenbuch))
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox_kassenbuchaktivieren = New System.Windows.Forms.CheckBox()
        Me.RadioButton_Tag = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Monat = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Jahr = New System.Windows.Forms.RadioButton()
        Me.btn_reset = New System.Windows.Forms.Button()
        Me.lbl_datum = New System.Windows.Forms.Label()
        Me.listview_kassenbuch = New System.Windows.Forms.ListView()
        Me.ComboBox_Buchungstext = New System.Windows.Forms.ComboBox()
        Me.txt_summe = New System.Windows.Forms.TextBox()
        Me.TextBox_Zusatztext = New System.Windows.Forms.TextBox()
        Me.lbl_einausgang = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_zusatzinfos = New System.Windows.Forms.Label()
        Me.lbl_artdeseinganges = New System.Windows.Forms.Label()
        Me.btn_ausgang = New System.Windows.Forms.Button()
        Me.btn_eingang = New System.Windows.Forms.Button()
        Me.lbl_kassensaldo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CheckBox_zusammenfassen = New System.Windows.Forms.CheckBox()
        Me.btn_Panelschliessen = New System.Windows.Forms.Button()
        Me.Panel_TSESignierung = New System.Windows.Forms.Panel()
        Me.Label_TSEInfo = New System.Windows.Forms.Label()
        Me.PictureBox_TSE = New System.Windows.Forms.PictureBox()
        Me.ContextMenuKassenbuch = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KassenbguchA4QuerformatDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KassenbuchAlsCSVDateiExportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KonfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnScreenTastaturToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EigenbelegBondruckerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.PictureBox_ArtNrPlus = New System.Windows.Forms.PictureBox()
        Me.PictureBox_ArtNrMinus = New System.Windows.Forms.PictureBox()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TSESignierung.SuspendLayout()
        CType(Me.PictureBox_TSE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuKassenbuch.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ArtNrPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ArtNrMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker1.Location = New System.Drawing.Point(1092, 453)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(334, 24)
        Me.DateTimePicker1.TabIndex = 38
        Me.DateTimePicker1.TabStop = False
        Me.DateTimePicker1.Visible = False
        '
        'CheckBox_kassenbuchaktivieren
        '
        Me.CheckBox_kassenbuchaktivieren.AutoSize = True
        Me.CheckBox_kassenbuchaktivieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_kassenbuchaktivieren.Location = New System.Drawing.Point(17, 58)
        Me.CheckBox_kassenbuchaktivieren.Name = "CheckBox_kassenbuchaktivieren"
        Me.CheckBox_kassenbuchaktivieren.Size = New System.Drawing.Size(447, 23)
        Me.CheckBox_kassenbuchaktivieren.TabIndex = 57
        Me.CheckBox_kassenbuchaktivieren.TabStop = False
        Me.CheckBox_kassenbuchaktivieren.Text = "Kassenbucheinträge aus TorleVia FlexX PRO automatisch übernehmen"
        Me.CheckBox_kassenbuchaktivieren.UseVisualStyleBackColor = True
        '
        'RadioButton_Tag
        '
        Me.RadioButton_Tag.AutoSize = True
        Me.RadioButton_Tag.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_Tag.Location = New System.Drawing.Point(12, 65)
        Me.RadioButton_Tag.Name = "RadioButton_Tag"
        Me.RadioButton_Tag.Size = New System.Drawing.Size(49, 23)
        Me.RadioButton_Tag.TabIndex = 15
        Me.RadioButton_Tag.Text = "Tag"
        Me.RadioButton_Tag.UseVisualStyleBackColor = True
        '
        'RadioButton_Monat
        '
        Me.RadioButton_Monat.AutoSize = True
        Me.RadioButton_Monat.Checked = True
        Me.RadioButton_Monat.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_Monat.Location = New System.Drawing.Point(72, 65)
        Me.RadioButton_Monat.Name = "RadioButton_Monat"
        Me.RadioButton_Monat.Size = New System.Drawing.Size(68, 23)
        Me.RadioButton_Monat.TabIndex = 16
        Me.RadioButton_Monat.TabStop = True
        Me.RadioButton_Monat.Text = "Monat"
        Me.RadioButton_Monat.UseVisualStyleBackColor = True
        '
        'RadioButton_Jahr
        '
        Me.RadioButton_Jahr.AutoSize = True
        Me.RadioButton_Jahr.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_Jahr.Location = New System.Drawing.Point(152, 65)
        Me.RadioButton_Jahr.Name = "RadioButton_Jahr"
        Me.RadioButton_Jahr.Size = New System.Drawing.Size(52, 23)
        Me.RadioButton_Jahr.TabIndex = 17
        Me.RadioButton_Jahr.Text = "Jahr"
        Me.RadioButton_Jahr.UseVisualStyleBackColor = True
        '
        'btn_reset
        '
        Me.btn_reset.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_reset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_reset.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_reset.ForeColor = System.Drawing.Color.White
        Me.btn_reset.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.btn_reset.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_reset.Location = New System.Drawing.Point(858, 61)
        Me.btn_reset.Name = "btn_reset"
        Me.btn_reset.Size = New System.Drawing.Size(138, 30)
        Me.btn_reset.TabIndex = 19
        Me.btn_reset.TabStop = False
        Me.btn_reset.Text = " zeige heute"
        Me.btn_reset.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_reset.UseVisualStyleBackColor = False
        '
        'lbl_datum
        '
        Me.lbl_datum.BackColor = System.Drawing.Color.White
        Me.lbl_datum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_datum.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_datum.Location = New System.Drawing.Point(627, 61)
        Me.lbl_datum.Name = "lbl_datum"
        Me.lbl_datum.Size = New System.Drawing.Size(170, 30)
        Me.lbl_datum.TabIndex = 23
        Me.lbl_datum.Text = "31. Dezember 2018"
        Me.lbl_datum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'listview_kassenbuch
        '
        Me.listview_kassenbuch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.listview_kassenbuch.FullRowSelect = True
        Me.listview_kassenbuch.GridLines = True
        Me.listview_kassenbuch.HideSelection = False
        Me.listview_kassenbuch.Location = New System.Drawing.Point(12, 97)
        Me.listview_kassenbuch.Name = "listview_kassenbuch"
        Me.listview_kassenbuch.ShowItemToolTips = True
        Me.listview_kassenbuch.Size = New System.Drawing.Size(984, 497)
        Me.listview_kassenbuch.TabIndex = 34
        Me.listview_kassenbuch.TabStop = False
        Me.listview_kassenbuch.UseCompatibleStateImageBehavior = False
        Me.listview_kassenbuch.View = System.Windows.Forms.View.Details
        '
        'ComboBox_Buchungstext
        '
        Me.ComboBox_Buchungstext.BackColor = System.Drawing.Color.GreenYellow
        Me.ComboBox_Buchungstext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Buchungstext.FormattingEnabled = True
        Me.ComboBox_Buchungstext.Location = New System.Drawing.Point(162, 655)
        Me.ComboBox_Buchungstext.Name = "ComboBox_Buchungstext"
        Me.ComboBox_Buchungstext.Size = New System.Drawing.Size(301, 27)
        Me.ComboBox_Buchungstext.TabIndex = 1
        '
        'txt_summe
        '
        Me.txt_summe.BackColor = System.Drawing.Color.GreenYellow
        Me.txt_summe.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.txt_summe.Location = New System.Drawing.Point(540, 656)
        Me.txt_summe.Name = "txt_summe"
        Me.txt_summe.Size = New System.Drawing.Size(77, 24)
        Me.txt_summe.TabIndex = 2
        Me.txt_summe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Zusatztext
        '
        Me.TextBox_Zusatztext.BackColor = System.Drawing.Color.GreenYellow
        Me.TextBox_Zusatztext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Zusatztext.Location = New System.Drawing.Point(162, 688)
        Me.TextBox_Zusatztext.Name = "TextBox_Zusatztext"
        Me.TextBox_Zusatztext.Size = New System.Drawing.Size(455, 24)
        Me.TextBox_Zusatztext.TabIndex = 3
        '
        'lbl_einausgang
        '
        Me.lbl_einausgang.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_einausgang.ForeColor = System.Drawing.Color.Black
        Me.lbl_einausgang.Location = New System.Drawing.Point(384, 610)
        Me.lbl_einausgang.Name = "lbl_einausgang"
        Me.lbl_einausgang.Size = New System.Drawing.Size(233, 28)
        Me.lbl_einausgang.TabIndex = 48
        Me.lbl_einausgang.Text = "Kasseneingang"
        Me.lbl_einausgang.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(469, 658)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 19)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Summe:"
        '
        'lbl_zusatzinfos
        '
        Me.lbl_zusatzinfos.AutoSize = True
        Me.lbl_zusatzinfos.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_zusatzinfos.Location = New System.Drawing.Point(8, 691)
        Me.lbl_zusatzinfos.Name = "lbl_zusatzinfos"
        Me.lbl_zusatzinfos.Size = New System.Drawing.Size(139, 19)
        Me.lbl_zusatzinfos.TabIndex = 46
        Me.lbl_zusatzinfos.Text = "Zusatzinformationen:"
        '
        'lbl_artdeseinganges
        '
        Me.lbl_artdeseinganges.AutoSize = True
        Me.lbl_artdeseinganges.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_artdeseinganges.Location = New System.Drawing.Point(8, 658)
        Me.lbl_artdeseinganges.Name = "lbl_artdeseinganges"
        Me.lbl_artdeseinganges.Size = New System.Drawing.Size(122, 19)
        Me.lbl_artdeseinganges.TabIndex = 45
        Me.lbl_artdeseinganges.Text = "Art des Einganges:"
        '
        'btn_ausgang
        '
        Me.btn_ausgang.BackColor = System.Drawing.Color.White
        Me.btn_ausgang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ausgang.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ausgang.Location = New System.Drawing.Point(173, 610)
        Me.btn_ausgang.Name = "btn_ausgang"
        Me.btn_ausgang.Size = New System.Drawing.Size(155, 30)
        Me.btn_ausgang.TabIndex = 44
        Me.btn_ausgang.TabStop = False
        Me.btn_ausgang.Text = "AUSGANG"
        Me.btn_ausgang.UseVisualStyleBackColor = False
        '
        'btn_eingang
        '
        Me.btn_eingang.BackColor = System.Drawing.Color.White
        Me.btn_eingang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_eingang.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_eingang.Location = New System.Drawing.Point(12, 610)
        Me.btn_eingang.Name = "btn_eingang"
        Me.btn_eingang.Size = New System.Drawing.Size(155, 30)
        Me.btn_eingang.TabIndex = 5
        Me.btn_eingang.TabStop = False
        Me.btn_eingang.Text = "EINGANG"
        Me.btn_eingang.UseVisualStyleBackColor = False
        '
        'lbl_kassensaldo
        '
        Me.lbl_kassensaldo.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_kassensaldo.Location = New System.Drawing.Point(787, 657)
        Me.lbl_kassensaldo.Name = "lbl_kassensaldo"
        Me.lbl_kassensaldo.Size = New System.Drawing.Size(209, 35)
        Me.lbl_kassensaldo.TabIndex = 47
        Me.lbl_kassensaldo.Text = "39.999,93"
        Me.lbl_kassensaldo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(789, 638)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(207, 19)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Aktueller Kassenbestand:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.CheckBox_zusammenfassen)
        Me.Panel1.Controls.Add(Me.btn_Panelschliessen)
        Me.Panel1.Controls.Add(Me.CheckBox_kassenbuchaktivieren)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel1.Location = New System.Drawing.Point(1074, 234)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(503, 213)
        Me.Panel1.TabIndex = 39
        Me.Panel1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(294, 28)
        Me.Label1.TabIndex = 188
        Me.Label1.Text = "Kassenbuch Konfiguration"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.QuavoTra.My.Resources.Resources.zahnrad
        Me.PictureBox1.Location = New System.Drawing.Point(17, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 65
        Me.PictureBox1.TabStop = False
        '
        'CheckBox_zusammenfassen
        '
        Me.CheckBox_zusammenfassen.AutoSize = True
        Me.CheckBox_zusammenfassen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_zusammenfassen.Location = New System.Drawing.Point(17, 87)
        Me.CheckBox_zusammenfassen.Name = "CheckBox_zusammenfassen"
        Me.CheckBox_zusammenfassen.Size = New System.Drawing.Size(402, 23)
        Me.CheckBox_zusammenfassen.TabIndex = 64
        Me.CheckBox_zusammenfassen.TabStop = False
        Me.CheckBox_zusammenfassen.Text = "Einträge aus Registrierkassen-Einzelbelegen zusammenfassen"
        Me.CheckBox_zusammenfassen.UseVisualStyleBackColor = True
        '
        'btn_Panelschliessen
        '
        Me.btn_Panelschliessen.BackColor = System.Drawing.Color.White
        Me.btn_Panelschliessen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Panelschliessen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Panelschliessen.Location = New System.Drawing.Point(17, 163)
        Me.btn_Panelschliessen.Name = "btn_Panelschliessen"
        Me.btn_Panelschliessen.Size = New System.Drawing.Size(144, 30)
        Me.btn_Panelschliessen.TabIndex = 63
        Me.btn_Panelschliessen.TabStop = False
        Me.btn_Panelschliessen.Text = "schließen"
        Me.btn_Panelschliessen.UseVisualStyleBackColor = False
        '
        'Panel_TSESignierung
        '
        Me.Panel_TSESignierung.BackColor = System.Drawing.Color.White
        Me.Panel_TSESignierung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_TSESignierung.Controls.Add(Me.Label_TSEInfo)
        Me.Panel_TSESignierung.Controls.Add(Me.PictureBox_TSE)
        Me.Panel_TSESignierung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_TSESignierung.Location = New System.Drawing.Point(208, 268)
        Me.Panel_TSESignierung.Name = "Panel_TSESignierung"
        Me.Panel_TSESignierung.Size = New System.Drawing.Size(536, 48)
        Me.Panel_TSESignierung.TabIndex = 179
        Me.Panel_TSESignierung.Visible = False
        '
        'Label_TSEInfo
        '
        Me.Label_TSEInfo.AutoSize = True
        Me.Label_TSEInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_TSEInfo.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_TSEInfo.ForeColor = System.Drawing.Color.Black
        Me.Label_TSEInfo.Location = New System.Drawing.Point(103, 13)
        Me.Label_TSEInfo.Name = "Label_TSEInfo"
        Me.Label_TSEInfo.Size = New System.Drawing.Size(386, 19)
        Me.Label_TSEInfo.TabIndex = 179
        Me.Label_TSEInfo.Text = "Verschlüsselung der Eingaben über die TSE wird ausgeführt ..."
        '
        'PictureBox_TSE
        '
        Me.PictureBox_TSE.Image = Global.QuavoTra.My.Resources.Resources.dnTSE
        Me.PictureBox_TSE.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox_TSE.Name = "PictureBox_TSE"
        Me.PictureBox_TSE.Size = New System.Drawing.Size(80, 45)
        Me.PictureBox_TSE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_TSE.TabIndex = 177
        Me.PictureBox_TSE.TabStop = False
        '
        'ContextMenuKassenbuch
        '
        Me.ContextMenuKassenbuch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ContextMenuKassenbuch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KassenbguchA4QuerformatDruckenToolStripMenuItem, Me.KassenbuchAlsCSVDateiExportierenToolStripMenuItem, Me.EigenbelegBondruckerToolStripMenuItem, Me.KonfigurationToolStripMenuItem, Me.OnScreenTastaturToolStripMenuItem})
        Me.ContextMenuKassenbuch.Name = "ContextMenuKassenbuch"
        Me.ContextMenuKassenbuch.Size = New System.Drawing.Size(314, 124)
        '
        'KassenbguchA4QuerformatDruckenToolStripMenuItem
        '
        Me.KassenbguchA4QuerformatDruckenToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.KassenbguchA4QuerformatDruckenToolStripMenuItem.Name = "KassenbguchA4QuerformatDruckenToolStripMenuItem"
        Me.KassenbguchA4QuerformatDruckenToolStripMenuItem.Size = New System.Drawing.Size(313, 24)
        Me.KassenbguchA4QuerformatDruckenToolStripMenuItem.Text = "Kassenbuch A4 Querformat drucken"
        '
        'KassenbuchAlsCSVDateiExportierenToolStripMenuItem
        '
        Me.KassenbuchAlsCSVDateiExportierenToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.KassenbuchAlsCSVDateiExportierenToolStripMenuItem.Name = "KassenbuchAlsCSVDateiExportierenToolStripMenuItem"
        Me.KassenbuchAlsCSVDateiExportierenToolStripMenuItem.Size = New System.Drawing.Size(313, 24)
        Me.KassenbuchAlsCSVDateiExportierenToolStripMenuItem.Text = "Kassenbuch als CSV-Datei exportieren"
        '
        'KonfigurationToolStripMenuItem
        '
        Me.KonfigurationToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.KonfigurationToolStripMenuItem.Name = "KonfigurationToolStripMenuItem"
        Me.KonfigurationToolStripMenuItem.Size = New System.Drawing.Size(313, 24)
        Me.KonfigurationToolStripMenuItem.Text = "Konfiguration"
        '
        'OnScreenTastaturToolStripMenuItem
        '
        Me.OnScreenTastaturToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.OnScreenTastaturToolStripMenuItem.Name = "OnScreenTastaturToolStripMenuItem"
        Me.OnScreenTastaturToolStripMenuItem.Size = New System.Drawing.Size(313, 24)
        Me.OnScreenTastaturToolStripMenuItem.Text = "On Screen Tastatur"
        '
        'EigenbelegBondruckerToolStripMenuItem
        '
        Me.EigenbelegBondruckerToolStripMenuItem.Name = "EigenbelegBondruckerToolStripMenuItem"
        Me.EigenbelegBondruckerToolStripMenuItem.Size = New System.Drawing.Size(313, 24)
        Me.EigenbelegBondruckerToolStripMenuItem.Text = "Eigenbeleg drucken"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(323, 28)
        Me.Label6.TabIndex = 187
        Me.Label6.Text = "TorleVia FlexX PRO Kassenbuch"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(758, 15)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 188
        Me.pic_bonitflexX.TabStop = False
        '
        'PictureBox_ArtNrPlus
        '
        Me.PictureBox_ArtNrPlus.Image = Global.QuavoTra.My.Resources.Resources.Pfeil_rechts
        Me.PictureBox_ArtNrPlus.Location = New System.Drawing.Point(803, 65)
        Me.PictureBox_ArtNrPlus.Name = "PictureBox_ArtNrPlus"
        Me.PictureBox_ArtNrPlus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ArtNrPlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ArtNrPlus.TabIndex = 190
        Me.PictureBox_ArtNrPlus.TabStop = False
        '
        'PictureBox_ArtNrMinus
        '
        Me.PictureBox_ArtNrMinus.Image = Global.QuavoTra.My.Resources.Resources.Pfeil_links
        Me.PictureBox_ArtNrMinus.Location = New System.Drawing.Point(596, 65)
        Me.PictureBox_ArtNrMinus.Name = "PictureBox_ArtNrMinus"
        Me.PictureBox_ArtNrMinus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ArtNrMinus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ArtNrMinus.TabIndex = 189
        Me.PictureBox_ArtNrMinus.TabStop = False
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.White
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_speichern.Image = Global.QuavoTra.My.Resources.Resources.Pfeil_rechts
        Me.btn_speichern.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_speichern.Location = New System.Drawing.Point(627, 610)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(137, 102)
        Me.btn_speichern.TabIndex = 4
        Me.btn_speichern.Text = "Kasseneingang speichern"
        Me.btn_speichern.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(13, 126)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(422, 19)
        Me.Label12.TabIndex = 189
        Me.Label12.Text = "Beide Optionen bei mehr als 100 Belegen pro Tag nicht empfohlen!"
        '
        'frm_kassenbuch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.ContextMenuStrip = Me.ContextMenuKassenbuch
        Me.Controls.Add(Me.PictureBox_ArtNrPlus)
        Me.Controls.Add(Me.PictureBox_ArtNrMinus)
        Me.Controls.Add(Me.ComboBox_Buchungstext)
        Me.Controls.Add(Me.RadioButton_Tag)
        Me.Controls.Add(Me.lbl_kassensaldo)
        Me.Controls.Add(Me.RadioButton_Monat)
        Me.Controls.Add(Me.txt_summe)
        Me.Controls.Add(Me.RadioButton_Jahr)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btn_reset)
        Me.Controls.Add(Me.TextBox_Zusatztext)
        Me.Controls.Add(Me.lbl_einausgang)
        Me.Controls.Add(Me.lbl_datum)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbl_zusatzinfos)
        Me.Controls.Add(Me.lbl_artdeseinganges)
        Me.Controls.Add(Me.Panel_TSESignierung)
        Me.Controls.Add(Me.btn_ausgang)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.btn_eingang)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.listview_kassenbuch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_kassenbuch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Kassenbuch"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TSESignierung.ResumeLayout(False)
        Me.Panel_TSESignierung.PerformLayout()
        CType(Me.PictureBox_TSE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuKassenbuch.ResumeLayout(False)
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ArtNrPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ArtNrMinus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox_kassenbuchaktivieren As CheckBox
    Friend WithEvents RadioButton_Tag As RadioButton
    Friend WithEvents RadioButton_Monat As RadioButton
    Friend WithEvents RadioButton_Jahr As RadioButton
    Friend WithEvents btn_reset As Button
    Friend WithEvents lbl_datum As Label
    Friend WithEvents listview_kassenbuch As ListView
    Friend WithEvents ComboBox_Buchungstext As ComboBox
    Friend WithEvents txt_summe As TextBox
    Friend WithEvents TextBox_Zusatztext As TextBox
    Friend WithEvents lbl_einausgang As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lbl_zusatzinfos As Label
    Friend WithEvents lbl_artdeseinganges As Label
    Friend WithEvents btn_ausgang As Button
    Friend WithEvents btn_eingang As Button
    Friend WithEvents lbl_kassensaldo As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btn_Panelschliessen As Button
    Friend WithEvents CheckBox_zusammenfassen As CheckBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Panel_TSESignierung As Panel
    Friend WithEvents Label_TSEInfo As Label
    Friend WithEvents PictureBox_TSE As PictureBox
    Friend WithEvents ContextMenuKassenbuch As ContextMenuStrip
    Friend WithEvents KassenbguchA4QuerformatDruckenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KassenbuchAlsCSVDateiExportierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KonfigurationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OnScreenTastaturToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label6 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox_ArtNrPlus As PictureBox
    Friend WithEvents PictureBox_ArtNrMinus As PictureBox
    Friend WithEvents EigenbelegBondruckerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btn_speichern As Button
    Friend WithEvents Label12 As Label
End Class
