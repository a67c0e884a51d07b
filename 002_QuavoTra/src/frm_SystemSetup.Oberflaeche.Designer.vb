Partial Class frm_SystemSetup
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.CheckBox_automatischerWiedereinstieg)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.CheckBox_Kassenlade)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.CheckBox_VFD)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.Label15)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.Label12)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.Label11)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.Label10)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.Label9)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.ComboBox_TischOffset)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.Label20)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.Label1)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.ComboBox_Stationskennung)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.Label23)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.lbl_Datenordner)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.Label2)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.CheckBox_xmlexport)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.ComboBox_CSVTrennzeichen)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.btn_Datenordneraendern)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.Label6)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.Button1)
        Me.Panel_Grundeinstellungen_System.Controls.Add(Me.TextBox_MaxTische)
        '
        'Panel_Grundeinstellungen_System
        '
        Me.Panel_Grundeinstellungen_System.Location = New System.Drawing.Point(261, 3)
        Me.Panel_Grundeinstellungen_System.Name = "Panel_Grundeinstellungen_System"
        Me.Panel_Grundeinstellungen_System.Size = New System.Drawing.Size(295, 720)
        Me.Panel_Grundeinstellungen_System.TabIndex = 49
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(54, 346)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(186, 28)
        Me.Label79.TabIndex = 474
        Me.Label79.Text = "Tisch bearbeiten"
        '
        'CheckBox_NoTSEExport
        '
        Me.CheckBox_NoTSEExport.AutoSize = True
        Me.CheckBox_NoTSEExport.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_NoTSEExport.Location = New System.Drawing.Point(411, 443)
        Me.CheckBox_NoTSEExport.Name = "CheckBox_NoTSEExport"
        Me.CheckBox_NoTSEExport.Size = New System.Drawing.Size(284, 23)
        Me.CheckBox_NoTSEExport.TabIndex = 473
        Me.CheckBox_NoTSEExport.Text = "TSE-Daten bei Datensicherung mitsichern"
        Me.CheckBox_NoTSEExport.UseVisualStyleBackColor = True
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label93.Location = New System.Drawing.Point(19, 172)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(123, 19)
        Me.Label93.TabIndex = 472
        Me.Label93.Text = "Stationskennung:"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label92.Location = New System.Drawing.Point(19, 272)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(155, 19)
        Me.Label92.TabIndex = 471
        Me.Label92.Text = "Tische / Performance:"
        '
        'CheckBox_DatenPfadNichtAenderbar
        '
        Me.CheckBox_DatenPfadNichtAenderbar.AutoSize = True
        Me.CheckBox_DatenPfadNichtAenderbar.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_DatenPfadNichtAenderbar.Location = New System.Drawing.Point(23, 124)
        Me.CheckBox_DatenPfadNichtAenderbar.Name = "CheckBox_DatenPfadNichtAenderbar"
        Me.CheckBox_DatenPfadNichtAenderbar.Size = New System.Drawing.Size(458, 23)
        Me.CheckBox_DatenPfadNichtAenderbar.TabIndex = 470
        Me.CheckBox_DatenPfadNichtAenderbar.Text = "Datenpfad ist bei Nichterreichen des Netzwerkpfades nicht ändernbar"
        Me.CheckBox_DatenPfadNichtAenderbar.UseVisualStyleBackColor = True
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = Global.QuavoTra.My.Resources.Resources.foldericonleer
        Me.PictureBox6.Location = New System.Drawing.Point(22, 21)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(20, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 469
        Me.PictureBox6.TabStop = False
        '
        'CheckBox_Tischauswahl
        '
        Me.CheckBox_Tischauswahl.AutoSize = True
        Me.CheckBox_Tischauswahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Tischauswahl.Location = New System.Drawing.Point(22, 596)
        Me.CheckBox_Tischauswahl.Name = "CheckBox_Tischauswahl"
        Me.CheckBox_Tischauswahl.Size = New System.Drawing.Size(289, 23)
        Me.CheckBox_Tischauswahl.TabIndex = 100
        Me.CheckBox_Tischauswahl.Text = "Tischauswahl im Gastromodus erforderlich"
        Me.CheckBox_Tischauswahl.UseVisualStyleBackColor = True
        '
        'CheckBox_Handelsmodus
        '
        Me.CheckBox_Handelsmodus.AutoSize = True
        Me.CheckBox_Handelsmodus.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Handelsmodus.Location = New System.Drawing.Point(22, 536)
        Me.CheckBox_Handelsmodus.Name = "CheckBox_Handelsmodus"
        Me.CheckBox_Handelsmodus.Size = New System.Drawing.Size(182, 23)
        Me.CheckBox_Handelsmodus.TabIndex = 101
        Me.CheckBox_Handelsmodus.Text = "Handelsmodus aktivieren"
        Me.CheckBox_Handelsmodus.UseVisualStyleBackColor = True
        '
        'CheckBox_automatischerWiedereinstieg
        '
        Me.CheckBox_automatischerWiedereinstieg.AutoSize = True
        Me.CheckBox_automatischerWiedereinstieg.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_automatischerWiedereinstieg.Location = New System.Drawing.Point(22, 566)
        Me.CheckBox_automatischerWiedereinstieg.Name = "CheckBox_automatischerWiedereinstieg"
        Me.CheckBox_automatischerWiedereinstieg.Size = New System.Drawing.Size(308, 23)
        Me.CheckBox_automatischerWiedereinstieg.TabIndex = 100
        Me.CheckBox_automatischerWiedereinstieg.Text = "Automatischer Wiedereinstieg in die Buchung"
        Me.CheckBox_automatischerWiedereinstieg.UseVisualStyleBackColor = True
        '
        'CheckBox_Kassenlade
        '
        Me.CheckBox_Kassenlade.AutoSize = True
        Me.CheckBox_Kassenlade.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Kassenlade.Location = New System.Drawing.Point(411, 596)
        Me.CheckBox_Kassenlade.Name = "CheckBox_Kassenlade"
        Me.CheckBox_Kassenlade.Size = New System.Drawing.Size(148, 23)
        Me.CheckBox_Kassenlade.TabIndex = 92
        Me.CheckBox_Kassenlade.Text = "Kassenlade aktiviert"
        Me.CheckBox_Kassenlade.UseVisualStyleBackColor = True
        '
        'CheckBox_VFD
        '
        Me.CheckBox_VFD.AutoSize = True
        Me.CheckBox_VFD.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_VFD.Location = New System.Drawing.Point(411, 566)
        Me.CheckBox_VFD.Name = "CheckBox_VFD"
        Me.CheckBox_VFD.Size = New System.Drawing.Size(259, 23)
        Me.CheckBox_VFD.TabIndex = 91
        Me.CheckBox_VFD.Text = "2-zeilige VFD Kundenanzeige aktiviert"
        Me.CheckBox_VFD.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(19, 379)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(145, 19)
        Me.Label15.TabIndex = 88
        Me.Label15.Text = "Exporteinstellungen:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(19, 323)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(435, 19)
        Me.Label12.TabIndex = 86
        Me.Label12.Text = "Mind. 10 / Max. 2000. Je weniger desto performanter ist das System!"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(19, 219)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(277, 19)
        Me.Label11.TabIndex = 85
        Me.Label11.Text = "Muss auf jeder Station unterschiedlich sein!"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(19, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 19)
        Me.Label10.TabIndex = 84
        Me.Label10.Text = "Datenpfad:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(18, 501)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(215, 19)
        Me.Label9.TabIndex = 83
        Me.Label9.Text = "Handelsmodus / Gastromodus:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(47, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(222, 28)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Grundeinstellungen"
        '
        'Panel_Menue_Oberflaeche
        '
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.CheckBox_Windows11Buttons)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.CheckBox_KeineRahmenAufTouchTasten)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.FarbSchemapanel4)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.FarbSchemapanel6)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.FarbSchemapanel5)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.FarbSchemapanel3)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.FarbSchemapanel2)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.FarbSchemapanel1)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.TextBox_Farbschema)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.PictureBox_FarbschemaRechts)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.PictureBox_FarbschemaLinks)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label34)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label14)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.ComboBox_Touchlayout)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.PictureBox4)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label19)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.PictureBox_Gesperrtbild)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label32)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label31)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label30)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label29)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label28)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label_Bilddatei)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Panel1)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Panel_HGWeiss)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.PictureBox_Eigen)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.PictureBox_HG3)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.PictureBox_HG2)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.PictureBox_HG1)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label25)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label8)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label13)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.CheckBox_Funktionsebeneautomatischaktualisieren)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.btn_Hintergrundbildaendern)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.ComboBox_FontSize)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.TextBox_Hintergrundbild)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.btn_GesperrtbildAendern)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.TextBox_KassegesperrtBild)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.ComboBox_FlexXTastenEbene)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label27)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label26)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.TextBox_Minuten)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label16)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label17)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.CheckBoxSplittBereich)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.ComboBox_ebene)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.ComboBox_bereich)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.CheckBox_AufladenBereich)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.ComboBox_ebene1)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.ComboBox_bereich1)
        Me.Panel_Menue_Oberflaeche.Controls.Add(Me.Label_beschriftungUnterBilddatei)
        '
        'Panel_Menue_Oberflaeche
        '
        Me.Panel_Menue_Oberflaeche.Location = New System.Drawing.Point(1190, 12)
        Me.Panel_Menue_Oberflaeche.Name = "Panel_Menue_Oberflaeche"
        Me.Panel_Menue_Oberflaeche.Size = New System.Drawing.Size(902, 724)
        Me.Panel_Menue_Oberflaeche.TabIndex = 70
        Me.Panel_Menue_Oberflaeche.Visible = False
        '
        'CheckBox_Windows11Buttons
        '
        Me.CheckBox_Windows11Buttons.AutoSize = True
        Me.CheckBox_Windows11Buttons.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Windows11Buttons.Location = New System.Drawing.Point(23, 678)
        Me.CheckBox_Windows11Buttons.Name = "CheckBox_Windows11Buttons"
        Me.CheckBox_Windows11Buttons.Size = New System.Drawing.Size(423, 23)
        Me.CheckBox_Windows11Buttons.TabIndex = 483
        Me.CheckBox_Windows11Buttons.Text = "Keine Windows 11-Style Buttons im Gastro Hauptschirm zeigen "
        Me.CheckBox_Windows11Buttons.UseVisualStyleBackColor = True
        '
        'CheckBox_KeineRahmenAufTouchTasten
        '
        Me.CheckBox_KeineRahmenAufTouchTasten.AutoSize = True
        Me.CheckBox_KeineRahmenAufTouchTasten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_KeineRahmenAufTouchTasten.Location = New System.Drawing.Point(23, 649)
        Me.CheckBox_KeineRahmenAufTouchTasten.Name = "CheckBox_KeineRahmenAufTouchTasten"
        Me.CheckBox_KeineRahmenAufTouchTasten.Size = New System.Drawing.Size(244, 23)
        Me.CheckBox_KeineRahmenAufTouchTasten.TabIndex = 482
        Me.CheckBox_KeineRahmenAufTouchTasten.Text = "Rahmen bei Touchtasten entfernen"
        Me.CheckBox_KeineRahmenAufTouchTasten.UseVisualStyleBackColor = True
        '
        'FarbSchemapanel4
        '
        Me.FarbSchemapanel4.BackColor = System.Drawing.Color.DodgerBlue
        Me.FarbSchemapanel4.Location = New System.Drawing.Point(589, 578)
        Me.FarbSchemapanel4.Name = "FarbSchemapanel4"
        Me.FarbSchemapanel4.Size = New System.Drawing.Size(35, 24)
        Me.FarbSchemapanel4.TabIndex = 479
        '
        'FarbSchemapanel6
        '
        Me.FarbSchemapanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.FarbSchemapanel6.Location = New System.Drawing.Point(665, 578)
        Me.FarbSchemapanel6.Name = "FarbSchemapanel6"
        Me.FarbSchemapanel6.Size = New System.Drawing.Size(35, 24)
        Me.FarbSchemapanel6.TabIndex = 481
        '
        'FarbSchemapanel5
        '
        Me.FarbSchemapanel5.BackColor = System.Drawing.Color.Gold
        Me.FarbSchemapanel5.Location = New System.Drawing.Point(627, 578)
        Me.FarbSchemapanel5.Name = "FarbSchemapanel5"
        Me.FarbSchemapanel5.Size = New System.Drawing.Size(35, 24)
        Me.FarbSchemapanel5.TabIndex = 480
        '
        'FarbSchemapanel3
        '
        Me.FarbSchemapanel3.BackColor = System.Drawing.Color.Yellow
        Me.FarbSchemapanel3.Location = New System.Drawing.Point(551, 578)
        Me.FarbSchemapanel3.Name = "FarbSchemapanel3"
        Me.FarbSchemapanel3.Size = New System.Drawing.Size(35, 24)
        Me.FarbSchemapanel3.TabIndex = 478
        '
        'FarbSchemapanel2
        '
        Me.FarbSchemapanel2.BackColor = System.Drawing.Color.GreenYellow
        Me.FarbSchemapanel2.Location = New System.Drawing.Point(513, 578)
        Me.FarbSchemapanel2.Name = "FarbSchemapanel2"
        Me.FarbSchemapanel2.Size = New System.Drawing.Size(35, 24)
        Me.FarbSchemapanel2.TabIndex = 477
        '
        'FarbSchemapanel1
        '
        Me.FarbSchemapanel1.BackColor = System.Drawing.Color.OrangeRed
        Me.FarbSchemapanel1.Location = New System.Drawing.Point(475, 578)
        Me.FarbSchemapanel1.Name = "FarbSchemapanel1"
        Me.FarbSchemapanel1.Size = New System.Drawing.Size(35, 24)
        Me.FarbSchemapanel1.TabIndex = 476
        '
        'TextBox_Farbschema
        '
        Me.TextBox_Farbschema.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Farbschema.Location = New System.Drawing.Point(345, 578)
        Me.TextBox_Farbschema.MaxLength = 3
        Me.TextBox_Farbschema.Name = "TextBox_Farbschema"
        Me.TextBox_Farbschema.Size = New System.Drawing.Size(49, 24)
        Me.TextBox_Farbschema.TabIndex = 475
        Me.TextBox_Farbschema.Text = "-1"
        Me.TextBox_Farbschema.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox_FarbschemaRechts
        '
        Me.PictureBox_FarbschemaRechts.Image = Global.QuavoTra.My.Resources.Resources.Pfeil_rechts
        Me.PictureBox_FarbschemaRechts.Location = New System.Drawing.Point(400, 578)
        Me.PictureBox_FarbschemaRechts.Name = "PictureBox_FarbschemaRechts"
        Me.PictureBox_FarbschemaRechts.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_FarbschemaRechts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_FarbschemaRechts.TabIndex = 474
        Me.PictureBox_FarbschemaRechts.TabStop = False
        '
        'PictureBox_FarbschemaLinks
        '
        Me.PictureBox_FarbschemaLinks.Image = Global.QuavoTra.My.Resources.Resources.Pfeil_links
        Me.PictureBox_FarbschemaLinks.Location = New System.Drawing.Point(314, 578)
        Me.PictureBox_FarbschemaLinks.Name = "PictureBox_FarbschemaLinks"
        Me.PictureBox_FarbschemaLinks.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_FarbschemaLinks.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_FarbschemaLinks.TabIndex = 473
        Me.PictureBox_FarbschemaLinks.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label34.Location = New System.Drawing.Point(22, 581)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(248, 19)
        Me.Label34.TabIndex = 472
        Me.Label34.Text = "Standard Farbschema für Touchtasten:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label14.Location = New System.Drawing.Point(22, 550)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(200, 19)
        Me.Label14.TabIndex = 470
        Me.Label14.Text = "Touchlayout auf dieser Station:"
        '
        'ComboBox_Touchlayout
        '
        Me.ComboBox_Touchlayout.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Touchlayout.FormattingEnabled = True
        Me.ComboBox_Touchlayout.Items.AddRange(New Object() {"Touchlayout Set Standard", "Touchlayout Set Alternativ 1", "Touchlayout Set Alternativ 2"})
        Me.ComboBox_Touchlayout.Location = New System.Drawing.Point(314, 547)
        Me.ComboBox_Touchlayout.Name = "ComboBox_Touchlayout"
        Me.ComboBox_Touchlayout.Size = New System.Drawing.Size(386, 27)
        Me.ComboBox_Touchlayout.TabIndex = 469
        Me.ComboBox_Touchlayout.Text = "Touchlayout Set Standard"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = Global.QuavoTra.My.Resources.Resources.foto
        Me.PictureBox4.Location = New System.Drawing.Point(23, 21)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 18)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 468
        Me.PictureBox4.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Location = New System.Drawing.Point(558, 66)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(142, 19)
        Me.Label19.TabIndex = 87
        Me.Label19.Text = "Neustart erforderlich!"
        '
        'PictureBox_Gesperrtbild
        '
        Me.PictureBox_Gesperrtbild.Image = Global.QuavoTra.My.Resources.Resources.BFP_Background1
        Me.PictureBox_Gesperrtbild.Location = New System.Drawing.Point(560, 282)
        Me.PictureBox_Gesperrtbild.Name = "PictureBox_Gesperrtbild"
        Me.PictureBox_Gesperrtbild.Size = New System.Drawing.Size(140, 75)
        Me.PictureBox_Gesperrtbild.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Gesperrtbild.TabIndex = 82
        Me.PictureBox_Gesperrtbild.TabStop = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label32.Location = New System.Drawing.Point(556, 374)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(57, 19)
        Me.Label32.TabIndex = 81
        Me.Label32.Text = "Beispiel:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label31.Location = New System.Drawing.Point(391, 480)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(121, 19)
        Me.Label31.TabIndex = 80
        Me.Label31.Text = "im Anzeigebereich"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label30.Location = New System.Drawing.Point(391, 449)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(121, 19)
        Me.Label30.TabIndex = 79
        Me.Label30.Text = "im Anzeigebereich"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.OrangeRed
        Me.Label29.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(619, 374)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(81, 19)
        Me.Label29.TabIndex = 78
        Me.Label29.Text = "52 Minuten"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label28.Location = New System.Drawing.Point(18, 295)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(64, 19)
        Me.Label28.TabIndex = 76
        Me.Label28.Text = "Bilddatei:"
        '
        'Label_Bilddatei
        '
        Me.Label_Bilddatei.AutoSize = True
        Me.Label_Bilddatei.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Bilddatei.Location = New System.Drawing.Point(18, 205)
        Me.Label_Bilddatei.Name = "Label_Bilddatei"
        Me.Label_Bilddatei.Size = New System.Drawing.Size(64, 19)
        Me.Label_Bilddatei.TabIndex = 75
        Me.Label_Bilddatei.Text = "Bilddatei:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RadioButton_HGkein)
        Me.Panel1.Controls.Add(Me.RadioButton_HGEigen)
        Me.Panel1.Controls.Add(Me.RadioButton_HG3)
        Me.Panel1.Controls.Add(Me.RadioButton_HG2)
        Me.Panel1.Controls.Add(Me.RadioButton_HG1)
        Me.Panel1.Location = New System.Drawing.Point(23, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(677, 28)
        Me.Panel1.TabIndex = 74
        '
        'RadioButton_HGkein
        '
        Me.RadioButton_HGkein.AutoSize = True
        Me.RadioButton_HGkein.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_HGkein.Location = New System.Drawing.Point(583, 2)
        Me.RadioButton_HGkein.Name = "RadioButton_HGkein"
        Me.RadioButton_HGkein.Size = New System.Drawing.Size(64, 23)
        Me.RadioButton_HGkein.TabIndex = 4
        Me.RadioButton_HGkein.Text = "keiner"
        Me.RadioButton_HGkein.UseVisualStyleBackColor = True
        '
        'RadioButton_HGEigen
        '
        Me.RadioButton_HGEigen.AutoSize = True
        Me.RadioButton_HGEigen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_HGEigen.Location = New System.Drawing.Point(437, 3)
        Me.RadioButton_HGEigen.Name = "RadioButton_HGEigen"
        Me.RadioButton_HGEigen.Size = New System.Drawing.Size(99, 23)
        Me.RadioButton_HGEigen.TabIndex = 3
        Me.RadioButton_HGEigen.Text = "eigenes Bild"
        Me.RadioButton_HGEigen.UseVisualStyleBackColor = True
        '
        'RadioButton_HG3
        '
        Me.RadioButton_HG3.AutoSize = True
        Me.RadioButton_HG3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_HG3.Location = New System.Drawing.Point(291, 3)
        Me.RadioButton_HG3.Name = "RadioButton_HG3"
        Me.RadioButton_HG3.Size = New System.Drawing.Size(114, 23)
        Me.RadioButton_HG3.TabIndex = 2
        Me.RadioButton_HG3.Text = "Hintergrund 3"
        Me.RadioButton_HG3.UseVisualStyleBackColor = True
        '
        'RadioButton_HG2
        '
        Me.RadioButton_HG2.AutoSize = True
        Me.RadioButton_HG2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_HG2.Location = New System.Drawing.Point(145, 2)
        Me.RadioButton_HG2.Name = "RadioButton_HG2"
        Me.RadioButton_HG2.Size = New System.Drawing.Size(114, 23)
        Me.RadioButton_HG2.TabIndex = 1
        Me.RadioButton_HG2.Text = "Hintergrund 2"
        Me.RadioButton_HG2.UseVisualStyleBackColor = True
        '
        'RadioButton_HG1
        '
        Me.RadioButton_HG1.AutoSize = True
        Me.RadioButton_HG1.Checked = True
        Me.RadioButton_HG1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_HG1.Location = New System.Drawing.Point(3, 3)
        Me.RadioButton_HG1.Name = "RadioButton_HG1"
        Me.RadioButton_HG1.Size = New System.Drawing.Size(114, 23)
        Me.RadioButton_HG1.TabIndex = 0
        Me.RadioButton_HG1.TabStop = True
        Me.RadioButton_HG1.Text = "Hintergrund 1"
        Me.RadioButton_HG1.UseVisualStyleBackColor = True
        '
        'Panel_HGWeiss
        '
        Me.Panel_HGWeiss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_HGWeiss.Location = New System.Drawing.Point(606, 121)
        Me.Panel_HGWeiss.Name = "Panel_HGWeiss"
        Me.Panel_HGWeiss.Size = New System.Drawing.Size(94, 75)
        Me.Panel_HGWeiss.TabIndex = 73
        '
        'PictureBox_Eigen
        '
        Me.PictureBox_Eigen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Eigen.Image = Global.QuavoTra.My.Resources.Resources.foto
        Me.PictureBox_Eigen.Location = New System.Drawing.Point(460, 121)
        Me.PictureBox_Eigen.Name = "PictureBox_Eigen"
        Me.PictureBox_Eigen.Size = New System.Drawing.Size(140, 75)
        Me.PictureBox_Eigen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Eigen.TabIndex = 72
        Me.PictureBox_Eigen.TabStop = False
        '
        'PictureBox_HG3
        '
        Me.PictureBox_HG3.Image = Global.QuavoTra.My.Resources.Resources.BFP_Background3
        Me.PictureBox_HG3.Location = New System.Drawing.Point(314, 121)
        Me.PictureBox_HG3.Name = "PictureBox_HG3"
        Me.PictureBox_HG3.Size = New System.Drawing.Size(140, 75)
        Me.PictureBox_HG3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_HG3.TabIndex = 71
        Me.PictureBox_HG3.TabStop = False
        '
        'PictureBox_HG2
        '
        Me.PictureBox_HG2.Image = Global.QuavoTra.My.Resources.Resources.BFP_Background2
        Me.PictureBox_HG2.Location = New System.Drawing.Point(168, 121)
        Me.PictureBox_HG2.Name = "PictureBox_HG2"
        Me.PictureBox_HG2.Size = New System.Drawing.Size(140, 75)
        Me.PictureBox_HG2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_HG2.TabIndex = 70
        Me.PictureBox_HG2.TabStop = False
        '
        'PictureBox_HG1
        '
        Me.PictureBox_HG1.Image = Global.QuavoTra.My.Resources.Resources.BFP_Background1
        Me.PictureBox_HG1.Location = New System.Drawing.Point(22, 121)
        Me.PictureBox_HG1.Name = "PictureBox_HG1"
        Me.PictureBox_HG1.Size = New System.Drawing.Size(140, 75)
        Me.PictureBox_HG1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_HG1.TabIndex = 69
        Me.PictureBox_HG1.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(18, 70)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(95, 19)
        Me.Label25.TabIndex = 68
        Me.Label25.Text = "Hintergrund:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(49, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 28)
        Me.Label8.TabIndex = 67
        Me.Label8.Text = "Oberfläche"
        '
        'btn_Hintergrundbildaendern
        '
        Me.btn_Hintergrundbildaendern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Hintergrundbildaendern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Hintergrundbildaendern.Image = Global.QuavoTra.My.Resources.Resources.foto
        Me.btn_Hintergrundbildaendern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Hintergrundbildaendern.Location = New System.Drawing.Point(560, 202)
        Me.btn_Hintergrundbildaendern.Name = "btn_Hintergrundbildaendern"
        Me.btn_Hintergrundbildaendern.Size = New System.Drawing.Size(140, 35)
        Me.btn_Hintergrundbildaendern.TabIndex = 39
        Me.btn_Hintergrundbildaendern.Text = " Bild suchen ..."
        Me.btn_Hintergrundbildaendern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Hintergrundbildaendern.UseVisualStyleBackColor = True
        '
        'btn_GesperrtbildAendern
        '
        Me.btn_GesperrtbildAendern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_GesperrtbildAendern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_GesperrtbildAendern.Image = Global.QuavoTra.My.Resources.Resources.foto
        Me.btn_GesperrtbildAendern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_GesperrtbildAendern.Location = New System.Drawing.Point(406, 322)
        Me.btn_GesperrtbildAendern.Name = "btn_GesperrtbildAendern"
        Me.btn_GesperrtbildAendern.Size = New System.Drawing.Size(140, 35)
        Me.btn_GesperrtbildAendern.TabIndex = 56
        Me.btn_GesperrtbildAendern.Text = " Bild suchen ..."
        Me.btn_GesperrtbildAendern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_GesperrtbildAendern.UseVisualStyleBackColor = True
        '
        'Label_beschriftungUnterBilddatei
        '
        Me.Label_beschriftungUnterBilddatei.AutoSize = True
        Me.Label_beschriftungUnterBilddatei.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_beschriftungUnterBilddatei.ForeColor = System.Drawing.Color.Gray
        Me.Label_beschriftungUnterBilddatei.Location = New System.Drawing.Point(103, 230)
        Me.Label_beschriftungUnterBilddatei.Name = "Label_beschriftungUnterBilddatei"
        Me.Label_beschriftungUnterBilddatei.Size = New System.Drawing.Size(451, 19)
        Me.Label_beschriftungUnterBilddatei.TabIndex = 86
        Me.Label_beschriftungUnterBilddatei.Text = "Bild lokal speichern, max. Größe der Bildschirmauflösung (Performance)!"
        '
        'Panel_Menue_Beleg
        '
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_XPLOREKeineAusgabenummern)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_GutscheinAusblenden)
        Me.Panel_Menue_Beleg.Controls.Add(Me.PictureBox5)
        Me.Panel_Menue_Beleg.Controls.Add(Me.Label39)
        Me.Panel_Menue_Beleg.Controls.Add(Me.Label37)
        Me.Panel_Menue_Beleg.Controls.Add(Me.Label36)
        Me.Panel_Menue_Beleg.Controls.Add(Me.Label35)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_Zaehlfunktion)
        Me.Panel_Menue_Beleg.Controls.Add(Me.TextBox_MehrWenigerMultiplikator)
        Me.Panel_Menue_Beleg.Controls.Add(Me.Label3)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_modifikationen)
        Me.Panel_Menue_Beleg.Controls.Add(Me.Label5)
        Me.Panel_Menue_Beleg.Controls.Add(Me.Label4)
        Me.Panel_Menue_Beleg.Controls.Add(Me.ComboBox_KassenNrPrefixAusgabe)
        Me.Panel_Menue_Beleg.Controls.Add(Me.ComboBox_ModifikatorenPraefix)
        Me.Panel_Menue_Beleg.Controls.Add(Me.Button2)
        Me.Panel_Menue_Beleg.Controls.Add(Me.Label18)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_ZeigeGesamtPreis)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_Ausgabenummer)
        Me.Panel_Menue_Beleg.Controls.Add(Me.TextBox_AusgabenummerPrefix)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_ArtikelKumuliert)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_AlleReduziertenProzenteZeigen)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_Kundenfreifeld)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_InfoArtikelAddieren)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_AlleReduziertenPreiseZeigen)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_Stornogrund)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_NullmengenAusblenden)
        Me.Panel_Menue_Beleg.Controls.Add(Me.checkbox_TelefonAufA4)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_Gutscheininfo)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_KeineNegativMengen)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_minuspositionen)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_NullpreisArtikel)
        Me.Panel_Menue_Beleg.Controls.Add(Me.CheckBox_NullPreisInfoartikel)
        '
        'Panel_Menue_Beleg
        '
        Me.Panel_Menue_Beleg.Location = New System.Drawing.Point(1890, 16)
        Me.Panel_Menue_Beleg.Name = "Panel_Menue_Beleg"
        Me.Panel_Menue_Beleg.Size = New System.Drawing.Size(703, 734)
        Me.Panel_Menue_Beleg.TabIndex = 71
        Me.Panel_Menue_Beleg.Visible = False
        '
        'CheckBox_XPLOREKeineAusgabenummern
        '
        Me.CheckBox_XPLOREKeineAusgabenummern.AutoSize = True
        Me.CheckBox_XPLOREKeineAusgabenummern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_XPLOREKeineAusgabenummern.Location = New System.Drawing.Point(238, 573)
        Me.CheckBox_XPLOREKeineAusgabenummern.Name = "CheckBox_XPLOREKeineAusgabenummern"
        Me.CheckBox_XPLOREKeineAusgabenummern.Size = New System.Drawing.Size(322, 23)
        Me.CheckBox_XPLOREKeineAusgabenummern.TabIndex = 471
        Me.CheckBox_XPLOREKeineAusgabenummern.Text = "Keine Ausgabenummern bei XPLORE Handhelds"
        Me.CheckBox_XPLOREKeineAusgabenummern.UseVisualStyleBackColor = True
        '
        'CheckBox_GutscheinAusblenden
        '
        Me.CheckBox_GutscheinAusblenden.AutoSize = True
        Me.CheckBox_GutscheinAusblenden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_GutscheinAusblenden.Location = New System.Drawing.Point(23, 292)
        Me.CheckBox_GutscheinAusblenden.Name = "CheckBox_GutscheinAusblenden"
        Me.CheckBox_GutscheinAusblenden.Size = New System.Drawing.Size(270, 23)
        Me.CheckBox_GutscheinAusblenden.TabIndex = 470
        Me.CheckBox_GutscheinAusblenden.Text = "#GUTSCHEIN# auf Belegen ausblenden"
        Me.CheckBox_GutscheinAusblenden.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = Global.QuavoTra.My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.PictureBox5.Location = New System.Drawing.Point(23, 21)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 469
        Me.PictureBox5.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(19, 338)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(166, 19)
        Me.Label39.TabIndex = 91
        Me.Label39.Text = "Rechnungs-Adresskopf:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(19, 412)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(183, 19)
        Me.Label37.TabIndex = 90
        Me.Label37.Text = "Rabatte und Rücknahmen:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(19, 511)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(135, 19)
        Me.Label36.TabIndex = 89
        Me.Label36.Text = "Ausgabenummern:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(19, 589)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(109, 19)
        Me.Label35.TabIndex = 88
        Me.Label35.Text = "Modifikatoren:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(45, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(219, 28)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Beleg und Bonieren"
        '
        'Panel_Menue_Sonstiges
        '
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.Label_Touchbeep)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.TrackBar_Touchbeep)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_Touchbeep)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_KeinBelegUnter30)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.PictureBox16)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.Label90)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_PDASyncNetzwerkwarnung)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.PictureBox15)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.Label88)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_KeineTischSperre)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.Label41)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_BarcodeWarnung)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.Label7)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_Systemzeitpruefung)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_PunkteStandGanzzahl)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_OffeneTischeAmTagesabschluss)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_pdf)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_NachPersonenanzahlFragen)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.Label24)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_Druckspooler)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.btn_Datenbankwartung)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.checkbox_strichliert)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.CheckBox_NachInfodruckAussteigen)
        Me.Panel_Menue_Sonstiges.Controls.Add(Me.checkbox_NoMausModus)
        '
        'Panel_Menue_Sonstiges
        '
        Me.Panel_Menue_Sonstiges.Location = New System.Drawing.Point(597, 26)
        Me.Panel_Menue_Sonstiges.Name = "Panel_Menue_Sonstiges"
        Me.Panel_Menue_Sonstiges.Size = New System.Drawing.Size(304, 424)
        Me.Panel_Menue_Sonstiges.TabIndex = 72
        Me.Panel_Menue_Sonstiges.Visible = False
        '
        'Label_Touchbeep
        '
        Me.Label_Touchbeep.AutoSize = True
        Me.Label_Touchbeep.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Touchbeep.ForeColor = System.Drawing.Color.Gray
        Me.Label_Touchbeep.Location = New System.Drawing.Point(401, 382)
        Me.Label_Touchbeep.Name = "Label_Touchbeep"
        Me.Label_Touchbeep.Size = New System.Drawing.Size(138, 19)
        Me.Label_Touchbeep.TabIndex = 482
        Me.Label_Touchbeep.Text = "Tonhöhe Touchbeep:"
        '
        'TrackBar_Touchbeep
        '
        Me.TrackBar_Touchbeep.Location = New System.Drawing.Point(545, 383)
        Me.TrackBar_Touchbeep.Maximum = 3000
        Me.TrackBar_Touchbeep.Minimum = 200
        Me.TrackBar_Touchbeep.Name = "TrackBar_Touchbeep"
        Me.TrackBar_Touchbeep.Size = New System.Drawing.Size(185, 45)
        Me.TrackBar_Touchbeep.TabIndex = 481
        Me.TrackBar_Touchbeep.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar_Touchbeep.Value = 1000
        Me.TrackBar_Touchbeep.Visible = False
        '
        'CheckBox_Touchbeep
        '
        Me.CheckBox_Touchbeep.AutoSize = True
        Me.CheckBox_Touchbeep.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Touchbeep.Location = New System.Drawing.Point(23, 381)
        Me.CheckBox_Touchbeep.Name = "CheckBox_Touchbeep"
        Me.CheckBox_Touchbeep.Size = New System.Drawing.Size(348, 23)
        Me.CheckBox_Touchbeep.TabIndex = 479
        Me.CheckBox_Touchbeep.Text = "Touchbeep für Touchscreens ohne Sound aktivieren"
        Me.CheckBox_Touchbeep.UseVisualStyleBackColor = True
        '
        'CheckBox_KeinBelegUnter30
        '
        Me.CheckBox_KeinBelegUnter30.AutoSize = True
        Me.CheckBox_KeinBelegUnter30.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_KeinBelegUnter30.Location = New System.Drawing.Point(23, 352)
        Me.CheckBox_KeinBelegUnter30.Name = "CheckBox_KeinBelegUnter30"
        Me.CheckBox_KeinBelegUnter30.Size = New System.Drawing.Size(464, 23)
        Me.CheckBox_KeinBelegUnter30.TabIndex = 478
        Me.CheckBox_KeinBelegUnter30.Text = "Kein Belegdruck bei Belegen unter 35 Euro bei ""Abschluss ohne Druck"""
        Me.CheckBox_KeinBelegUnter30.UseVisualStyleBackColor = True
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = Global.QuavoTra.My.Resources.Resources.achtung
        Me.PictureBox16.Location = New System.Drawing.Point(425, 486)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox16.TabIndex = 477
        Me.PictureBox16.TabStop = False
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.Gray
        Me.Label90.Location = New System.Drawing.Point(41, 514)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(616, 19)
        Me.Label90.TabIndex = 476
        Me.Label90.Text = "Nur nach Anweisung vom Support unterdrücken. Datenverlust und Performanceeinbußen " &
    "möglich"
        '
        'CheckBox_PDASyncNetzwerkwarnung
        '
        Me.CheckBox_PDASyncNetzwerkwarnung.AutoSize = True
        Me.CheckBox_PDASyncNetzwerkwarnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_PDASyncNetzwerkwarnung.Location = New System.Drawing.Point(23, 490)
        Me.CheckBox_PDASyncNetzwerkwarnung.Name = "CheckBox_PDASyncNetzwerkwarnung"
        Me.CheckBox_PDASyncNetzwerkwarnung.Size = New System.Drawing.Size(394, 23)
        Me.CheckBox_PDASyncNetzwerkwarnung.TabIndex = 475
        Me.CheckBox_PDASyncNetzwerkwarnung.Text = "Warnung bei PDA-Sync auf Netzwerkrechner unterdrücken"
        Me.CheckBox_PDASyncNetzwerkwarnung.UseVisualStyleBackColor = True
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = Global.QuavoTra.My.Resources.Resources.achtung
        Me.PictureBox15.Location = New System.Drawing.Point(314, 420)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox15.TabIndex = 474
        Me.PictureBox15.TabStop = False
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Gray
        Me.Label88.Location = New System.Drawing.Point(41, 449)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(487, 19)
        Me.Label88.TabIndex = 94
        Me.Label88.Text = "Nur bei Einplatzinstallationen und nach Anweisung vom Support deaktivieren!"
        '
        'CheckBox_KeineTischSperre
        '
        Me.CheckBox_KeineTischSperre.AutoSize = True
        Me.CheckBox_KeineTischSperre.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_KeineTischSperre.Location = New System.Drawing.Point(23, 425)
        Me.CheckBox_KeineTischSperre.Name = "CheckBox_KeineTischSperre"
        Me.CheckBox_KeineTischSperre.Size = New System.Drawing.Size(286, 23)
        Me.CheckBox_KeineTischSperre.TabIndex = 93
        Me.CheckBox_KeineTischSperre.Text = "Sicherheits-Tischsperre außer Kraft setzen"
        Me.CheckBox_KeineTischSperre.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(18, 588)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(258, 28)
        Me.Label41.TabIndex = 92
        Me.Label41.Text = "Datenbank optimieren:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 28)
        Me.Label7.TabIndex = 67
        Me.Label7.Text = "Sonstiges"
        '
        'btn_Datenbankwartung
        '
        Me.btn_Datenbankwartung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Datenbankwartung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Datenbankwartung.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.btn_Datenbankwartung.Location = New System.Drawing.Point(23, 655)
        Me.btn_Datenbankwartung.Name = "btn_Datenbankwartung"
        Me.btn_Datenbankwartung.Size = New System.Drawing.Size(682, 35)
        Me.btn_Datenbankwartung.TabIndex = 29
        Me.btn_Datenbankwartung.Text = " Datenbanken jetzt komprimieren und reparieren"
        Me.btn_Datenbankwartung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Datenbankwartung.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Datenbankwartung.UseVisualStyleBackColor = True
        '
        'Button_Menue_Sonstiges
        '
        Me.Button_Menue_Sonstiges.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Menue_Sonstiges.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Menue_Sonstiges.Image = Global.QuavoTra.My.Resources.Resources.zahnrad
        Me.Button_Menue_Sonstiges.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Menue_Sonstiges.Location = New System.Drawing.Point(12, 241)
        Me.Button_Menue_Sonstiges.Name = "Button_Menue_Sonstiges"
        Me.Button_Menue_Sonstiges.Size = New System.Drawing.Size(238, 50)
        Me.Button_Menue_Sonstiges.TabIndex = 73
        Me.Button_Menue_Sonstiges.Text = " Sonstiges"
        Me.Button_Menue_Sonstiges.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Menue_Sonstiges.UseVisualStyleBackColor = True
        '
        'Panel_Menue_Steuersaetze
        '
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label_Steuerpruefung)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Button_SteuerPruefen)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label87)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label_Batch)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.TextBox_SteuersatzPunkte)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.TextBox_SteuersatzKarten)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Button_BatchSteuerAendern)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.TextBox_ZielSteuersatz)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label64)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label63)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.ComboBox_Artikelgruppen)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label62)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label61)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.CheckBox_fuenfrappenrundung)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.TextBox_Umrechnungsfaktor)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label47)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label57)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.TextBox_ZweitWaehrungskuerzel)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label48)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.CheckBox_Zweitewaehrung)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label60)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label49)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.ComboBox_Waehrung)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.CheckBox_nettoaufrechnung)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label50)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.TextBox_Steuer4)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label51)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label53)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.TextBox_Steuer3)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label54)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.TextBox_Steuer2)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label55)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label56)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.ComboBox1)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.TextBox_Steuer1)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label58)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.Label59)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.PictureBox7)
        Me.Panel_Menue_Steuersaetze.Controls.Add(Me.label_steuersaetze)
        '
        'Panel_Menue_Steuersaetze
        '
        Me.Panel_Menue_Steuersaetze.Location = New System.Drawing.Point(1368, 31)
        Me.Panel_Menue_Steuersaetze.Name = "Panel_Menue_Steuersaetze"
        Me.Panel_Menue_Steuersaetze.Size = New System.Drawing.Size(271, 637)
        Me.Panel_Menue_Steuersaetze.TabIndex = 77
        '
        'Label_Steuerpruefung
        '
        Me.Label_Steuerpruefung.AutoSize = True
        Me.Label_Steuerpruefung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Steuerpruefung.Location = New System.Drawing.Point(433, 373)
        Me.Label_Steuerpruefung.Name = "Label_Steuerpruefung"
        Me.Label_Steuerpruefung.Size = New System.Drawing.Size(180, 19)
        Me.Label_Steuerpruefung.TabIndex = 512
        Me.Label_Steuerpruefung.Text = "Ausgabe Steuersatzprüfung"
        '
        'Button_SteuerPruefen
        '
        Me.Button_SteuerPruefen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_SteuerPruefen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_SteuerPruefen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SteuerPruefen.ForeColor = System.Drawing.Color.White
        Me.Button_SteuerPruefen.Image = Global.QuavoTra.My.Resources.Resources.fragezeichen
        Me.Button_SteuerPruefen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SteuerPruefen.Location = New System.Drawing.Point(404, 318)
        Me.Button_SteuerPruefen.Name = "Button_SteuerPruefen"
        Me.Button_SteuerPruefen.Size = New System.Drawing.Size(238, 50)
        Me.Button_SteuerPruefen.TabIndex = 511
        Me.Button_SteuerPruefen.Text = " Steuersätze in Artikeln prüfen"
        Me.Button_SteuerPruefen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SteuerPruefen.UseVisualStyleBackColor = False
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Gray
        Me.Label87.Location = New System.Drawing.Point(406, 623)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(243, 19)
        Me.Label87.TabIndex = 510
        Me.Label87.Text = "CHF / Bitcoin / DKR / PLN / SIT / CZK"
        '
        'Label_Batch
        '
        Me.Label_Batch.AutoSize = True
        Me.Label_Batch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Batch.Location = New System.Drawing.Point(648, 494)
        Me.Label_Batch.Name = "Label_Batch"
    End Sub

End Class
