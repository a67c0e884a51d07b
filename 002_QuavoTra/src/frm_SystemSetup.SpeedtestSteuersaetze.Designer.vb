Partial Class frm_SystemSetup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frm_SystemSetup))
        Me.Label_Batch.Size = New System.Drawing.Size(17, 19)
        Me.Label_Batch.TabIndex = 509
        Me.Label_Batch.Text = "0"
        Me.Label_Batch.Visible = False
        '
        'TextBox_SteuersatzPunkte
        '
        Me.TextBox_SteuersatzPunkte.BackColor = System.Drawing.Color.White
        Me.TextBox_SteuersatzPunkte.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_SteuersatzPunkte.Location = New System.Drawing.Point(259, 381)
        Me.TextBox_SteuersatzPunkte.MaxLength = 32000
        Me.TextBox_SteuersatzPunkte.Name = "TextBox_SteuersatzPunkte"
        Me.TextBox_SteuersatzPunkte.Size = New System.Drawing.Size(80, 24)
        Me.TextBox_SteuersatzPunkte.TabIndex = 508
        Me.TextBox_SteuersatzPunkte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_SteuersatzKarten
        '
        Me.TextBox_SteuersatzKarten.BackColor = System.Drawing.Color.White
        Me.TextBox_SteuersatzKarten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_SteuersatzKarten.Location = New System.Drawing.Point(259, 351)
        Me.TextBox_SteuersatzKarten.MaxLength = 32000
        Me.TextBox_SteuersatzKarten.Name = "TextBox_SteuersatzKarten"
        Me.TextBox_SteuersatzKarten.Size = New System.Drawing.Size(80, 24)
        Me.TextBox_SteuersatzKarten.TabIndex = 507
        Me.TextBox_SteuersatzKarten.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_BatchSteuerAendern
        '
        Me.Button_BatchSteuerAendern.BackColor = System.Drawing.Color.White
        Me.Button_BatchSteuerAendern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_BatchSteuerAendern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_BatchSteuerAendern.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.Button_BatchSteuerAendern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_BatchSteuerAendern.Location = New System.Drawing.Point(459, 486)
        Me.Button_BatchSteuerAendern.Name = "Button_BatchSteuerAendern"
        Me.Button_BatchSteuerAendern.Size = New System.Drawing.Size(183, 35)
        Me.Button_BatchSteuerAendern.TabIndex = 506
        Me.Button_BatchSteuerAendern.Text = " ändern"
        Me.Button_BatchSteuerAendern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_BatchSteuerAendern.UseVisualStyleBackColor = False
        '
        'TextBox_ZielSteuersatz
        '
        Me.TextBox_ZielSteuersatz.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_ZielSteuersatz.Location = New System.Drawing.Point(381, 497)
        Me.TextBox_ZielSteuersatz.MaxLength = 32000
        Me.TextBox_ZielSteuersatz.Name = "TextBox_ZielSteuersatz"
        Me.TextBox_ZielSteuersatz.Size = New System.Drawing.Size(68, 24)
        Me.TextBox_ZielSteuersatz.TabIndex = 505
        Me.TextBox_ZielSteuersatz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label64.Location = New System.Drawing.Point(379, 471)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(70, 19)
        Me.Label64.TabIndex = 504
        Me.Label64.Text = "ändern zu"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label63.Location = New System.Drawing.Point(18, 471)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(245, 19)
        Me.Label63.TabIndex = 503
        Me.Label63.Text = "Steuersatz 1-5 aller Artikel der Gruppe"
        '
        'ComboBox_Artikelgruppen
        '
        Me.ComboBox_Artikelgruppen.BackColor = System.Drawing.Color.White
        Me.ComboBox_Artikelgruppen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Artikelgruppen.FormattingEnabled = True
        Me.ComboBox_Artikelgruppen.Location = New System.Drawing.Point(22, 494)
        Me.ComboBox_Artikelgruppen.Name = "ComboBox_Artikelgruppen"
        Me.ComboBox_Artikelgruppen.Size = New System.Drawing.Size(346, 27)
        Me.ComboBox_Artikelgruppen.TabIndex = 502
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(17, 433)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(307, 28)
        Me.Label62.TabIndex = 501
        Me.Label62.Text = "Batch - Steuersatzänderung"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(22, 548)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(288, 28)
        Me.Label61.TabIndex = 500
        Me.Label61.Text = "Währung / Zweitwährung"
        '
        'CheckBox_fuenfrappenrundung
        '
        Me.CheckBox_fuenfrappenrundung.AutoSize = True
        Me.CheckBox_fuenfrappenrundung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_fuenfrappenrundung.Location = New System.Drawing.Point(18, 283)
        Me.CheckBox_fuenfrappenrundung.Name = "CheckBox_fuenfrappenrundung"
        Me.CheckBox_fuenfrappenrundung.Size = New System.Drawing.Size(269, 23)
        Me.CheckBox_fuenfrappenrundung.TabIndex = 499
        Me.CheckBox_fuenfrappenrundung.Text = "5-Rappen-Rundung / 5-Cent-Rundung"
        Me.CheckBox_fuenfrappenrundung.UseVisualStyleBackColor = True
        '
        'TextBox_Umrechnungsfaktor
        '
        Me.TextBox_Umrechnungsfaktor.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Umrechnungsfaktor.Location = New System.Drawing.Point(313, 653)
        Me.TextBox_Umrechnungsfaktor.MaxLength = 32000
        Me.TextBox_Umrechnungsfaktor.Name = "TextBox_Umrechnungsfaktor"
        Me.TextBox_Umrechnungsfaktor.Size = New System.Drawing.Size(80, 24)
        Me.TextBox_Umrechnungsfaktor.TabIndex = 492
        Me.TextBox_Umrechnungsfaktor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label47.Location = New System.Drawing.Point(23, 655)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(136, 19)
        Me.Label47.TabIndex = 491
        Me.Label47.Text = "Umrechnungsfaktor:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label57.Location = New System.Drawing.Point(18, 386)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(204, 19)
        Me.Label57.TabIndex = 496
        Me.Label57.Text = "Steuersatz für Punkteeinlösung:"
        '
        'TextBox_ZweitWaehrungskuerzel
        '
        Me.TextBox_ZweitWaehrungskuerzel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_ZweitWaehrungskuerzel.Location = New System.Drawing.Point(313, 623)
        Me.TextBox_ZweitWaehrungskuerzel.MaxLength = 10
        Me.TextBox_ZweitWaehrungskuerzel.Name = "TextBox_ZweitWaehrungskuerzel"
        Me.TextBox_ZweitWaehrungskuerzel.Size = New System.Drawing.Size(80, 24)
        Me.TextBox_ZweitWaehrungskuerzel.TabIndex = 490
        Me.TextBox_ZweitWaehrungskuerzel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label48.Location = New System.Drawing.Point(23, 624)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(202, 19)
        Me.Label48.TabIndex = 489
        Me.Label48.Text = "Währungskürzel Zweitwährung:"
        '
        'CheckBox_Zweitewaehrung
        '
        Me.CheckBox_Zweitewaehrung.AutoSize = True
        Me.CheckBox_Zweitewaehrung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Zweitewaehrung.Location = New System.Drawing.Point(27, 593)
        Me.CheckBox_Zweitewaehrung.Name = "CheckBox_Zweitewaehrung"
        Me.CheckBox_Zweitewaehrung.Size = New System.Drawing.Size(309, 23)
        Me.CheckBox_Zweitewaehrung.TabIndex = 488
        Me.CheckBox_Zweitewaehrung.Text = "Endsumme als zweite Währung auf Rechnung"
        Me.CheckBox_Zweitewaehrung.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label60.Location = New System.Drawing.Point(18, 353)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(204, 19)
        Me.Label60.TabIndex = 494
        Me.Label60.Text = "Steuersatz für Kartenaufladung:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label49.Location = New System.Drawing.Point(18, 321)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(111, 19)
        Me.Label49.TabIndex = 487
        Me.Label49.Text = "Währungskürzel:"
        '
        'ComboBox_Waehrung
        '
        Me.ComboBox_Waehrung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Waehrung.FormattingEnabled = True
        Me.ComboBox_Waehrung.Items.AddRange(New Object() {"EUR", "CHF"})
        Me.ComboBox_Waehrung.Location = New System.Drawing.Point(259, 318)
        Me.ComboBox_Waehrung.Name = "ComboBox_Waehrung"
        Me.ComboBox_Waehrung.Size = New System.Drawing.Size(80, 27)
        Me.ComboBox_Waehrung.TabIndex = 486
        '
        'CheckBox_nettoaufrechnung
        '
        Me.CheckBox_nettoaufrechnung.AutoSize = True
        Me.CheckBox_nettoaufrechnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_nettoaufrechnung.Location = New System.Drawing.Point(18, 257)
        Me.CheckBox_nettoaufrechnung.Name = "CheckBox_nettoaufrechnung"
        Me.CheckBox_nettoaufrechnung.Size = New System.Drawing.Size(272, 23)
        Me.CheckBox_nettoaufrechnung.TabIndex = 485
        Me.CheckBox_nettoaufrechnung.Text = "Einzelpreise auf der A4-Rechnung netto"
        Me.CheckBox_nettoaufrechnung.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label50.Location = New System.Drawing.Point(286, 180)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(271, 19)
        Me.Label50.TabIndex = 484
        Me.Label50.Text = "13%  oder 5% (Österreich)  / 3,7 (Schweiz)"
        '
        'TextBox_Steuer4
        '
        Me.TextBox_Steuer4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Steuer4.Location = New System.Drawing.Point(182, 177)
        Me.TextBox_Steuer4.MaxLength = 32000
        Me.TextBox_Steuer4.Name = "TextBox_Steuer4"
        Me.TextBox_Steuer4.Size = New System.Drawing.Size(68, 24)
        Me.TextBox_Steuer4.TabIndex = 483
        Me.TextBox_Steuer4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label51.Location = New System.Drawing.Point(18, 180)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(118, 19)
        Me.Label51.TabIndex = 482
        Me.Label51.Text = "Sondersteuersatz:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label53.Location = New System.Drawing.Point(286, 210)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(134, 19)
        Me.Label53.TabIndex = 481
        Me.Label53.Text = "0% (z.B. Gutscheine)"
        '
        'TextBox_Steuer3
        '
        Me.TextBox_Steuer3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Steuer3.Location = New System.Drawing.Point(182, 207)
        Me.TextBox_Steuer3.MaxLength = 32000
        Me.TextBox_Steuer3.Name = "TextBox_Steuer3"
        Me.TextBox_Steuer3.Size = New System.Drawing.Size(68, 24)
        Me.TextBox_Steuer3.TabIndex = 480
        Me.TextBox_Steuer3.Text = "0"
        Me.TextBox_Steuer3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label54.Location = New System.Drawing.Point(286, 124)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(358, 19)
        Me.Label54.TabIndex = 478
        Me.Label54.Text = "20% (Österreich) / 19% (Deutschland) / 7,70% (Schweiz)"
        '
        'TextBox_Steuer2
        '
        Me.TextBox_Steuer2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Steuer2.Location = New System.Drawing.Point(182, 117)
        Me.TextBox_Steuer2.MaxLength = 32000
        Me.TextBox_Steuer2.Name = "TextBox_Steuer2"
        Me.TextBox_Steuer2.Size = New System.Drawing.Size(68, 24)
        Me.TextBox_Steuer2.TabIndex = 477
        Me.TextBox_Steuer2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label55.Location = New System.Drawing.Point(18, 120)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(120, 19)
        Me.Label55.TabIndex = 476
        Me.Label55.Text = "Normalsteuersatz:"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label56.Location = New System.Drawing.Point(286, 152)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(342, 19)
        Me.Label56.TabIndex = 475
        Me.Label56.Text = "10% (Österreich) / 7% (Deutschland) / 2,5% (Schweiz)"
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Österreich", "Deutschland", "Schweiz"})
        Me.ComboBox1.Location = New System.Drawing.Point(18, 65)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(624, 27)
        Me.ComboBox1.TabIndex = 474
        Me.ComboBox1.Text = "Voreinstellung auswählen oder Steuersätze manuell eingeben"
        '
        'TextBox_Steuer1
        '
        Me.TextBox_Steuer1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Steuer1.Location = New System.Drawing.Point(182, 147)
        Me.TextBox_Steuer1.MaxLength = 32000
        Me.TextBox_Steuer1.Name = "TextBox_Steuer1"
        Me.TextBox_Steuer1.Size = New System.Drawing.Size(68, 24)
        Me.TextBox_Steuer1.TabIndex = 472
        Me.TextBox_Steuer1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label58.Location = New System.Drawing.Point(18, 151)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(147, 19)
        Me.Label58.TabIndex = 471
        Me.Label58.Text = "Ermäßigter Steuersatz:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label59.Location = New System.Drawing.Point(18, 208)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(136, 19)
        Me.Label59.TabIndex = 479
        Me.Label59.Text = "Steuerfreie Umsätze:"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = Global.QuavoTra.My.Resources.Resources.zahnrad
        Me.PictureBox7.Location = New System.Drawing.Point(22, 21)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 467
        Me.PictureBox7.TabStop = False
        '
        'label_steuersaetze
        '
        Me.label_steuersaetze.AutoSize = True
        Me.label_steuersaetze.BackColor = System.Drawing.Color.Transparent
        Me.label_steuersaetze.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_steuersaetze.Location = New System.Drawing.Point(45, 15)
        Me.label_steuersaetze.Name = "label_steuersaetze"
        Me.label_steuersaetze.Size = New System.Drawing.Size(135, 28)
        Me.label_steuersaetze.TabIndex = 67
        Me.label_steuersaetze.Text = "Steuersätze"
        '
        'Panel_Menue_Artikelgruppen
        '
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.Button_StandardFarbschema)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.CheckBox_AGInTouchAusblenden)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.Button_FarbeAGAendern)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.Panel_ArtikelgruppenFarbe)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.btn_hinzufügen)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.PictureBox8)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.Label89)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.ListView_Artikelgruppen)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.btn_neu)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.Label73)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.btn_loeschen)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.Label69)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.TextBox_Name)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.Label70)
        Me.Panel_Menue_Artikelgruppen.Controls.Add(Me.ComboBox_Bondrucker)
        Me.Panel_Menue_Artikelgruppen.Location = New System.Drawing.Point(1688, 404)
        Me.Panel_Menue_Artikelgruppen.Name = "Panel_Menue_Artikelgruppen"
        Me.Panel_Menue_Artikelgruppen.Size = New System.Drawing.Size(181, 714)
        Me.Panel_Menue_Artikelgruppen.TabIndex = 78
        '
        'Button_StandardFarbschema
        '
        Me.Button_StandardFarbschema.BackColor = System.Drawing.Color.White
        Me.Button_StandardFarbschema.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_StandardFarbschema.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_StandardFarbschema.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.Button_StandardFarbschema.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_StandardFarbschema.Location = New System.Drawing.Point(489, 26)
        Me.Button_StandardFarbschema.Name = "Button_StandardFarbschema"
        Me.Button_StandardFarbschema.Size = New System.Drawing.Size(203, 35)
        Me.Button_StandardFarbschema.TabIndex = 473
        Me.Button_StandardFarbschema.Text = " Standard Farbschema"
        Me.Button_StandardFarbschema.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_StandardFarbschema.UseVisualStyleBackColor = False
        '
        'CheckBox_AGInTouchAusblenden
        '
        Me.CheckBox_AGInTouchAusblenden.AutoSize = True
        Me.CheckBox_AGInTouchAusblenden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_AGInTouchAusblenden.Location = New System.Drawing.Point(594, 607)
        Me.CheckBox_AGInTouchAusblenden.Name = "CheckBox_AGInTouchAusblenden"
        Me.CheckBox_AGInTouchAusblenden.Size = New System.Drawing.Size(98, 23)
        Me.CheckBox_AGInTouchAusblenden.TabIndex = 470
        Me.CheckBox_AGInTouchAusblenden.Text = "ausblenden"
        Me.CheckBox_AGInTouchAusblenden.UseVisualStyleBackColor = True
        '
        'Button_FarbeAGAendern
        '
        Me.Button_FarbeAGAendern.BackColor = System.Drawing.Color.White
        Me.Button_FarbeAGAendern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_FarbeAGAendern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_FarbeAGAendern.Image = Global.QuavoTra.My.Resources.Resources.pencil
        Me.Button_FarbeAGAendern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_FarbeAGAendern.Location = New System.Drawing.Point(395, 605)
        Me.Button_FarbeAGAendern.Name = "Button_FarbeAGAendern"
        Me.Button_FarbeAGAendern.Size = New System.Drawing.Size(173, 28)
        Me.Button_FarbeAGAendern.TabIndex = 469
        Me.Button_FarbeAGAendern.Text = " Farbe ändern"
        Me.Button_FarbeAGAendern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_FarbeAGAendern.UseVisualStyleBackColor = False
        '
        'Panel_ArtikelgruppenFarbe
        '
        Me.Panel_ArtikelgruppenFarbe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_ArtikelgruppenFarbe.Location = New System.Drawing.Point(238, 605)
        Me.Panel_ArtikelgruppenFarbe.Name = "Panel_ArtikelgruppenFarbe"
        Me.Panel_ArtikelgruppenFarbe.Size = New System.Drawing.Size(151, 28)
        Me.Panel_ArtikelgruppenFarbe.TabIndex = 468
        '
        'btn_hinzufügen
        '
        Me.btn_hinzufügen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_hinzufügen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_hinzufügen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_hinzufügen.ForeColor = System.Drawing.Color.Black
        Me.btn_hinzufügen.Image = Global.QuavoTra.My.Resources.Resources.floppyicon16
        Me.btn_hinzufügen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_hinzufügen.Location = New System.Drawing.Point(238, 673)
        Me.btn_hinzufügen.Name = "btn_hinzufügen"
        Me.btn_hinzufügen.Size = New System.Drawing.Size(454, 35)
        Me.btn_hinzufügen.TabIndex = 6
        Me.btn_hinzufügen.Text = " Artikelgruppe speichern / aktualisieren"
        Me.btn_hinzufügen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_hinzufügen.UseVisualStyleBackColor = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = Global.QuavoTra.My.Resources.Resources.zahnrad
        Me.PictureBox8.Location = New System.Drawing.Point(22, 21)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 467
        Me.PictureBox8.TabStop = False
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(45, 15)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(174, 28)
        Me.Label89.TabIndex = 67
        Me.Label89.Text = "Artikelgruppen"
        '
        'ListView_Artikelgruppen
        '
        Me.ListView_Artikelgruppen.ContextMenuStrip = Me.ContextMenuArtikelgruppen
        Me.ListView_Artikelgruppen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_Artikelgruppen.FullRowSelect = True
        Me.ListView_Artikelgruppen.GridLines = True
        Me.ListView_Artikelgruppen.HideSelection = False
        Me.ListView_Artikelgruppen.Location = New System.Drawing.Point(22, 67)
        Me.ListView_Artikelgruppen.Name = "ListView_Artikelgruppen"
        Me.ListView_Artikelgruppen.Size = New System.Drawing.Size(670, 456)
        Me.ListView_Artikelgruppen.TabIndex = 99
        Me.ListView_Artikelgruppen.TabStop = False
        Me.ListView_Artikelgruppen.UseCompatibleStateImageBehavior = False
        Me.ListView_Artikelgruppen.View = System.Windows.Forms.View.Details
        '
        'ContextMenuArtikelgruppen
        '
        Me.ContextMenuArtikelgruppen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ContextMenuArtikelgruppen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripMenuItem17})
        Me.ContextMenuArtikelgruppen.Name = "ContextMenuStripLagerListen"
        Me.ContextMenuArtikelgruppen.Size = New System.Drawing.Size(238, 52)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(237, 24)
        Me.ToolStripMenuItem16.Text = "Ansicht drucken"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(237, 24)
        Me.ToolStripMenuItem17.Text = "Ansicht als CSV speichern"
        '
        'btn_neu
        '
        Me.btn_neu.BackColor = System.Drawing.Color.White
        Me.btn_neu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_neu.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_neu.Image = Global.QuavoTra.My.Resources.Resources.Button_neuefunktionen
        Me.btn_neu.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_neu.Location = New System.Drawing.Point(238, 529)
        Me.btn_neu.Name = "btn_neu"
        Me.btn_neu.Size = New System.Drawing.Size(232, 35)
        Me.btn_neu.TabIndex = 100
        Me.btn_neu.Text = " neue Artikelgruppe"
        Me.btn_neu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_neu.UseVisualStyleBackColor = False
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label73.Location = New System.Drawing.Point(18, 610)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(195, 19)
        Me.Label73.TabIndex = 50
        Me.Label73.Text = "Farbe für autom. Touchlayout:"
        '
        'btn_loeschen
        '
        Me.btn_loeschen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_loeschen.Enabled = False
        Me.btn_loeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_loeschen.ForeColor = System.Drawing.Color.White
        Me.btn_loeschen.Image = Global.QuavoTra.My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_loeschen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen.Location = New System.Drawing.Point(476, 529)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(216, 35)
        Me.btn_loeschen.TabIndex = 96
        Me.btn_loeschen.Text = " Artikelgruppe löschen"
        Me.btn_loeschen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_loeschen.UseVisualStyleBackColor = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label69.Location = New System.Drawing.Point(18, 579)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(181, 19)
        Me.Label69.TabIndex = 49
        Me.Label69.Text = "Artikelgruppenbezeichnung:"
        '
        'TextBox_Name
        '
        Me.TextBox_Name.BackColor = System.Drawing.Color.White
        Me.TextBox_Name.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Name.Location = New System.Drawing.Point(238, 576)
        Me.TextBox_Name.MaxLength = 25
        Me.TextBox_Name.Name = "TextBox_Name"
        Me.TextBox_Name.Size = New System.Drawing.Size(454, 24)
        Me.TextBox_Name.TabIndex = 1
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label70.Location = New System.Drawing.Point(18, 641)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(182, 19)
        Me.Label70.TabIndex = 0
        Me.Label70.Text = "Bondrucker für neue Artikel:"
        '
        'ComboBox_Bondrucker
        '
        Me.ComboBox_Bondrucker.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Bondrucker.FormattingEnabled = True
        Me.ComboBox_Bondrucker.Location = New System.Drawing.Point(238, 637)
        Me.ComboBox_Bondrucker.Name = "ComboBox_Bondrucker"
        Me.ComboBox_Bondrucker.Size = New System.Drawing.Size(454, 27)
        Me.ComboBox_Bondrucker.TabIndex = 4
        '
        'Panel_Speedtest
        '
        Me.Panel_Speedtest.Controls.Add(Me.Label_Batteriestatus)
        Me.Panel_Speedtest.Controls.Add(Me.Panel_Netzwerkspeedtest)
        Me.Panel_Speedtest.Controls.Add(Me.PictureBox11)
        Me.Panel_Speedtest.Controls.Add(Me.Label22)
        Me.Panel_Speedtest.Location = New System.Drawing.Point(990, 3)
        Me.Panel_Speedtest.Name = "Panel_Speedtest"
        Me.Panel_Speedtest.Size = New System.Drawing.Size(243, 373)
        Me.Panel_Speedtest.TabIndex = 81
        Me.Panel_Speedtest.Visible = False
        '
        'Label_Batteriestatus
        '
        Me.Label_Batteriestatus.AutoSize = True
        Me.Label_Batteriestatus.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Batteriestatus.ForeColor = System.Drawing.Color.Black
        Me.Label_Batteriestatus.Location = New System.Drawing.Point(482, 21)
        Me.Label_Batteriestatus.Name = "Label_Batteriestatus"
        Me.Label_Batteriestatus.Size = New System.Drawing.Size(170, 19)
        Me.Label_Batteriestatus.TabIndex = 474
        Me.Label_Batteriestatus.Text = "Energiestatus: Netzbetrieb"
        '
        'Panel_Netzwerkspeedtest
        '
        Me.Panel_Netzwerkspeedtest.BackColor = System.Drawing.Color.White
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label91)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label_Prozessor)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.PictureBox_AlertRechts)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.PictureBox_AlertLinks)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label_Alert)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label33)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label96)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.lbl_Messergebnis)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.lbl_MessergebnisMS)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Panel_Progressbar)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Panel_Messergebnis)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Button_Speedtest)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Panel18)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Panel16)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Panel15)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label141)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label140)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label139)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label137)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label136)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label135)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Panel10)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Panel7)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Label_SpeedtestTitel)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Panel3)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Panel2)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Panel19)
        Me.Panel_Netzwerkspeedtest.Controls.Add(Me.Panel20)
        Me.Panel_Netzwerkspeedtest.Location = New System.Drawing.Point(5, 60)
        Me.Panel_Netzwerkspeedtest.Name = "Panel_Netzwerkspeedtest"
        Me.Panel_Netzwerkspeedtest.Size = New System.Drawing.Size(702, 648)
        Me.Panel_Netzwerkspeedtest.TabIndex = 471
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.Black
        Me.Label91.Location = New System.Drawing.Point(16, 377)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(136, 19)
        Me.Label91.TabIndex = 475
        Me.Label91.Text = "Systemausstattung:"
        '
        'Label_Prozessor
        '
        Me.Label_Prozessor.AutoSize = True
        Me.Label_Prozessor.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Prozessor.ForeColor = System.Drawing.Color.Black
        Me.Label_Prozessor.Location = New System.Drawing.Point(16, 400)
        Me.Label_Prozessor.Name = "Label_Prozessor"
        Me.Label_Prozessor.Size = New System.Drawing.Size(87, 76)
        Me.Label_Prozessor.TabIndex = 474
        Me.Label_Prozessor.Text = "Bezeichnung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Kerne" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ram" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SSD"
        '
        'PictureBox_AlertRechts
        '
        Me.PictureBox_AlertRechts.Image = Global.QuavoTra.My.Resources.Resources.achtung
        Me.PictureBox_AlertRechts.Location = New System.Drawing.Point(616, 337)
        Me.PictureBox_AlertRechts.Name = "PictureBox_AlertRechts"
        Me.PictureBox_AlertRechts.Size = New System.Drawing.Size(31, 26)
        Me.PictureBox_AlertRechts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_AlertRechts.TabIndex = 473
        Me.PictureBox_AlertRechts.TabStop = False
        Me.PictureBox_AlertRechts.Visible = False
        '
        'PictureBox_AlertLinks
        '
        Me.PictureBox_AlertLinks.Image = Global.QuavoTra.My.Resources.Resources.achtung
        Me.PictureBox_AlertLinks.Location = New System.Drawing.Point(20, 337)
        Me.PictureBox_AlertLinks.Name = "PictureBox_AlertLinks"
        Me.PictureBox_AlertLinks.Size = New System.Drawing.Size(31, 26)
        Me.PictureBox_AlertLinks.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_AlertLinks.TabIndex = 472
        Me.PictureBox_AlertLinks.TabStop = False
        Me.PictureBox_AlertLinks.Visible = False
        '
        'Label_Alert
        '
        Me.Label_Alert.AutoSize = True
        Me.Label_Alert.BackColor = System.Drawing.Color.Transparent
        Me.Label_Alert.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Alert.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label_Alert.Location = New System.Drawing.Point(69, 336)
        Me.Label_Alert.Name = "Label_Alert"
        Me.Label_Alert.Size = New System.Drawing.Size(530, 28)
        Me.Label_Alert.TabIndex = 306
        Me.Label_Alert.Text = "Möglich Maßnahmen: Tischnummern reduzieren"
        Me.Label_Alert.Visible = False
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Gray
        Me.Label33.Location = New System.Drawing.Point(16, 508)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(683, 119)
        Me.Label33.TabIndex = 304
        Me.Label33.Text = resources.GetString("Label33.Text")
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label96.Location = New System.Drawing.Point(123, 148)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(66, 19)
        Me.Label96.TabIndex = 0
        Me.Label96.Text = "9.000 ms"
        '
        'lbl_Messergebnis
        '
        Me.lbl_Messergebnis.AutoSize = True
        Me.lbl_Messergebnis.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Messergebnis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Messergebnis.Location = New System.Drawing.Point(180, 302)
        Me.lbl_Messergebnis.Name = "lbl_Messergebnis"
        Me.lbl_Messergebnis.Size = New System.Drawing.Size(78, 19)
        Me.lbl_Messergebnis.TabIndex = 0
        Me.lbl_Messergebnis.Text = "Ihr System:"
        Me.lbl_Messergebnis.Visible = False
        '
        'lbl_MessergebnisMS
        '
        Me.lbl_MessergebnisMS.AutoSize = True
        Me.lbl_MessergebnisMS.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_MessergebnisMS.Location = New System.Drawing.Point(142, 302)
        Me.lbl_MessergebnisMS.Name = "lbl_MessergebnisMS"
        Me.lbl_MessergebnisMS.Size = New System.Drawing.Size(37, 19)
        Me.lbl_MessergebnisMS.TabIndex = 303
        Me.lbl_MessergebnisMS.Text = "? ms"
        Me.lbl_MessergebnisMS.Visible = False
        '
        'Panel_Progressbar
        '
        Me.Panel_Progressbar.Font = New System.Drawing.Font("Microsoft YaHei UI", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Progressbar.Location = New System.Drawing.Point(465, 146)
        Me.Panel_Progressbar.Name = "Panel_Progressbar"
        Me.Panel_Progressbar.Size = New System.Drawing.Size(182, 182)
        Me.Panel_Progressbar.TabIndex = 305
        Me.Panel_Progressbar.Visible = False
        '
        'Panel_Messergebnis
        '
        Me.Panel_Messergebnis.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel_Messergebnis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Messergebnis.Location = New System.Drawing.Point(20, 298)
        Me.Panel_Messergebnis.Name = "Panel_Messergebnis"
        Me.Panel_Messergebnis.Size = New System.Drawing.Size(401, 26)
        Me.Panel_Messergebnis.TabIndex = 294
        '
        'Button_Speedtest
        '
        Me.Button_Speedtest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Speedtest.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Speedtest.Image = Global.QuavoTra.My.Resources.Resources.charticon
        Me.Button_Speedtest.Location = New System.Drawing.Point(18, 56)
        Me.Button_Speedtest.Name = "Button_Speedtest"
        Me.Button_Speedtest.Size = New System.Drawing.Size(629, 35)
        Me.Button_Speedtest.TabIndex = 29
        Me.Button_Speedtest.Text = " Speedtest starten"
        Me.Button_Speedtest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Speedtest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Speedtest.UseVisualStyleBackColor = True
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.OrangeRed
        Me.Panel18.Controls.Add(Me.Label138)
        Me.Panel18.Controls.Add(Me.Label134)
        Me.Panel18.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel18.ForeColor = System.Drawing.Color.White
        Me.Panel18.Location = New System.Drawing.Point(20, 268)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(401, 26)
        Me.Panel18.TabIndex = 295
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.ForeColor = System.Drawing.Color.White
        Me.Label138.Location = New System.Drawing.Point(376, 4)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(22, 19)
        Me.Label138.TabIndex = 2
        Me.Label138.Text = "→"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.ForeColor = System.Drawing.Color.White
        Me.Label134.Location = New System.Drawing.Point(3, 4)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(318, 19)
        Me.Label134.TabIndex = 0
        Me.Label134.Text = "10 MBit oder WLAN / HDD / langsamer Prozessor"
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.Orange
        Me.Panel16.Controls.Add(Me.Label132)
        Me.Panel16.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel16.ForeColor = System.Drawing.Color.White
        Me.Panel16.Location = New System.Drawing.Point(20, 237)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(302, 26)
        Me.Panel16.TabIndex = 293
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.ForeColor = System.Drawing.Color.Black
        Me.Label132.Location = New System.Drawing.Point(3, 4)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(234, 19)
        Me.Label132.TabIndex = 0
        Me.Label132.Text = "100 MBit / HDD / Celeron Prozessor"
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.GreenYellow
        Me.Panel15.Controls.Add(Me.Label131)
        Me.Panel15.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel15.ForeColor = System.Drawing.Color.Black
        Me.Panel15.Location = New System.Drawing.Point(20, 206)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(220, 26)
        Me.Panel15.TabIndex = 292
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.Color.GreenYellow
        Me.Label131.ForeColor = System.Drawing.Color.Black
        Me.Label131.Location = New System.Drawing.Point(3, 4)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(130, 19)
        Me.Label131.TabIndex = 0
        Me.Label131.Text = "1 Gigabit / SSD / i3"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label141.Location = New System.Drawing.Point(342, 239)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(74, 19)
        Me.Label141.TabIndex = 302
        Me.Label141.Text = "30.000 ms"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label140.Location = New System.Drawing.Point(250, 210)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(74, 19)
        Me.Label140.TabIndex = 301
        Me.Label140.Text = "22.000 ms"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label139.Location = New System.Drawing.Point(188, 179)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(74, 19)
        Me.Label139.TabIndex = 300
        Me.Label139.Text = "15.000 ms"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label137.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label137.Location = New System.Drawing.Point(46, 121)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(68, 19)
        Me.Label137.TabIndex = 299
        Me.Label137.Text = "OPTIMAL"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label136.ForeColor = System.Drawing.Color.Red
        Me.Label136.Location = New System.Drawing.Point(303, 121)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(118, 19)
        Me.Label136.TabIndex = 298
        Me.Label136.Text = "PROBLEMATISCH"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label135.ForeColor = System.Drawing.Color.Black
        Me.Label135.Location = New System.Drawing.Point(219, 122)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(28, 19)
        Me.Label135.TabIndex = 297
        Me.Label135.Text = "OK"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.GreenYellow
        Me.Panel10.Controls.Add(Me.Label97)
        Me.Panel10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel10.ForeColor = System.Drawing.Color.Black
        Me.Panel10.Location = New System.Drawing.Point(20, 175)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(150, 26)
        Me.Panel10.TabIndex = 291
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.GreenYellow
        Me.Label97.ForeColor = System.Drawing.Color.Black
        Me.Label97.Location = New System.Drawing.Point(3, 4)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(146, 19)
        Me.Label97.TabIndex = 0
        Me.Label97.Text = "5 MultiGBit / NAS / i3"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.GreenYellow
        Me.Panel7.Controls.Add(Me.Label21)
        Me.Panel7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel7.ForeColor = System.Drawing.Color.Black
        Me.Panel7.Location = New System.Drawing.Point(20, 144)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(86, 26)
        Me.Panel7.TabIndex = 290
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.GreenYellow
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(4, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 19)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "SSD / i3"
        '
        'Label_SpeedtestTitel
        '
        Me.Label_SpeedtestTitel.AutoSize = True
        Me.Label_SpeedtestTitel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_SpeedtestTitel.ForeColor = System.Drawing.Color.Black
        Me.Label_SpeedtestTitel.Location = New System.Drawing.Point(14, 24)
        Me.Label_SpeedtestTitel.Name = "Label_SpeedtestTitel"
        Me.Label_SpeedtestTitel.Size = New System.Drawing.Size(403, 19)
        Me.Label_SpeedtestTitel.TabIndex = 15
        Me.Label_SpeedtestTitel.Text = "Ermitteln Sie hiermit die Leistungsfähigkeit Ihres Kassenrechners"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel3.Location = New System.Drawing.Point(173, 125)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 201)
        Me.Panel3.TabIndex = 296
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel2.Location = New System.Drawing.Point(291, 125)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1, 201)
        Me.Panel2.TabIndex = 297
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.Black
        Me.Panel19.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel19.Location = New System.Drawing.Point(173, 125)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(1, 201)
        Me.Panel19.TabIndex = 296
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.Black
        Me.Panel20.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel20.Location = New System.Drawing.Point(291, 125)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(1, 201)
        Me.Panel20.TabIndex = 297
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = Global.QuavoTra.My.Resources.Resources.charticon
        Me.PictureBox11.Location = New System.Drawing.Point(23, 21)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 470
        Me.PictureBox11.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(47, 15)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(117, 28)
        Me.Label22.TabIndex = 67
        Me.Label22.Text = "Speedtest"
        '
        'Panel_Menue_Kundenanzeige
        '
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label_Neustart)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Button_ResetVirtuelleAnzeige)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.PictureBox2)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Button_KundenanzeigeTestenSpeichern)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label82)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Button_KundenAnzeigeComportTest)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label81)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label83)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label42)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.ComboBox_hardware)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label68)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.textbox_KundenanzeigeZeile2)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.btn_aktualisieren)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label84)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.ComboBox_BondruckerKassenlade)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.textbox_KundenanzeigeZeile1)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.btn_test)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label85)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.ComboBox_com)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label86)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label72)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.ComboBox_KundenAnzeigeCom)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label75)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.CheckBox_KundenanzeigeAktiv)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.ComboBox_art)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.PictureBox14)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.CheckBox_KassenLadeaktiv)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.PictureBox12)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.PictureBox1)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label38)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.PictureBox13)
        Me.Panel_Menue_Kundenanzeige.Controls.Add(Me.Label40)
        Me.Panel_Menue_Kundenanzeige.Location = New System.Drawing.Point(1521, 17)
        Me.Panel_Menue_Kundenanzeige.Name = "Panel_Menue_Kundenanzeige"
        Me.Panel_Menue_Kundenanzeige.Size = New System.Drawing.Size(821, 683)
        Me.Panel_Menue_Kundenanzeige.TabIndex = 82
        '
        'Label_Neustart
        '
        Me.Label_Neustart.AutoSize = True
        Me.Label_Neustart.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Neustart.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label_Neustart.Location = New System.Drawing.Point(188, 287)
        Me.Label_Neustart.Name = "Label_Neustart"
        Me.Label_Neustart.Size = New System.Drawing.Size(341, 19)
        Me.Label_Neustart.TabIndex = 484
        Me.Label_Neustart.Text = "Änderungen erfordern einen automatischen Neustart!"
        Me.Label_Neustart.Visible = False
        '
        'Button_ResetVirtuelleAnzeige
        '
        Me.Button_ResetVirtuelleAnzeige.BackColor = System.Drawing.Color.White
        Me.Button_ResetVirtuelleAnzeige.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ResetVirtuelleAnzeige.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_ResetVirtuelleAnzeige.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.Button_ResetVirtuelleAnzeige.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_ResetVirtuelleAnzeige.Location = New System.Drawing.Point(522, 245)
        Me.Button_ResetVirtuelleAnzeige.Name = "Button_ResetVirtuelleAnzeige"
        Me.Button_ResetVirtuelleAnzeige.Size = New System.Drawing.Size(191, 35)
        Me.Button_ResetVirtuelleAnzeige.TabIndex = 483
        Me.Button_ResetVirtuelleAnzeige.Text = " reset Virtuelle Anzeige"
        Me.Button_ResetVirtuelleAnzeige.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_ResetVirtuelleAnzeige.UseVisualStyleBackColor = False
        Me.Button_ResetVirtuelleAnzeige.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.QuavoTra.My.Resources.Resources.glocke
        Me.PictureBox2.Location = New System.Drawing.Point(28, 597)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 482
        Me.PictureBox2.TabStop = False
        '
        'Button_KundenanzeigeTestenSpeichern
        '
        Me.Button_KundenanzeigeTestenSpeichern.BackColor = System.Drawing.Color.GreenYellow
        Me.Button_KundenanzeigeTestenSpeichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_KundenanzeigeTestenSpeichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_KundenanzeigeTestenSpeichern.Image = Global.QuavoTra.My.Resources.Resources.kundenanzeige1
        Me.Button_KundenanzeigeTestenSpeichern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_KundenanzeigeTestenSpeichern.Location = New System.Drawing.Point(188, 245)
        Me.Button_KundenanzeigeTestenSpeichern.Name = "Button_KundenanzeigeTestenSpeichern"
        Me.Button_KundenanzeigeTestenSpeichern.Size = New System.Drawing.Size(313, 35)
        Me.Button_KundenanzeigeTestenSpeichern.TabIndex = 481
        Me.Button_KundenanzeigeTestenSpeichern.Text = " testen und speichern"
        Me.Button_KundenanzeigeTestenSpeichern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_KundenanzeigeTestenSpeichern.UseVisualStyleBackColor = False
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(53, 590)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(159, 28)
        Me.Label82.TabIndex = 481
        Me.Label82.Text = "Küchenpieper"
        '
        'Button_KundenAnzeigeComportTest
        '
        Me.Button_KundenAnzeigeComportTest.BackColor = System.Drawing.Color.White
        Me.Button_KundenAnzeigeComportTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_KundenAnzeigeComportTest.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_KundenAnzeigeComportTest.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.Button_KundenAnzeigeComportTest.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_KundenAnzeigeComportTest.Location = New System.Drawing.Point(289, 145)
        Me.Button_KundenAnzeigeComportTest.Name = "Button_KundenAnzeigeComportTest"
        Me.Button_KundenAnzeigeComportTest.Size = New System.Drawing.Size(212, 27)
        Me.Button_KundenAnzeigeComportTest.TabIndex = 480
        Me.Button_KundenAnzeigeComportTest.Text = " COM-Ports Test"
        Me.Button_KundenAnzeigeComportTest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_KundenAnzeigeComportTest.UseVisualStyleBackColor = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label81.Location = New System.Drawing.Point(24, 441)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(61, 19)
        Me.Label81.TabIndex = 480
        Me.Label81.Text = "Drucker:"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label83.Location = New System.Drawing.Point(18, 116)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(54, 19)
        Me.Label83.TabIndex = 479
        Me.Label83.Text = "Modell:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label42.Location = New System.Drawing.Point(24, 667)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(509, 19)
        Me.Label42.TabIndex = 479
        Me.Label42.Text = "- Ob die Kassenlade geöffnet wird oder nicht, definieren Sie in den Zahlungsarten"
        '
        'ComboBox_hardware
        '
        Me.ComboBox_hardware.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_hardware.FormattingEnabled = True
        Me.ComboBox_hardware.Items.AddRange(New Object() {"EPSON mode 1", "EPSON mode 2", "Spezial", "AerPPC / AerPOS", "Virtuelle FlexX PRO Anzeige dunkel", "Virtuelle FlexX PRO Anzeige hell"})
        Me.ComboBox_hardware.Location = New System.Drawing.Point(188, 113)
        Me.ComboBox_hardware.Name = "ComboBox_hardware"
        Me.ComboBox_hardware.Size = New System.Drawing.Size(313, 27)
        Me.ComboBox_hardware.TabIndex = 478
        Me.ComboBox_hardware.Text = "EPSON mode 1"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label68.Location = New System.Drawing.Point(24, 642)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(541, 19)
        Me.Label68.TabIndex = 478
        Me.Label68.Text = "- Küchenpieper / Signalgeber wird beim Druckersetup pro Drucker aktiviert/deaktivi" & _
    "ert"
        '
        'textbox_KundenanzeigeZeile2
        '
        Me.textbox_KundenanzeigeZeile2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.textbox_KundenanzeigeZeile2.Location = New System.Drawing.Point(188, 208)
        Me.textbox_KundenanzeigeZeile2.MaxLength = 20
        Me.textbox_KundenanzeigeZeile2.Name = "textbox_KundenanzeigeZeile2"
        Me.textbox_KundenanzeigeZeile2.Size = New System.Drawing.Size(313, 24)
        Me.textbox_KundenanzeigeZeile2.TabIndex = 476
        '
        'btn_aktualisieren
        '
        Me.btn_aktualisieren.BackColor = System.Drawing.Color.White
    End Sub

End Class
