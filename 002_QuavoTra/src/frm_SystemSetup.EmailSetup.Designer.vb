Partial Class frm_SystemSetup
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SystemSetup))
        Me.btn_aktualisieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_aktualisieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_aktualisieren.Image = My.Resources.Resources.aktualisieren
        Me.btn_aktualisieren.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_aktualisieren.Location = New System.Drawing.Point(287, 470)
        Me.btn_aktualisieren.Name = "btn_aktualisieren"
        Me.btn_aktualisieren.Size = New System.Drawing.Size(218, 27)
        Me.btn_aktualisieren.TabIndex = 477
        Me.btn_aktualisieren.Text = " COM-Ports aktualisieren"
        Me.btn_aktualisieren.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_aktualisieren.UseVisualStyleBackColor = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label84.Location = New System.Drawing.Point(18, 211)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(164, 19)
        Me.Label84.TabIndex = 475
        Me.Label84.Text = "Zweite Zeile (20 Zeichen):"
        '
        'ComboBox_BondruckerKassenlade
        '
        Me.ComboBox_BondruckerKassenlade.BackColor = System.Drawing.Color.White
        Me.ComboBox_BondruckerKassenlade.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_BondruckerKassenlade.FormattingEnabled = True
        Me.ComboBox_BondruckerKassenlade.Location = New System.Drawing.Point(192, 438)
        Me.ComboBox_BondruckerKassenlade.Name = "ComboBox_BondruckerKassenlade"
        Me.ComboBox_BondruckerKassenlade.Size = New System.Drawing.Size(313, 27)
        Me.ComboBox_BondruckerKassenlade.TabIndex = 476
        '
        'textbox_KundenanzeigeZeile1
        '
        Me.textbox_KundenanzeigeZeile1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.textbox_KundenanzeigeZeile1.Location = New System.Drawing.Point(188, 178)
        Me.textbox_KundenanzeigeZeile1.MaxLength = 20
        Me.textbox_KundenanzeigeZeile1.Name = "textbox_KundenanzeigeZeile1"
        Me.textbox_KundenanzeigeZeile1.Size = New System.Drawing.Size(313, 24)
        Me.textbox_KundenanzeigeZeile1.TabIndex = 474
        Me.textbox_KundenanzeigeZeile1.Text = "Herzlich Willkommen"
        '
        'btn_test
        '
        Me.btn_test.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_test.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_test.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_test.Image = My.Resources.Resources.kassenlade1
        Me.btn_test.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_test.Location = New System.Drawing.Point(192, 517)
        Me.btn_test.Name = "btn_test"
        Me.btn_test.Size = New System.Drawing.Size(313, 35)
        Me.btn_test.TabIndex = 475
        Me.btn_test.Text = " testen und speichern"
        Me.btn_test.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_test.UseVisualStyleBackColor = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label85.Location = New System.Drawing.Point(18, 182)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(154, 19)
        Me.Label85.TabIndex = 473
        Me.Label85.Text = "Erste Zeile (20 Zeichen):"
        '
        'ComboBox_com
        '
        Me.ComboBox_com.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_com.FormattingEnabled = True
        Me.ComboBox_com.Location = New System.Drawing.Point(192, 470)
        Me.ComboBox_com.Name = "ComboBox_com"
        Me.ComboBox_com.Size = New System.Drawing.Size(89, 27)
        Me.ComboBox_com.TabIndex = 474
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label86.Location = New System.Drawing.Point(18, 148)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(77, 19)
        Me.Label86.TabIndex = 472
        Me.Label86.Text = "COM-Port:"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label72.Location = New System.Drawing.Point(24, 474)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(122, 19)
        Me.Label72.TabIndex = 473
        Me.Label72.Text = "COM-Port Öffner:"
        '
        'ComboBox_KundenAnzeigeCom
        '
        Me.ComboBox_KundenAnzeigeCom.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_KundenAnzeigeCom.FormattingEnabled = True
        Me.ComboBox_KundenAnzeigeCom.Location = New System.Drawing.Point(188, 145)
        Me.ComboBox_KundenAnzeigeCom.Name = "ComboBox_KundenAnzeigeCom"
        Me.ComboBox_KundenAnzeigeCom.Size = New System.Drawing.Size(95, 27)
        Me.ComboBox_KundenAnzeigeCom.TabIndex = 470
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label75.Location = New System.Drawing.Point(24, 409)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(137, 19)
        Me.Label75.TabIndex = 472
        Me.Label75.Text = "Anschlussart/Öffner:"
        '
        'CheckBox_KundenanzeigeAktiv
        '
        Me.CheckBox_KundenanzeigeAktiv.AutoSize = True
        Me.CheckBox_KundenanzeigeAktiv.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_KundenanzeigeAktiv.Location = New System.Drawing.Point(19, 70)
        Me.CheckBox_KundenanzeigeAktiv.Name = "CheckBox_KundenanzeigeAktiv"
        Me.CheckBox_KundenanzeigeAktiv.Size = New System.Drawing.Size(184, 23)
        Me.CheckBox_KundenanzeigeAktiv.TabIndex = 469
        Me.CheckBox_KundenanzeigeAktiv.Text = "Kundenanzeige aktivieren"
        Me.CheckBox_KundenanzeigeAktiv.UseVisualStyleBackColor = True
        '
        'ComboBox_art
        '
        Me.ComboBox_art.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_art.FormattingEnabled = True
        Me.ComboBox_art.Items.AddRange(New Object() {"Bondrucker Kassenladenanschluss", "Externer USB Öffner Gigatek DT105U", "Externer USB Öffner torlevia.at Software DT-100U"})
        Me.ComboBox_art.Location = New System.Drawing.Point(192, 406)
        Me.ComboBox_art.Name = "ComboBox_art"
        Me.ComboBox_art.Size = New System.Drawing.Size(313, 27)
        Me.ComboBox_art.TabIndex = 470
        Me.ComboBox_art.Text = "Bondrucker Kassenladenanschluss"
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = My.Resources.Resources.kundenanzeige
        Me.PictureBox14.Location = New System.Drawing.Point(543, 112)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(150, 82)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox14.TabIndex = 468
        Me.PictureBox14.TabStop = False
        '
        'CheckBox_KassenLadeaktiv
        '
        Me.CheckBox_KassenLadeaktiv.AutoSize = True
        Me.CheckBox_KassenLadeaktiv.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_KassenLadeaktiv.Location = New System.Drawing.Point(25, 367)
        Me.CheckBox_KassenLadeaktiv.Name = "CheckBox_KassenLadeaktiv"
        Me.CheckBox_KassenLadeaktiv.Size = New System.Drawing.Size(270, 23)
        Me.CheckBox_KassenLadeaktiv.TabIndex = 469
        Me.CheckBox_KassenLadeaktiv.Text = "Kassenladenfunktion generell aktivieren"
        Me.CheckBox_KassenLadeaktiv.UseVisualStyleBackColor = True
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = My.Resources.Resources.kundenanzeige1
        Me.PictureBox12.Location = New System.Drawing.Point(19, 18)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(46, 25)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox12.TabIndex = 467
        Me.PictureBox12.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.kassenlade
        Me.PictureBox1.Location = New System.Drawing.Point(545, 406)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(150, 98)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 468
        Me.PictureBox1.TabStop = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(71, 15)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(242, 28)
        Me.Label38.TabIndex = 67
        Me.Label38.Text = "Kundenanzeige (VFD)"
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = My.Resources.Resources.kassenlade1
        Me.PictureBox13.Location = New System.Drawing.Point(21, 322)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(34, 22)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 467
        Me.PictureBox13.TabStop = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(53, 318)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(129, 28)
        Me.Label40.TabIndex = 67
        Me.Label40.Text = "Kassenlade"
        '
        'Button_MenueKundenanzeige
        '
        Me.Button_MenueKundenanzeige.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MenueKundenanzeige.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MenueKundenanzeige.Image = My.Resources.Resources.kassenlade1
        Me.Button_MenueKundenanzeige.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MenueKundenanzeige.Location = New System.Drawing.Point(12, 521)
        Me.Button_MenueKundenanzeige.Name = "Button_MenueKundenanzeige"
        Me.Button_MenueKundenanzeige.Size = New System.Drawing.Size(238, 50)
        Me.Button_MenueKundenanzeige.TabIndex = 84
        Me.Button_MenueKundenanzeige.Text = " Kundenanzeige / Kassenlade"
        Me.Button_MenueKundenanzeige.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MenueKundenanzeige.UseVisualStyleBackColor = True
        '
        'Button_MenueSpeedtest
        '
        Me.Button_MenueSpeedtest.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MenueSpeedtest.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MenueSpeedtest.Image = My.Resources.Resources.charticon
        Me.Button_MenueSpeedtest.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MenueSpeedtest.Location = New System.Drawing.Point(12, 465)
        Me.Button_MenueSpeedtest.Name = "Button_MenueSpeedtest"
        Me.Button_MenueSpeedtest.Size = New System.Drawing.Size(238, 50)
        Me.Button_MenueSpeedtest.TabIndex = 80
        Me.Button_MenueSpeedtest.Text = " Speedtest"
        Me.Button_MenueSpeedtest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MenueSpeedtest.UseVisualStyleBackColor = True
        '
        'Button_Menue_Artikelgruppen
        '
        Me.Button_Menue_Artikelgruppen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Menue_Artikelgruppen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Menue_Artikelgruppen.Image = My.Resources.Resources.Button_neuefunktionen
        Me.Button_Menue_Artikelgruppen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Menue_Artikelgruppen.Location = New System.Drawing.Point(12, 409)
        Me.Button_Menue_Artikelgruppen.Name = "Button_Menue_Artikelgruppen"
        Me.Button_Menue_Artikelgruppen.Size = New System.Drawing.Size(238, 50)
        Me.Button_Menue_Artikelgruppen.TabIndex = 79
        Me.Button_Menue_Artikelgruppen.Text = " Artikelgruppen"
        Me.Button_Menue_Artikelgruppen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Menue_Artikelgruppen.UseVisualStyleBackColor = True
        '
        'Button_Menue_Steuersatz
        '
        Me.Button_Menue_Steuersatz.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Menue_Steuersatz.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Menue_Steuersatz.Image = My.Resources.Resources.zahnrad
        Me.Button_Menue_Steuersatz.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Menue_Steuersatz.Location = New System.Drawing.Point(12, 353)
        Me.Button_Menue_Steuersatz.Name = "Button_Menue_Steuersatz"
        Me.Button_Menue_Steuersatz.Size = New System.Drawing.Size(238, 50)
        Me.Button_Menue_Steuersatz.TabIndex = 76
        Me.Button_Menue_Steuersatz.Text = " Steuersätze"
        Me.Button_Menue_Steuersatz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Menue_Steuersatz.UseVisualStyleBackColor = True
        '
        'Button_Menue_EmailSetup
        '
        Me.Button_Menue_EmailSetup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Menue_EmailSetup.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Menue_EmailSetup.Image = My.Resources.Resources.icon_mail_weisserhintergrund
        Me.Button_Menue_EmailSetup.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Menue_EmailSetup.Location = New System.Drawing.Point(12, 297)
        Me.Button_Menue_EmailSetup.Name = "Button_Menue_EmailSetup"
        Me.Button_Menue_EmailSetup.Size = New System.Drawing.Size(238, 50)
        Me.Button_Menue_EmailSetup.TabIndex = 75
        Me.Button_Menue_EmailSetup.Text = " Email / SMS Setup"
        Me.Button_Menue_EmailSetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Menue_EmailSetup.UseVisualStyleBackColor = True
        '
        'Button_Menue_Beleg
        '
        Me.Button_Menue_Beleg.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Menue_Beleg.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Menue_Beleg.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.Button_Menue_Beleg.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Menue_Beleg.Location = New System.Drawing.Point(12, 185)
        Me.Button_Menue_Beleg.Name = "Button_Menue_Beleg"
        Me.Button_Menue_Beleg.Size = New System.Drawing.Size(238, 50)
        Me.Button_Menue_Beleg.TabIndex = 69
        Me.Button_Menue_Beleg.Text = " Beleg und Bonieren"
        Me.Button_Menue_Beleg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Menue_Beleg.UseVisualStyleBackColor = True
        '
        'Button_Menue_Oberflaeche
        '
        Me.Button_Menue_Oberflaeche.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Menue_Oberflaeche.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Menue_Oberflaeche.Image = My.Resources.Resources.foto
        Me.Button_Menue_Oberflaeche.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Menue_Oberflaeche.Location = New System.Drawing.Point(12, 129)
        Me.Button_Menue_Oberflaeche.Name = "Button_Menue_Oberflaeche"
        Me.Button_Menue_Oberflaeche.Size = New System.Drawing.Size(238, 50)
        Me.Button_Menue_Oberflaeche.TabIndex = 68
        Me.Button_Menue_Oberflaeche.Text = " Grafische Gestaltung"
        Me.Button_Menue_Oberflaeche.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Menue_Oberflaeche.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Menue_Oberflaeche.UseVisualStyleBackColor = True
        '
        'Button_Menue_Verlassen
        '
        Me.Button_Menue_Verlassen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Menue_Verlassen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Menue_Verlassen.Image = My.Resources.Resources.floppyicon16
        Me.Button_Menue_Verlassen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Menue_Verlassen.Location = New System.Drawing.Point(12, 673)
        Me.Button_Menue_Verlassen.Name = "Button_Menue_Verlassen"
        Me.Button_Menue_Verlassen.Size = New System.Drawing.Size(238, 50)
        Me.Button_Menue_Verlassen.TabIndex = 67
        Me.Button_Menue_Verlassen.Text = " verlassen"
        Me.Button_Menue_Verlassen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Menue_Verlassen.UseVisualStyleBackColor = True
        '
        'Button_Grundeinstellungen_System
        '
        Me.Button_Grundeinstellungen_System.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Grundeinstellungen_System.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Grundeinstellungen_System.Image = My.Resources.Resources.foldericonleer
        Me.Button_Grundeinstellungen_System.Location = New System.Drawing.Point(12, 73)
        Me.Button_Grundeinstellungen_System.Name = "Button_Grundeinstellungen_System"
        Me.Button_Grundeinstellungen_System.Size = New System.Drawing.Size(238, 50)
        Me.Button_Grundeinstellungen_System.TabIndex = 66
        Me.Button_Grundeinstellungen_System.Text = " Grundeinstellungen"
        Me.Button_Grundeinstellungen_System.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Grundeinstellungen_System.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Grundeinstellungen_System.UseVisualStyleBackColor = True
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 15)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 48
        Me.pic_bonitflexX.TabStop = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(45, 15)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(137, 28)
        Me.Label52.TabIndex = 67
        Me.Label52.Text = "Email Setup"
        '
        'CheckBox_EmailBeiBerichten
        '
        Me.CheckBox_EmailBeiBerichten.AutoSize = True
        Me.CheckBox_EmailBeiBerichten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_EmailBeiBerichten.Location = New System.Drawing.Point(22, 71)
        Me.CheckBox_EmailBeiBerichten.Name = "CheckBox_EmailBeiBerichten"
        Me.CheckBox_EmailBeiBerichten.Size = New System.Drawing.Size(359, 23)
        Me.CheckBox_EmailBeiBerichten.TabIndex = 120
        Me.CheckBox_EmailBeiBerichten.Text = "automatischer Emailversand beim Tagesabschluss"
        Me.CheckBox_EmailBeiBerichten.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label45.Location = New System.Drawing.Point(19, 245)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(133, 19)
        Me.Label45.TabIndex = 127
        Me.Label45.Text = "Empfänger Berichte:"
        '
        'txt_EmailEmpfaenger
        '
        Me.txt_EmailEmpfaenger.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.txt_EmailEmpfaenger.Location = New System.Drawing.Point(249, 242)
        Me.txt_EmailEmpfaenger.Name = "txt_EmailEmpfaenger"
        Me.txt_EmailEmpfaenger.Size = New System.Drawing.Size(395, 24)
        Me.txt_EmailEmpfaenger.TabIndex = 128
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label44.Location = New System.Drawing.Point(19, 271)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(155, 19)
        Me.Label44.TabIndex = 129
        Me.Label44.Text = "CC Empfänger Berichte:"
        '
        'txt_EmailCC
        '
        Me.txt_EmailCC.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.txt_EmailCC.Location = New System.Drawing.Point(249, 268)
        Me.txt_EmailCC.Name = "txt_EmailCC"
        Me.txt_EmailCC.Size = New System.Drawing.Size(395, 24)
        Me.txt_EmailCC.TabIndex = 130
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label43.Location = New System.Drawing.Point(19, 297)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(163, 19)
        Me.Label43.TabIndex = 132
        Me.Label43.Text = "BCC Empfänger Berichte:"
        '
        'txt_EmailBCC
        '
        Me.txt_EmailBCC.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.txt_EmailBCC.Location = New System.Drawing.Point(249, 294)
        Me.txt_EmailBCC.Name = "txt_EmailBCC"
        Me.txt_EmailBCC.Size = New System.Drawing.Size(395, 24)
        Me.txt_EmailBCC.TabIndex = 133
        '
        'CheckBox_CSV
        '
        Me.CheckBox_CSV.AutoSize = True
        Me.CheckBox_CSV.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_CSV.Location = New System.Drawing.Point(22, 98)
        Me.CheckBox_CSV.Name = "CheckBox_CSV"
        Me.CheckBox_CSV.Size = New System.Drawing.Size(270, 23)
        Me.CheckBox_CSV.TabIndex = 134
        Me.CheckBox_CSV.Text = "zusätzlich CSV-Tagesdaten mitschicken"
        Me.CheckBox_CSV.UseVisualStyleBackColor = True
        '
        'Btn_KontoSpeichern
        '
        Me.Btn_KontoSpeichern.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_KontoSpeichern.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_KontoSpeichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_KontoSpeichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Btn_KontoSpeichern.ForeColor = System.Drawing.Color.Black
        Me.Btn_KontoSpeichern.Image = My.Resources.Resources.zahnrad
        Me.Btn_KontoSpeichern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btn_KontoSpeichern.Location = New System.Drawing.Point(22, 332)
        Me.Btn_KontoSpeichern.Name = "Btn_KontoSpeichern"
        Me.Btn_KontoSpeichern.Size = New System.Drawing.Size(346, 29)
        Me.Btn_KontoSpeichern.TabIndex = 462
        Me.Btn_KontoSpeichern.Text = " Email Konfiguration speichern und testen"
        Me.Btn_KontoSpeichern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_KontoSpeichern.UseVisualStyleBackColor = False
        '
        'Label_EmailSendeStatus
        '
        Me.Label_EmailSendeStatus.AutoSize = True
        Me.Label_EmailSendeStatus.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_EmailSendeStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_EmailSendeStatus.Location = New System.Drawing.Point(394, 337)
        Me.Label_EmailSendeStatus.Name = "Label_EmailSendeStatus"
        Me.Label_EmailSendeStatus.Size = New System.Drawing.Size(192, 19)
        Me.Label_EmailSendeStatus.TabIndex = 464
        Me.Label_EmailSendeStatus.Text = "Statusmeldungen - Email Test"
        Me.Label_EmailSendeStatus.Visible = False
        '
        'CheckBox_EmailKontoAktivieren
        '
        Me.CheckBox_EmailKontoAktivieren.AutoSize = True
        Me.CheckBox_EmailKontoAktivieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_EmailKontoAktivieren.Location = New System.Drawing.Point(440, 30)
        Me.CheckBox_EmailKontoAktivieren.Name = "CheckBox_EmailKontoAktivieren"
        Me.CheckBox_EmailKontoAktivieren.Size = New System.Drawing.Size(198, 23)
        Me.CheckBox_EmailKontoAktivieren.TabIndex = 465
        Me.CheckBox_EmailKontoAktivieren.Text = "Email-Funktionen aktivieren"
        Me.CheckBox_EmailKontoAktivieren.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(45, 516)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(160, 28)
        Me.Label46.TabIndex = 466
        Me.Label46.Text = "SMS-Gateway"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.icon_mail_weisserhintergrund
        Me.PictureBox3.Location = New System.Drawing.Point(22, 21)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 467
        Me.PictureBox3.TabStop = False
        '
        'Button_SMSTest
        '
        Me.Button_SMSTest.BackColor = System.Drawing.Color.GreenYellow
        Me.Button_SMSTest.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button_SMSTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SMSTest.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SMSTest.ForeColor = System.Drawing.Color.Black
        Me.Button_SMSTest.Image = My.Resources.Resources.zahnrad
        Me.Button_SMSTest.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SMSTest.Location = New System.Drawing.Point(377, 666)
        Me.Button_SMSTest.Name = "Button_SMSTest"
        Me.Button_SMSTest.Size = New System.Drawing.Size(268, 29)
        Me.Button_SMSTest.TabIndex = 468
        Me.Button_SMSTest.Text = " API speichern und SMS testen"
        Me.Button_SMSTest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SMSTest.UseVisualStyleBackColor = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label66.Location = New System.Drawing.Point(18, 562)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(266, 19)
        Me.Label66.TabIndex = 470
        Me.Label66.Text = "API-Key (https://app.sms77.io/developer):"
        '
        'TextBox_SMSAPI
        '
        Me.TextBox_SMSAPI.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_SMSAPI.Location = New System.Drawing.Point(377, 559)
        Me.TextBox_SMSAPI.MaxLength = 500
        Me.TextBox_SMSAPI.Name = "TextBox_SMSAPI"
        Me.TextBox_SMSAPI.Size = New System.Drawing.Size(268, 24)
        Me.TextBox_SMSAPI.TabIndex = 471
        '
        'CheckBox_SMSPeriode
        '
        Me.CheckBox_SMSPeriode.AutoSize = True
        Me.CheckBox_SMSPeriode.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_SMSPeriode.Location = New System.Drawing.Point(22, 677)
        Me.CheckBox_SMSPeriode.Name = "CheckBox_SMSPeriode"
        Me.CheckBox_SMSPeriode.Size = New System.Drawing.Size(332, 23)
        Me.CheckBox_SMSPeriode.TabIndex = 472
        Me.CheckBox_SMSPeriode.Text = "Periodenssummen (Verlängerungsmeldung etc ...)"
        Me.CheckBox_SMSPeriode.UseVisualStyleBackColor = True
        Me.CheckBox_SMSPeriode.Visible = False
        '
        'LinkLabel_SMS
        '
        Me.LinkLabel_SMS.AutoSize = True
        Me.LinkLabel_SMS.Location = New System.Drawing.Point(374, 531)
        Me.LinkLabel_SMS.Name = "LinkLabel_SMS"
        Me.LinkLabel_SMS.Size = New System.Drawing.Size(111, 13)
        Me.LinkLabel_SMS.TabIndex = 474
        Me.LinkLabel_SMS.TabStop = True
        Me.LinkLabel_SMS.Text = "https://www.sms77.io"
        '
        'CheckBox_SMSTag
        '
        Me.CheckBox_SMSTag.AutoSize = True
        Me.CheckBox_SMSTag.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_SMSTag.Location = New System.Drawing.Point(22, 650)
        Me.CheckBox_SMSTag.Name = "CheckBox_SMSTag"
        Me.CheckBox_SMSTag.Size = New System.Drawing.Size(221, 23)
        Me.CheckBox_SMSTag.TabIndex = 475
        Me.CheckBox_SMSTag.Text = "Tagessummen per SMS senden"
        Me.CheckBox_SMSTag.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label65.Location = New System.Drawing.Point(18, 589)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(334, 19)
        Me.Label65.TabIndex = 476
        Me.Label65.Text = "Absenderkennung (max. 11 Zeichen oder 16 Ziffern):"
        '
        'TextBox_SMSAbsender
        '
        Me.TextBox_SMSAbsender.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_SMSAbsender.Location = New System.Drawing.Point(377, 586)
        Me.TextBox_SMSAbsender.MaxLength = 16
        Me.TextBox_SMSAbsender.Name = "TextBox_SMSAbsender"
        Me.TextBox_SMSAbsender.Size = New System.Drawing.Size(268, 24)
        Me.TextBox_SMSAbsender.TabIndex = 477
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label67.Location = New System.Drawing.Point(18, 616)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(265, 19)
        Me.Label67.TabIndex = 478
        Me.Label67.Text = "Standardempfänger (inkl. Ländervorwahl):"
        '
        'TextBox_SMSEmpfaenger
        '
        Me.TextBox_SMSEmpfaenger.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_SMSEmpfaenger.Location = New System.Drawing.Point(377, 613)
        Me.TextBox_SMSEmpfaenger.Name = "TextBox_SMSEmpfaenger"
        Me.TextBox_SMSEmpfaenger.Size = New System.Drawing.Size(268, 24)
        Me.TextBox_SMSEmpfaenger.TabIndex = 479
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = My.Resources.Resources.icon_mail_weisserhintergrund
        Me.PictureBox9.Location = New System.Drawing.Point(22, 522)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 480
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = My.Resources.Resources.SMS77IO
        Me.PictureBox10.Location = New System.Drawing.Point(512, 515)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(131, 29)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 481
        Me.PictureBox10.TabStop = False
        '
        'PictureBox_SMSAktiv
        '
        Me.PictureBox_SMSAktiv.Image = My.Resources.Resources.schloss16hoch
        Me.PictureBox_SMSAktiv.Location = New System.Drawing.Point(203, 509)
        Me.PictureBox_SMSAktiv.Name = "PictureBox_SMSAktiv"
        Me.PictureBox_SMSAktiv.Size = New System.Drawing.Size(12, 16)
        Me.PictureBox_SMSAktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_SMSAktiv.TabIndex = 482
        Me.PictureBox_SMSAktiv.TabStop = False
        '
        'Panel_Menue_EmailSetup
        '
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.TextBox_EmailAbsenderName)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label78)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.TextBox_EmailTextZusatz)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label77)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.TextBox_EmailBetreffZusatz)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label76)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label74)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label71)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.PictureBox_SMSAktiv)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.PictureBox10)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.PictureBox9)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.TextBox_SMSEmpfaenger)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label67)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.TextBox_SMSAbsender)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label65)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.CheckBox_SMSTag)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.LinkLabel_SMS)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.CheckBox_SMSPeriode)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.TextBox_SMSAPI)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label66)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Button_SMSTest)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.PictureBox3)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label46)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.CheckBox_EmailKontoAktivieren)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label_EmailSendeStatus)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Btn_KontoSpeichern)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.CheckBox_CSV)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.txt_EmailBCC)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label43)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.txt_EmailCC)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label44)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.txt_EmailEmpfaenger)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label45)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.CheckBox_EmailBeiBerichten)
        Me.Panel_Menue_EmailSetup.Controls.Add(Me.Label52)
        Me.Panel_Menue_EmailSetup.Location = New System.Drawing.Point(1342, 155)
        Me.Panel_Menue_EmailSetup.Name = "Panel_Menue_EmailSetup"
        Me.Panel_Menue_EmailSetup.Size = New System.Drawing.Size(755, 730)
        Me.Panel_Menue_EmailSetup.TabIndex = 74
        '
        'TextBox_EmailAbsenderName
        '
        Me.TextBox_EmailAbsenderName.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_EmailAbsenderName.Location = New System.Drawing.Point(249, 192)
        Me.TextBox_EmailAbsenderName.Name = "TextBox_EmailAbsenderName"
        Me.TextBox_EmailAbsenderName.Size = New System.Drawing.Size(395, 24)
        Me.TextBox_EmailAbsenderName.TabIndex = 492
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label78.Location = New System.Drawing.Point(19, 195)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(104, 19)
        Me.Label78.TabIndex = 491
        Me.Label78.Text = "Absendername:"
        '
        'TextBox_EmailTextZusatz
        '
        Me.TextBox_EmailTextZusatz.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_EmailTextZusatz.Location = New System.Drawing.Point(249, 165)
        Me.TextBox_EmailTextZusatz.Name = "TextBox_EmailTextZusatz"
        Me.TextBox_EmailTextZusatz.Size = New System.Drawing.Size(395, 24)
        Me.TextBox_EmailTextZusatz.TabIndex = 490
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label77.Location = New System.Drawing.Point(19, 168)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(76, 19)
        Me.Label77.TabIndex = 489
        Me.Label77.Text = "Textzusatz:"
        '
        'TextBox_EmailBetreffZusatz
        '
        Me.TextBox_EmailBetreffZusatz.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_EmailBetreffZusatz.Location = New System.Drawing.Point(249, 138)
        Me.TextBox_EmailBetreffZusatz.Name = "TextBox_EmailBetreffZusatz"
        Me.TextBox_EmailBetreffZusatz.Size = New System.Drawing.Size(395, 24)
        Me.TextBox_EmailBetreffZusatz.TabIndex = 488
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label76.Location = New System.Drawing.Point(19, 141)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(92, 19)
        Me.Label76.TabIndex = 487
        Me.Label76.Text = "Betreffzusatz:"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(256, 387)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(159, 28)
        Me.Label74.TabIndex = 486
        Me.Label74.Text = "NEU seit 2024"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(21, 419)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(615, 57)
        Me.Label71.TabIndex = 485
        Me.Label71.Text = resources.GetString("Label71.Text")
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frm_SystemSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(2067, 729)
        Me.Controls.Add(Me.Panel_Speedtest)
        Me.Controls.Add(Me.Panel_Menue_Oberflaeche)
        Me.Controls.Add(Me.Panel_Menue_Kundenanzeige)
        Me.Controls.Add(Me.Panel_Menue_EmailSetup)
        Me.Controls.Add(Me.Panel_Menue_Sonstiges)
        Me.Controls.Add(Me.Panel_Menue_Artikelgruppen)
        Me.Controls.Add(Me.Panel_Menue_Steuersaetze)
        Me.Controls.Add(Me.Panel_Menue_Beleg)
        Me.Controls.Add(Me.Button_MenueKundenanzeige)
        Me.Controls.Add(Me.Button_MenueSpeedtest)
        Me.Controls.Add(Me.Button_Menue_Artikelgruppen)
        Me.Controls.Add(Me.Button_Menue_Steuersatz)
        Me.Controls.Add(Me.Button_Menue_EmailSetup)
        Me.Controls.Add(Me.Button_Menue_Sonstiges)
        Me.Controls.Add(Me.Button_Menue_Beleg)
        Me.Controls.Add(Me.Button_Menue_Oberflaeche)
        Me.Controls.Add(Me.Button_Menue_Verlassen)
        Me.Controls.Add(Me.Button_Grundeinstellungen_System)
        Me.Controls.Add(Me.Panel_Grundeinstellungen_System)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_SystemSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Systemeinstellungen"
        Me.Panel_Grundeinstellungen_System.ResumeLayout(False)
        Me.Panel_Grundeinstellungen_System.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menue_Oberflaeche.ResumeLayout(False)
        Me.Panel_Menue_Oberflaeche.PerformLayout()
        CType(Me.PictureBox_FarbschemaRechts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_FarbschemaLinks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Gesperrtbild, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox_Eigen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_HG3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_HG2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_HG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menue_Beleg.ResumeLayout(False)
        Me.Panel_Menue_Beleg.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menue_Sonstiges.ResumeLayout(False)
        Me.Panel_Menue_Sonstiges.PerformLayout()
        CType(Me.TrackBar_Touchbeep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menue_Steuersaetze.ResumeLayout(False)
        Me.Panel_Menue_Steuersaetze.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menue_Artikelgruppen.ResumeLayout(False)
        Me.Panel_Menue_Artikelgruppen.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuArtikelgruppen.ResumeLayout(False)
        Me.Panel_Speedtest.ResumeLayout(False)
        Me.Panel_Speedtest.PerformLayout()
        Me.Panel_Netzwerkspeedtest.ResumeLayout(False)
        Me.Panel_Netzwerkspeedtest.PerformLayout()
        CType(Me.PictureBox_AlertRechts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_AlertLinks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menue_Kundenanzeige.ResumeLayout(False)
        Me.Panel_Menue_Kundenanzeige.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_SMSAktiv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menue_EmailSetup.ResumeLayout(False)
        Me.Panel_Menue_EmailSetup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
