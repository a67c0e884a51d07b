<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_tagesabschluss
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_tagesabschluss))
        Me.ComboBox_Mitarbeiter = New System.Windows.Forms.ComboBox()
        Me.lbl_Mitarbeiter = New System.Windows.Forms.Label()
        Me.btn_Nachdruck = New System.Windows.Forms.Button()
        Me.btn_Abschluss = New System.Windows.Forms.Button()
        Me.btn_Zwischenbericht = New System.Windows.Forms.Button()
        Me.Panel_Details = New System.Windows.Forms.Panel()
        Me.Button_DruckDetailsAuswaehlen = New System.Windows.Forms.Button()
        Me.CheckBox_Bondrucker = New System.Windows.Forms.CheckBox()
        Me.Panel_DetailPunkte = New System.Windows.Forms.Panel()
        Me.Button_CloseDetails = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl8 = New System.Windows.Forms.Label()
        Me.ComboBox_MaxZeichenAmBericht = New System.Windows.Forms.ComboBox()
        Me.btn_detailstandard = New System.Windows.Forms.Button()
        Me.btn_ok = New System.Windows.Forms.Button()
        Me.CheckBox_Freifeld = New System.Windows.Forms.CheckBox()
        Me.CheckBox_storni = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Stundenauswertung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Artikelgruppenstatistik = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Tischstatistik = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Bedienersummen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Warenkorb = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Artikeldetails = New System.Windows.Forms.CheckBox()
        Me.TextBox_Zusatztitel = New System.Windows.Forms.TextBox()
        Me.CheckBox_Stationskennung = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Zusatztitel = New System.Windows.Forms.CheckBox()
        Me.btn_DruckPDF = New System.Windows.Forms.Button()
        Me.Label_NaechsterTagab = New System.Windows.Forms.Label()
        Me.btn_DruckBondrucker = New System.Windows.Forms.Button()
        Me.btn_DruckA4 = New System.Windows.Forms.Button()
        Me.panel_vorschau = New System.Windows.Forms.Panel()
        Me.ComboBox_A4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_bon = New System.Windows.Forms.ComboBox()
        Me.ComboBox_drucker = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Nachdruck = New System.Windows.Forms.ComboBox()
        Me.Panel_Tagab = New System.Windows.Forms.Panel()
        Me.LBL_Nachträglich = New System.Windows.Forms.Label()
        Me.ComboBox_nachtraeglich = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_Datenbank = New System.Windows.Forms.ComboBox()
        Me.Label_ersteZeile = New System.Windows.Forms.Label()
        Me.lbl_nachdruck = New System.Windows.Forms.Label()
        Me.btn_verlassen = New System.Windows.Forms.Button()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label_Titel = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_problem = New System.Windows.Forms.Button()
        Me.Button_Emailversand = New System.Windows.Forms.Button()
        Me.Panel_Details.SuspendLayout
        Me.Panel_DetailPunkte.SuspendLayout
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel_Tagab.SuspendLayout
        CType(Me.PictureBox8,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.pic_bonitflexX,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'ComboBox_Mitarbeiter
        '
        Me.ComboBox_Mitarbeiter.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Mitarbeiter.FormattingEnabled = true
        Me.ComboBox_Mitarbeiter.Location = New System.Drawing.Point(834, 55)
        Me.ComboBox_Mitarbeiter.Name = "ComboBox_Mitarbeiter"
        Me.ComboBox_Mitarbeiter.Size = New System.Drawing.Size(160, 27)
        Me.ComboBox_Mitarbeiter.TabIndex = 91
        Me.ComboBox_Mitarbeiter.Visible = false
        '
        'lbl_Mitarbeiter
        '
        Me.lbl_Mitarbeiter.AutoSize = true
        Me.lbl_Mitarbeiter.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Mitarbeiter.Location = New System.Drawing.Point(586, 58)
        Me.lbl_Mitarbeiter.Name = "lbl_Mitarbeiter"
        Me.lbl_Mitarbeiter.Size = New System.Drawing.Size(231, 19)
        Me.lbl_Mitarbeiter.TabIndex = 92
        Me.lbl_Mitarbeiter.Text = "Zwischenbericht nur für Mitarbeiter:"
        Me.lbl_Mitarbeiter.Visible = false
        '
        'btn_Nachdruck
        '
        Me.btn_Nachdruck.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_Nachdruck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Nachdruck.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Nachdruck.ForeColor = System.Drawing.Color.Black
        Me.btn_Nachdruck.Location = New System.Drawing.Point(834, 8)
        Me.btn_Nachdruck.Name = "btn_Nachdruck"
        Me.btn_Nachdruck.Size = New System.Drawing.Size(160, 35)
        Me.btn_Nachdruck.TabIndex = 90
        Me.btn_Nachdruck.Text = "Nachdruck"
        Me.btn_Nachdruck.UseVisualStyleBackColor = false
        '
        'btn_Abschluss
        '
        Me.btn_Abschluss.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_Abschluss.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Abschluss.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Abschluss.ForeColor = System.Drawing.Color.White
        Me.btn_Abschluss.Location = New System.Drawing.Point(668, 8)
        Me.btn_Abschluss.Name = "btn_Abschluss"
        Me.btn_Abschluss.Size = New System.Drawing.Size(160, 35)
        Me.btn_Abschluss.TabIndex = 89
        Me.btn_Abschluss.Text = "Tagesabschluss"
        Me.btn_Abschluss.UseVisualStyleBackColor = false
        '
        'btn_Zwischenbericht
        '
        Me.btn_Zwischenbericht.BackColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.btn_Zwischenbericht.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Zwischenbericht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Zwischenbericht.ForeColor = System.Drawing.Color.White
        Me.btn_Zwischenbericht.Location = New System.Drawing.Point(475, 8)
        Me.btn_Zwischenbericht.Name = "btn_Zwischenbericht"
        Me.btn_Zwischenbericht.Size = New System.Drawing.Size(187, 35)
        Me.btn_Zwischenbericht.TabIndex = 88
        Me.btn_Zwischenbericht.Text = "Tageszwischenbericht"
        Me.btn_Zwischenbericht.UseVisualStyleBackColor = false
        '
        'Panel_Details
        '
        Me.Panel_Details.Controls.Add(Me.Button_DruckDetailsAuswaehlen)
        Me.Panel_Details.Controls.Add(Me.CheckBox_Bondrucker)
        Me.Panel_Details.Controls.Add(Me.Panel_DetailPunkte)
        Me.Panel_Details.Controls.Add(Me.btn_DruckPDF)
        Me.Panel_Details.Controls.Add(Me.Label_NaechsterTagab)
        Me.Panel_Details.Controls.Add(Me.btn_DruckBondrucker)
        Me.Panel_Details.Controls.Add(Me.btn_DruckA4)
        Me.Panel_Details.Controls.Add(Me.panel_vorschau)
        Me.Panel_Details.Controls.Add(Me.ComboBox_A4)
        Me.Panel_Details.Controls.Add(Me.ComboBox_bon)
        Me.Panel_Details.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Details.Location = New System.Drawing.Point(16, 128)
        Me.Panel_Details.Name = "Panel_Details"
        Me.Panel_Details.Size = New System.Drawing.Size(1354, 550)
        Me.Panel_Details.TabIndex = 83
        '
        'Button_DruckDetailsAuswaehlen
        '
        Me.Button_DruckDetailsAuswaehlen.BackColor = System.Drawing.Color.White
        Me.Button_DruckDetailsAuswaehlen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_DruckDetailsAuswaehlen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_DruckDetailsAuswaehlen.ForeColor = System.Drawing.Color.Black
        Me.Button_DruckDetailsAuswaehlen.Image = My.Resources.Resources.zahnrad
        Me.Button_DruckDetailsAuswaehlen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_DruckDetailsAuswaehlen.Location = New System.Drawing.Point(761, 3)
        Me.Button_DruckDetailsAuswaehlen.Name = "Button_DruckDetailsAuswaehlen"
        Me.Button_DruckDetailsAuswaehlen.Size = New System.Drawing.Size(217, 35)
        Me.Button_DruckDetailsAuswaehlen.TabIndex = 120
        Me.Button_DruckDetailsAuswaehlen.Text = " Druckdetails auswählen"
        Me.Button_DruckDetailsAuswaehlen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_DruckDetailsAuswaehlen.UseVisualStyleBackColor = false
        '
        'CheckBox_Bondrucker
        '
        Me.CheckBox_Bondrucker.AutoSize = true
        Me.CheckBox_Bondrucker.Location = New System.Drawing.Point(761, 44)
        Me.CheckBox_Bondrucker.Name = "CheckBox_Bondrucker"
        Me.CheckBox_Bondrucker.Size = New System.Drawing.Size(197, 23)
        Me.CheckBox_Bondrucker.TabIndex = 51
        Me.CheckBox_Bondrucker.Text = "Vorschau im 80mm Format"
        Me.CheckBox_Bondrucker.UseVisualStyleBackColor = true
        '
        'Panel_DetailPunkte
        '
        Me.Panel_DetailPunkte.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(192,Byte),Integer))
        Me.Panel_DetailPunkte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_DetailPunkte.Controls.Add(Me.Button_CloseDetails)
        Me.Panel_DetailPunkte.Controls.Add(Me.PictureBox1)
        Me.Panel_DetailPunkte.Controls.Add(Me.Label1)
        Me.Panel_DetailPunkte.Controls.Add(Me.lbl8)
        Me.Panel_DetailPunkte.Controls.Add(Me.ComboBox_MaxZeichenAmBericht)
        Me.Panel_DetailPunkte.Controls.Add(Me.btn_detailstandard)
        Me.Panel_DetailPunkte.Controls.Add(Me.btn_ok)
        Me.Panel_DetailPunkte.Controls.Add(Me.CheckBox_Freifeld)
        Me.Panel_DetailPunkte.Controls.Add(Me.CheckBox_storni)
        Me.Panel_DetailPunkte.Controls.Add(Me.CheckBox_Stundenauswertung)
        Me.Panel_DetailPunkte.Controls.Add(Me.CheckBox_Artikelgruppenstatistik)
        Me.Panel_DetailPunkte.Controls.Add(Me.CheckBox_Tischstatistik)
        Me.Panel_DetailPunkte.Controls.Add(Me.CheckBox_Bedienersummen)
        Me.Panel_DetailPunkte.Controls.Add(Me.CheckBox_Warenkorb)
        Me.Panel_DetailPunkte.Controls.Add(Me.CheckBox_Artikeldetails)
        Me.Panel_DetailPunkte.Controls.Add(Me.TextBox_Zusatztitel)
        Me.Panel_DetailPunkte.Controls.Add(Me.CheckBox_Stationskennung)
        Me.Panel_DetailPunkte.Controls.Add(Me.CheckBox_Zusatztitel)
        Me.Panel_DetailPunkte.Location = New System.Drawing.Point(1031, 47)
        Me.Panel_DetailPunkte.Name = "Panel_DetailPunkte"
        Me.Panel_DetailPunkte.Size = New System.Drawing.Size(265, 469)
        Me.Panel_DetailPunkte.TabIndex = 46
        Me.Panel_DetailPunkte.Visible = false
        '
        'Button_CloseDetails
        '
        Me.Button_CloseDetails.BackColor = System.Drawing.Color.White
        Me.Button_CloseDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_CloseDetails.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_CloseDetails.ForeColor = System.Drawing.Color.Black
        Me.Button_CloseDetails.Image = My.Resources.Resources.abbruch_12
        Me.Button_CloseDetails.Location = New System.Drawing.Point(226, 9)
        Me.Button_CloseDetails.Name = "Button_CloseDetails"
        Me.Button_CloseDetails.Size = New System.Drawing.Size(28, 24)
        Me.Button_CloseDetails.TabIndex = 475
        Me.Button_CloseDetails.UseVisualStyleBackColor = false
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.zahnrad
        Me.PictureBox1.Location = New System.Drawing.Point(13, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 474
        Me.PictureBox1.TabStop = false
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(35, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 28)
        Me.Label1.TabIndex = 473
        Me.Label1.Text = "Druckdetails"
        '
        'lbl8
        '
        Me.lbl8.AutoSize = true
        Me.lbl8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl8.Location = New System.Drawing.Point(13, 376)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(139, 19)
        Me.lbl8.TabIndex = 87
        Me.lbl8.Text = "Max. Zeichen/Artikel:"
        '
        'ComboBox_MaxZeichenAmBericht
        '
        Me.ComboBox_MaxZeichenAmBericht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_MaxZeichenAmBericht.FormattingEnabled = true
        Me.ComboBox_MaxZeichenAmBericht.Items.AddRange(New Object() {"20", "50", "100", "255"})
        Me.ComboBox_MaxZeichenAmBericht.Location = New System.Drawing.Point(196, 373)
        Me.ComboBox_MaxZeichenAmBericht.Name = "ComboBox_MaxZeichenAmBericht"
        Me.ComboBox_MaxZeichenAmBericht.Size = New System.Drawing.Size(54, 27)
        Me.ComboBox_MaxZeichenAmBericht.TabIndex = 86
        '
        'btn_detailstandard
        '
        Me.btn_detailstandard.BackColor = System.Drawing.Color.White
        Me.btn_detailstandard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_detailstandard.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_detailstandard.ForeColor = System.Drawing.Color.Black
        Me.btn_detailstandard.Location = New System.Drawing.Point(13, 420)
        Me.btn_detailstandard.Name = "btn_detailstandard"
        Me.btn_detailstandard.Size = New System.Drawing.Size(237, 35)
        Me.btn_detailstandard.TabIndex = 85
        Me.btn_detailstandard.Text = "Details als Standard speichern"
        Me.btn_detailstandard.UseVisualStyleBackColor = false
        '
        'btn_ok
        '
        Me.btn_ok.BackColor = System.Drawing.Color.White
        Me.btn_ok.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ok.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ok.ForeColor = System.Drawing.Color.Black
        Me.btn_ok.Location = New System.Drawing.Point(172, 225)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(78, 24)
        Me.btn_ok.TabIndex = 84
        Me.btn_ok.Text = "speichern"
        Me.btn_ok.UseVisualStyleBackColor = false
        '
        'CheckBox_Freifeld
        '
        Me.CheckBox_Freifeld.AutoSize = true
        Me.CheckBox_Freifeld.Checked = true
        Me.CheckBox_Freifeld.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Freifeld.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Freifeld.Location = New System.Drawing.Point(13, 344)
        Me.CheckBox_Freifeld.Name = "CheckBox_Freifeld"
        Me.CheckBox_Freifeld.Size = New System.Drawing.Size(113, 23)
        Me.CheckBox_Freifeld.TabIndex = 50
        Me.CheckBox_Freifeld.Text = "Freifeld unten"
        Me.CheckBox_Freifeld.UseVisualStyleBackColor = true
        '
        'CheckBox_storni
        '
        Me.CheckBox_storni.AutoSize = true
        Me.CheckBox_storni.Checked = true
        Me.CheckBox_storni.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_storni.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_storni.Location = New System.Drawing.Point(13, 80)
        Me.CheckBox_storni.Name = "CheckBox_storni"
        Me.CheckBox_storni.Size = New System.Drawing.Size(144, 23)
        Me.CheckBox_storni.TabIndex = 0
        Me.CheckBox_storni.Text = "Artikelrücknahmen"
        Me.CheckBox_storni.UseVisualStyleBackColor = true
        '
        'CheckBox_Stundenauswertung
        '
        Me.CheckBox_Stundenauswertung.AutoSize = true
        Me.CheckBox_Stundenauswertung.Checked = true
        Me.CheckBox_Stundenauswertung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Stundenauswertung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Stundenauswertung.Location = New System.Drawing.Point(13, 315)
        Me.CheckBox_Stundenauswertung.Name = "CheckBox_Stundenauswertung"
        Me.CheckBox_Stundenauswertung.Size = New System.Drawing.Size(152, 23)
        Me.CheckBox_Stundenauswertung.TabIndex = 45
        Me.CheckBox_Stundenauswertung.Text = "Stundenauswertung"
        Me.CheckBox_Stundenauswertung.UseVisualStyleBackColor = true
        '
        'CheckBox_Artikelgruppenstatistik
        '
        Me.CheckBox_Artikelgruppenstatistik.AutoSize = true
        Me.CheckBox_Artikelgruppenstatistik.Checked = true
        Me.CheckBox_Artikelgruppenstatistik.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Artikelgruppenstatistik.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Artikelgruppenstatistik.Location = New System.Drawing.Point(13, 109)
        Me.CheckBox_Artikelgruppenstatistik.Name = "CheckBox_Artikelgruppenstatistik"
        Me.CheckBox_Artikelgruppenstatistik.Size = New System.Drawing.Size(166, 23)
        Me.CheckBox_Artikelgruppenstatistik.TabIndex = 1
        Me.CheckBox_Artikelgruppenstatistik.Text = "Artikelgruppenstatistik"
        Me.CheckBox_Artikelgruppenstatistik.UseVisualStyleBackColor = true
        '
        'CheckBox_Tischstatistik
        '
        Me.CheckBox_Tischstatistik.AutoSize = true
        Me.CheckBox_Tischstatistik.Checked = true
        Me.CheckBox_Tischstatistik.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Tischstatistik.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Tischstatistik.Location = New System.Drawing.Point(13, 286)
        Me.CheckBox_Tischstatistik.Name = "CheckBox_Tischstatistik"
        Me.CheckBox_Tischstatistik.Size = New System.Drawing.Size(106, 23)
        Me.CheckBox_Tischstatistik.TabIndex = 44
        Me.CheckBox_Tischstatistik.Text = "Tischstatistik"
        Me.CheckBox_Tischstatistik.UseVisualStyleBackColor = true
        '
        'CheckBox_Bedienersummen
        '
        Me.CheckBox_Bedienersummen.AutoSize = true
        Me.CheckBox_Bedienersummen.Checked = true
        Me.CheckBox_Bedienersummen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Bedienersummen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Bedienersummen.Location = New System.Drawing.Point(13, 140)
        Me.CheckBox_Bedienersummen.Name = "CheckBox_Bedienersummen"
        Me.CheckBox_Bedienersummen.Size = New System.Drawing.Size(147, 23)
        Me.CheckBox_Bedienersummen.TabIndex = 2
        Me.CheckBox_Bedienersummen.Text = "Mitarbeiterumsätze"
        Me.CheckBox_Bedienersummen.UseVisualStyleBackColor = true
        '
        'CheckBox_Warenkorb
        '
        Me.CheckBox_Warenkorb.AutoSize = true
        Me.CheckBox_Warenkorb.Checked = true
        Me.CheckBox_Warenkorb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Warenkorb.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Warenkorb.Location = New System.Drawing.Point(13, 257)
        Me.CheckBox_Warenkorb.Name = "CheckBox_Warenkorb"
        Me.CheckBox_Warenkorb.Size = New System.Drawing.Size(180, 23)
        Me.CheckBox_Warenkorb.TabIndex = 43
        Me.CheckBox_Warenkorb.Text = "Warenkorb Durchschnitt"
        Me.CheckBox_Warenkorb.UseVisualStyleBackColor = true
        '
        'CheckBox_Artikeldetails
        '
        Me.CheckBox_Artikeldetails.AutoSize = true
        Me.CheckBox_Artikeldetails.Checked = true
        Me.CheckBox_Artikeldetails.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Artikeldetails.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Artikeldetails.Location = New System.Drawing.Point(13, 50)
        Me.CheckBox_Artikeldetails.Name = "CheckBox_Artikeldetails"
        Me.CheckBox_Artikeldetails.Size = New System.Drawing.Size(106, 23)
        Me.CheckBox_Artikeldetails.TabIndex = 3
        Me.CheckBox_Artikeldetails.Text = "Artikeldetails"
        Me.CheckBox_Artikeldetails.UseVisualStyleBackColor = true
        '
        'TextBox_Zusatztitel
        '
        Me.TextBox_Zusatztitel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Zusatztitel.Location = New System.Drawing.Point(13, 225)
        Me.TextBox_Zusatztitel.Name = "TextBox_Zusatztitel"
        Me.TextBox_Zusatztitel.Size = New System.Drawing.Size(153, 24)
        Me.TextBox_Zusatztitel.TabIndex = 42
        '
        'CheckBox_Stationskennung
        '
        Me.CheckBox_Stationskennung.AutoSize = true
        Me.CheckBox_Stationskennung.Checked = true
        Me.CheckBox_Stationskennung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Stationskennung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Stationskennung.Location = New System.Drawing.Point(13, 168)
        Me.CheckBox_Stationskennung.Name = "CheckBox_Stationskennung"
        Me.CheckBox_Stationskennung.Size = New System.Drawing.Size(213, 23)
        Me.CheckBox_Stationskennung.TabIndex = 4
        Me.CheckBox_Stationskennung.Text = "Stationskennung (option weg)"
        Me.CheckBox_Stationskennung.UseVisualStyleBackColor = true
        '
        'CheckBox_Zusatztitel
        '
        Me.CheckBox_Zusatztitel.AutoSize = true
        Me.CheckBox_Zusatztitel.Checked = true
        Me.CheckBox_Zusatztitel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Zusatztitel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Zusatztitel.Location = New System.Drawing.Point(13, 197)
        Me.CheckBox_Zusatztitel.Name = "CheckBox_Zusatztitel"
        Me.CheckBox_Zusatztitel.Size = New System.Drawing.Size(148, 23)
        Me.CheckBox_Zusatztitel.TabIndex = 41
        Me.CheckBox_Zusatztitel.Text = "Zusatztitel drucken:"
        Me.CheckBox_Zusatztitel.UseVisualStyleBackColor = true
        '
        'btn_DruckPDF
        '
        Me.btn_DruckPDF.BackColor = System.Drawing.Color.White
        Me.btn_DruckPDF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_DruckPDF.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_DruckPDF.ForeColor = System.Drawing.Color.Black
        Me.btn_DruckPDF.Image = My.Resources.Resources.pdf_button
        Me.btn_DruckPDF.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_DruckPDF.Location = New System.Drawing.Point(761, 198)
        Me.btn_DruckPDF.Name = "btn_DruckPDF"
        Me.btn_DruckPDF.Size = New System.Drawing.Size(217, 88)
        Me.btn_DruckPDF.TabIndex = 54
        Me.btn_DruckPDF.Text = "Tagesbericht als   "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PDF anzeigen   "
        Me.btn_DruckPDF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_DruckPDF.UseVisualStyleBackColor = false
        '
        'Label_NaechsterTagab
        '
        Me.Label_NaechsterTagab.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label_NaechsterTagab.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label_NaechsterTagab.Location = New System.Drawing.Point(761, 83)
        Me.Label_NaechsterTagab.Name = "Label_NaechsterTagab"
        Me.Label_NaechsterTagab.Size = New System.Drawing.Size(217, 112)
        Me.Label_NaechsterTagab.TabIndex = 119
        Me.Label_NaechsterTagab.Text = "Tagesabschluss nachdrucken"
        '
        'btn_DruckBondrucker
        '
        Me.btn_DruckBondrucker.BackColor = System.Drawing.Color.White
        Me.btn_DruckBondrucker.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_DruckBondrucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_DruckBondrucker.ForeColor = System.Drawing.Color.Black
        Me.btn_DruckBondrucker.Image = My.Resources.Resources.bon_button
        Me.btn_DruckBondrucker.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_DruckBondrucker.Location = New System.Drawing.Point(761, 421)
        Me.btn_DruckBondrucker.Name = "btn_DruckBondrucker"
        Me.btn_DruckBondrucker.Size = New System.Drawing.Size(217, 88)
        Me.btn_DruckBondrucker.TabIndex = 53
        Me.btn_DruckBondrucker.Text = "Tagesbericht auf   "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Bondrucker   "
        Me.btn_DruckBondrucker.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_DruckBondrucker.UseVisualStyleBackColor = false
        '
        'btn_DruckA4
        '
        Me.btn_DruckA4.BackColor = System.Drawing.Color.White
        Me.btn_DruckA4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_DruckA4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_DruckA4.ForeColor = System.Drawing.Color.Black
        Me.btn_DruckA4.Image = My.Resources.Resources.A4_Button
        Me.btn_DruckA4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_DruckA4.Location = New System.Drawing.Point(761, 296)
        Me.btn_DruckA4.Name = "btn_DruckA4"
        Me.btn_DruckA4.Size = New System.Drawing.Size(217, 88)
        Me.btn_DruckA4.TabIndex = 52
        Me.btn_DruckA4.Text = "Tagesbericht auf   "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"A4 Drucker   "
        Me.btn_DruckA4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_DruckA4.UseVisualStyleBackColor = false
        '
        'panel_vorschau
        '
        Me.panel_vorschau.BackColor = System.Drawing.Color.White
        Me.panel_vorschau.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel_vorschau.Location = New System.Drawing.Point(0, 3)
        Me.panel_vorschau.Name = "panel_vorschau"
        Me.panel_vorschau.Size = New System.Drawing.Size(751, 532)
        Me.panel_vorschau.TabIndex = 39
        '
        'ComboBox_A4
        '
        Me.ComboBox_A4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_A4.FormattingEnabled = true
        Me.ComboBox_A4.Location = New System.Drawing.Point(761, 383)
        Me.ComboBox_A4.Name = "ComboBox_A4"
        Me.ComboBox_A4.Size = New System.Drawing.Size(217, 27)
        Me.ComboBox_A4.TabIndex = 59
        '
        'ComboBox_bon
        '
        Me.ComboBox_bon.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_bon.FormattingEnabled = true
        Me.ComboBox_bon.Location = New System.Drawing.Point(761, 508)
        Me.ComboBox_bon.Name = "ComboBox_bon"
        Me.ComboBox_bon.Size = New System.Drawing.Size(217, 27)
        Me.ComboBox_bon.TabIndex = 60
        '
        'ComboBox_drucker
        '
        Me.ComboBox_drucker.FormattingEnabled = true
        Me.ComboBox_drucker.Location = New System.Drawing.Point(1985, 645)
        Me.ComboBox_drucker.Name = "ComboBox_drucker"
        Me.ComboBox_drucker.Size = New System.Drawing.Size(243, 21)
        Me.ComboBox_drucker.TabIndex = 52
        Me.ComboBox_drucker.Visible = false
        '
        'ComboBox_Nachdruck
        '
        Me.ComboBox_Nachdruck.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Nachdruck.FormattingEnabled = true
        Me.ComboBox_Nachdruck.Location = New System.Drawing.Point(1076, 56)
        Me.ComboBox_Nachdruck.Name = "ComboBox_Nachdruck"
        Me.ComboBox_Nachdruck.Size = New System.Drawing.Size(395, 27)
        Me.ComboBox_Nachdruck.TabIndex = 78
        Me.ComboBox_Nachdruck.Text = "[0012] 10.07.2014 05:00 - 11.07.2014 05:00"
        Me.ComboBox_Nachdruck.Visible = false
        '
        'Panel_Tagab
        '
        Me.Panel_Tagab.Controls.Add(Me.LBL_Nachträglich)
        Me.Panel_Tagab.Controls.Add(Me.ComboBox_nachtraeglich)
        Me.Panel_Tagab.Controls.Add(Me.Label5)
        Me.Panel_Tagab.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Tagab.Location = New System.Drawing.Point(1583, 252)
        Me.Panel_Tagab.Name = "Panel_Tagab"
        Me.Panel_Tagab.Size = New System.Drawing.Size(1001, 62)
        Me.Panel_Tagab.TabIndex = 76
        '
        'LBL_Nachträglich
        '
        Me.LBL_Nachträglich.AutoSize = true
        Me.LBL_Nachträglich.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.LBL_Nachträglich.Location = New System.Drawing.Point(0, 27)
        Me.LBL_Nachträglich.Name = "LBL_Nachträglich"
        Me.LBL_Nachträglich.Size = New System.Drawing.Size(319, 28)
        Me.LBL_Nachträglich.TabIndex = 81
        Me.LBL_Nachträglich.Text = "5 nicht abgeschlossene Tage:"
        '
        'ComboBox_nachtraeglich
        '
        Me.ComboBox_nachtraeglich.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComboBox_nachtraeglich.FormattingEnabled = true
        Me.ComboBox_nachtraeglich.Location = New System.Drawing.Point(459, 24)
        Me.ComboBox_nachtraeglich.Name = "ComboBox_nachtraeglich"
        Me.ComboBox_nachtraeglich.Size = New System.Drawing.Size(519, 36)
        Me.ComboBox_nachtraeglich.TabIndex = 80
        Me.ComboBox_nachtraeglich.Text = "11.07.2014 05:00 - 14.07.2014 05:00"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(455, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(285, 19)
        Me.Label5.TabIndex = 82
        Me.Label5.Text = "Z-Nummer | erste Buchung - letzte Buchung"
        '
        'ComboBox_Datenbank
        '
        Me.ComboBox_Datenbank.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Datenbank.FormattingEnabled = true
        Me.ComboBox_Datenbank.Location = New System.Drawing.Point(336, 687)
        Me.ComboBox_Datenbank.Name = "ComboBox_Datenbank"
        Me.ComboBox_Datenbank.Size = New System.Drawing.Size(220, 27)
        Me.ComboBox_Datenbank.TabIndex = 72
        Me.ComboBox_Datenbank.Text = "Umsaetze.bfp"
        Me.ComboBox_Datenbank.Visible = false
        '
        'Label_ersteZeile
        '
        Me.Label_ersteZeile.AutoSize = true
        Me.Label_ersteZeile.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_ersteZeile.Location = New System.Drawing.Point(268, 690)
        Me.Label_ersteZeile.Name = "Label_ersteZeile"
        Me.Label_ersteZeile.Size = New System.Drawing.Size(51, 19)
        Me.Label_ersteZeile.TabIndex = 73
        Me.Label_ersteZeile.Text = "Archiv:"
        Me.Label_ersteZeile.Visible = false
        '
        'lbl_nachdruck
        '
        Me.lbl_nachdruck.AutoSize = true
        Me.lbl_nachdruck.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_nachdruck.Location = New System.Drawing.Point(1460, 127)
        Me.lbl_nachdruck.Name = "lbl_nachdruck"
        Me.lbl_nachdruck.Size = New System.Drawing.Size(262, 28)
        Me.lbl_nachdruck.TabIndex = 85
        Me.lbl_nachdruck.Text = "Tagesabschluss wählen:"
        Me.lbl_nachdruck.Visible = false
        '
        'btn_verlassen
        '
        Me.btn_verlassen.BackColor = System.Drawing.Color.White
        Me.btn_verlassen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_verlassen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_verlassen.ForeColor = System.Drawing.Color.Black
        Me.btn_verlassen.Location = New System.Drawing.Point(777, 682)
        Me.btn_verlassen.Name = "btn_verlassen"
        Me.btn_verlassen.Size = New System.Drawing.Size(217, 34)
        Me.btn_verlassen.TabIndex = 14
        Me.btn_verlassen.Text = "verlassen"
        Me.btn_verlassen.UseVisualStyleBackColor = false
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.pdficon16
        Me.PictureBox8.Location = New System.Drawing.Point(13, 20)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 23)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 472
        Me.PictureBox8.TabStop = false
        '
        'Label_Titel
        '
        Me.Label_Titel.AutoSize = true
        Me.Label_Titel.BackColor = System.Drawing.Color.Transparent
        Me.Label_Titel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label_Titel.Location = New System.Drawing.Point(35, 15)
        Me.Label_Titel.Name = "Label_Titel"
        Me.Label_Titel.Size = New System.Drawing.Size(309, 28)
        Me.Label_Titel.TabIndex = 471
        Me.Label_Titel.Text = "Wählen Sie die Abschlussart"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(13, 682)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 470
        Me.pic_bonitflexX.TabStop = false
        '
        'btn_problem
        '
        Me.btn_problem.BackColor = System.Drawing.Color.White
        Me.btn_problem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_problem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_problem.ForeColor = System.Drawing.Color.Black
        Me.btn_problem.Location = New System.Drawing.Point(1985, 581)
        Me.btn_problem.Name = "btn_problem"
        Me.btn_problem.Size = New System.Drawing.Size(214, 34)
        Me.btn_problem.TabIndex = 15
        Me.btn_problem.Text = "Problemlösung (nur Admin)"
        Me.btn_problem.UseVisualStyleBackColor = false
        Me.btn_problem.Visible = false
        '
        'Button_Emailversand
        '
        Me.Button_Emailversand.BackColor = System.Drawing.Color.White
        Me.Button_Emailversand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Emailversand.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Emailversand.ForeColor = System.Drawing.Color.Black
        Me.Button_Emailversand.Image = My.Resources.Resources.icon_mail_weisserhintergrund
        Me.Button_Emailversand.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Emailversand.Location = New System.Drawing.Point(562, 682)
        Me.Button_Emailversand.Name = "Button_Emailversand"
        Me.Button_Emailversand.Size = New System.Drawing.Size(209, 34)
        Me.Button_Emailversand.TabIndex = 473
        Me.Button_Emailversand.Text = " per Email versenden"
        Me.Button_Emailversand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Emailversand.UseVisualStyleBackColor = false
        '
        'frm_tagesabschluss
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Button_Emailversand)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.ComboBox_drucker)
        Me.Controls.Add(Me.lbl_Mitarbeiter)
        Me.Controls.Add(Me.Label_Titel)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.ComboBox_Mitarbeiter)
        Me.Controls.Add(Me.btn_problem)
        Me.Controls.Add(Me.btn_Nachdruck)
        Me.Controls.Add(Me.btn_verlassen)
        Me.Controls.Add(Me.btn_Abschluss)
        Me.Controls.Add(Me.btn_Zwischenbericht)
        Me.Controls.Add(Me.Panel_Details)
        Me.Controls.Add(Me.Panel_Tagab)
        Me.Controls.Add(Me.ComboBox_Nachdruck)
        Me.Controls.Add(Me.lbl_nachdruck)
        Me.Controls.Add(Me.ComboBox_Datenbank)
        Me.Controls.Add(Me.Label_ersteZeile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = true
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frm_tagesabschluss"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Tagesbericht"
        Me.Panel_Details.ResumeLayout(false)
        Me.Panel_Details.PerformLayout
        Me.Panel_DetailPunkte.ResumeLayout(false)
        Me.Panel_DetailPunkte.PerformLayout
        CType(Me.PictureBox1,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel_Tagab.ResumeLayout(false)
        Me.Panel_Tagab.PerformLayout
        CType(Me.PictureBox8,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.pic_bonitflexX,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents ComboBox_Datenbank As System.Windows.Forms.ComboBox
    Friend WithEvents Label_ersteZeile As System.Windows.Forms.Label
    Friend WithEvents btn_verlassen As System.Windows.Forms.Button
    Friend WithEvents ComboBox_Nachdruck As System.Windows.Forms.ComboBox
    Friend WithEvents Panel_Tagab As System.Windows.Forms.Panel
    Friend WithEvents ComboBox_nachtraeglich As System.Windows.Forms.ComboBox
    Friend WithEvents Panel_Details As System.Windows.Forms.Panel
    Friend WithEvents CheckBox_Stationskennung As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Artikeldetails As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Bedienersummen As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Artikelgruppenstatistik As System.Windows.Forms.CheckBox
    Friend WithEvents panel_vorschau As System.Windows.Forms.Panel
    Friend WithEvents TextBox_Zusatztitel As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Zusatztitel As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Stundenauswertung As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Tischstatistik As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Warenkorb As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_DetailPunkte As System.Windows.Forms.Panel
    Friend WithEvents lbl_nachdruck As System.Windows.Forms.Label
    Friend WithEvents LBL_Nachträglich As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Freifeld As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Bondrucker As System.Windows.Forms.CheckBox
    Friend WithEvents btn_DruckPDF As System.Windows.Forms.Button
    Friend WithEvents btn_DruckBondrucker As System.Windows.Forms.Button
    Friend WithEvents btn_DruckA4 As System.Windows.Forms.Button
    Friend WithEvents ComboBox_drucker As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_bon As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_A4 As System.Windows.Forms.ComboBox
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents btn_detailstandard As System.Windows.Forms.Button
    Friend WithEvents btn_Nachdruck As System.Windows.Forms.Button
    Friend WithEvents btn_Abschluss As System.Windows.Forms.Button
    Friend WithEvents btn_Zwischenbericht As System.Windows.Forms.Button
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_MaxZeichenAmBericht As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Mitarbeiter As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Mitarbeiter As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Titel As System.Windows.Forms.Label
    Friend WithEvents pic_bonitflexX As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox_storni As System.Windows.Forms.CheckBox
    Friend WithEvents Label_NaechsterTagab As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_problem As System.Windows.Forms.Button
    Friend WithEvents Button_CloseDetails As System.Windows.Forms.Button
    Friend WithEvents Button_DruckDetailsAuswaehlen As System.Windows.Forms.Button
    Friend WithEvents Button_Emailversand As System.Windows.Forms.Button
End Class
