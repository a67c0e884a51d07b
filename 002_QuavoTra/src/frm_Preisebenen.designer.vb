<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Preisebenen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Preisebenen))
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox_Artikelgruppen = New System.Windows.Forms.ComboBox()
        Me.Label_AG = New System.Windows.Forms.Label()
        Me.ComboBox_Gueltigkeit = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboBox_Berechtigung = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBox_immernureinartikel = New System.Windows.Forms.CheckBox()
        Me.TextBox_Suffix = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox_Prefix = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_prozent = New System.Windows.Forms.TextBox()
        Me.ComboBox_Berechnung = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_Bezeichnung = New System.Windows.Forms.TextBox()
        Me.btn_loeschenPreisebene = New System.Windows.Forms.Button()
        Me.btn_speichernPreisebene = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListView_Preisebenen = New System.Windows.Forms.ListView()
        Me.CheckBox_aktiv = New System.Windows.Forms.CheckBox()
        Me.btn_HHTest = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_loeschenHappy = New System.Windows.Forms.Button()
        Me.btn_speichernHappy = New System.Windows.Forms.Button()
        Me.ComboBox_Preisebene = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DateTimePickerEnd = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerStart = New System.Windows.Forms.DateTimePicker()
        Me.ListView_HappyHour = New System.Windows.Forms.ListView()
        Me.CheckBox_So = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Sa = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Fr = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Do = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Mi = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Di = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Mo = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label_Warnung = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_schließen
        '
        Me.btn_schließen.BackColor = System.Drawing.Color.White
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(839, 677)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(143, 35)
        Me.btn_schließen.TabIndex = 28
        Me.btn_schließen.Text = "verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(612, 322)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(285, 19)
        Me.Label6.TabIndex = 120
        Me.Label6.Text = "* am XPLORE über die Tasten Rechte steuern"
        '
        'ComboBox_Artikelgruppen
        '
        Me.ComboBox_Artikelgruppen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Artikelgruppen.FormattingEnabled = True
        Me.ComboBox_Artikelgruppen.Location = New System.Drawing.Point(616, 291)
        Me.ComboBox_Artikelgruppen.Name = "ComboBox_Artikelgruppen"
        Me.ComboBox_Artikelgruppen.Size = New System.Drawing.Size(206, 27)
        Me.ComboBox_Artikelgruppen.TabIndex = 119
        '
        'Label_AG
        '
        Me.Label_AG.AutoSize = True
        Me.Label_AG.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_AG.Location = New System.Drawing.Point(505, 294)
        Me.Label_AG.Name = "Label_AG"
        Me.Label_AG.Size = New System.Drawing.Size(95, 19)
        Me.Label_AG.TabIndex = 118
        Me.Label_AG.Text = "Artikelgruppe:"
        '
        'ComboBox_Gueltigkeit
        '
        Me.ComboBox_Gueltigkeit.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Gueltigkeit.FormattingEnabled = True
        Me.ComboBox_Gueltigkeit.Items.AddRange(New Object() {"alle Artikel", "nur Artikelgruppe:", "nicht Artikelgruppe:"})
        Me.ComboBox_Gueltigkeit.Location = New System.Drawing.Point(616, 262)
        Me.ComboBox_Gueltigkeit.Name = "ComboBox_Gueltigkeit"
        Me.ComboBox_Gueltigkeit.Size = New System.Drawing.Size(206, 27)
        Me.ComboBox_Gueltigkeit.TabIndex = 116
        Me.ComboBox_Gueltigkeit.Text = "alle Artikel"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label13.Location = New System.Drawing.Point(504, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 19)
        Me.Label13.TabIndex = 115
        Me.Label13.Text = "Gültigkeit:"
        '
        'ComboBox_Berechtigung
        '
        Me.ComboBox_Berechtigung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Berechtigung.FormattingEnabled = True
        Me.ComboBox_Berechtigung.Items.AddRange(New Object() {"jeder Benutzer", "nur Manager", "Sonderberechtigung 1", "Sonderberechtigung 2", "Sonderberechtigung 3"})
        Me.ComboBox_Berechtigung.Location = New System.Drawing.Point(616, 233)
        Me.ComboBox_Berechtigung.Name = "ComboBox_Berechtigung"
        Me.ComboBox_Berechtigung.Size = New System.Drawing.Size(206, 27)
        Me.ComboBox_Berechtigung.TabIndex = 114
        Me.ComboBox_Berechtigung.Text = "jeder Benutzer"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(504, 236)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 19)
        Me.Label12.TabIndex = 113
        Me.Label12.Text = "Berechtigung*:"
        '
        'CheckBox_immernureinartikel
        '
        Me.CheckBox_immernureinartikel.AutoSize = True
        Me.CheckBox_immernureinartikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_immernureinartikel.Location = New System.Drawing.Point(23, 321)
        Me.CheckBox_immernureinartikel.Name = "CheckBox_immernureinartikel"
        Me.CheckBox_immernureinartikel.Size = New System.Drawing.Size(467, 23)
        Me.CheckBox_immernureinartikel.TabIndex = 99
        Me.CheckBox_immernureinartikel.Text = "immer nur einen Artikel auf manuell umgeschalteter Preisebene buchen"
        Me.CheckBox_immernureinartikel.UseVisualStyleBackColor = True
        '
        'TextBox_Suffix
        '
        Me.TextBox_Suffix.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Suffix.Location = New System.Drawing.Point(349, 291)
        Me.TextBox_Suffix.Name = "TextBox_Suffix"
        Me.TextBox_Suffix.Size = New System.Drawing.Size(100, 24)
        Me.TextBox_Suffix.TabIndex = 112
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(289, 294)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 19)
        Me.Label11.TabIndex = 111
        Me.Label11.Text = "Suffix:"
        '
        'TextBox_Prefix
        '
        Me.TextBox_Prefix.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Prefix.Location = New System.Drawing.Point(142, 291)
        Me.TextBox_Prefix.Name = "TextBox_Prefix"
        Me.TextBox_Prefix.Size = New System.Drawing.Size(141, 24)
        Me.TextBox_Prefix.TabIndex = 110
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(21, 294)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 19)
        Me.Label10.TabIndex = 109
        Me.Label10.Text = "Prefix:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(449, 264)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 19)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "%"
        '
        'TextBox_prozent
        '
        Me.TextBox_prozent.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_prozent.Location = New System.Drawing.Point(387, 262)
        Me.TextBox_prozent.Name = "TextBox_prozent"
        Me.TextBox_prozent.Size = New System.Drawing.Size(62, 24)
        Me.TextBox_prozent.TabIndex = 107
        Me.TextBox_prozent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboBox_Berechnung
        '
        Me.ComboBox_Berechnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Berechnung.FormattingEnabled = True
        Me.ComboBox_Berechnung.Items.AddRange(New Object() {"Artikel Preis 2", "Artikel Preis 3", "Artikel Preis 4", "Artikel Preis 5", "Artikel Preis 6 (AH)", "Prozentabzug von Preis 1"})
        Me.ComboBox_Berechnung.Location = New System.Drawing.Point(142, 261)
        Me.ComboBox_Berechnung.Name = "ComboBox_Berechnung"
        Me.ComboBox_Berechnung.Size = New System.Drawing.Size(239, 27)
        Me.ComboBox_Berechnung.TabIndex = 105
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(21, 267)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 19)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "Berechnung:"
        '
        'TextBox_Bezeichnung
        '
        Me.TextBox_Bezeichnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Bezeichnung.Location = New System.Drawing.Point(142, 234)
        Me.TextBox_Bezeichnung.Name = "TextBox_Bezeichnung"
        Me.TextBox_Bezeichnung.Size = New System.Drawing.Size(307, 24)
        Me.TextBox_Bezeichnung.TabIndex = 102
        '
        'btn_loeschenPreisebene
        '
        Me.btn_loeschenPreisebene.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_loeschenPreisebene.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschenPreisebene.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_loeschenPreisebene.ForeColor = System.Drawing.Color.White
        Me.btn_loeschenPreisebene.Image = CType(resources.GetObject("btn_loeschenPreisebene.Image"), System.Drawing.Image)
        Me.btn_loeschenPreisebene.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschenPreisebene.Location = New System.Drawing.Point(839, 234)
        Me.btn_loeschenPreisebene.Name = "btn_loeschenPreisebene"
        Me.btn_loeschenPreisebene.Size = New System.Drawing.Size(143, 35)
        Me.btn_loeschenPreisebene.TabIndex = 101
        Me.btn_loeschenPreisebene.Text = " löschen"
        Me.btn_loeschenPreisebene.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_loeschenPreisebene.UseVisualStyleBackColor = False
        '
        'btn_speichernPreisebene
        '
        Me.btn_speichernPreisebene.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_speichernPreisebene.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichernPreisebene.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_speichernPreisebene.Image = CType(resources.GetObject("btn_speichernPreisebene.Image"), System.Drawing.Image)
        Me.btn_speichernPreisebene.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_speichernPreisebene.Location = New System.Drawing.Point(839, 283)
        Me.btn_speichernPreisebene.Name = "btn_speichernPreisebene"
        Me.btn_speichernPreisebene.Size = New System.Drawing.Size(143, 35)
        Me.btn_speichernPreisebene.TabIndex = 100
        Me.btn_speichernPreisebene.Text = " speichern"
        Me.btn_speichernPreisebene.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_speichernPreisebene.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(21, 237)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 19)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "Bezeichnung:"
        '
        'ListView_Preisebenen
        '
        Me.ListView_Preisebenen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_Preisebenen.FullRowSelect = True
        Me.ListView_Preisebenen.GridLines = True
        Me.ListView_Preisebenen.HideSelection = False
        Me.ListView_Preisebenen.Location = New System.Drawing.Point(25, 63)
        Me.ListView_Preisebenen.Name = "ListView_Preisebenen"
        Me.ListView_Preisebenen.Size = New System.Drawing.Size(957, 164)
        Me.ListView_Preisebenen.TabIndex = 91
        Me.ListView_Preisebenen.TabStop = False
        Me.ListView_Preisebenen.UseCompatibleStateImageBehavior = False
        Me.ListView_Preisebenen.View = System.Windows.Forms.View.Details
        '
        'CheckBox_aktiv
        '
        Me.CheckBox_aktiv.AutoSize = True
        Me.CheckBox_aktiv.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_aktiv.Location = New System.Drawing.Point(616, 519)
        Me.CheckBox_aktiv.Name = "CheckBox_aktiv"
        Me.CheckBox_aktiv.Size = New System.Drawing.Size(156, 23)
        Me.CheckBox_aktiv.TabIndex = 119
        Me.CheckBox_aktiv.Text = "Happy Hour aktiviert"
        Me.CheckBox_aktiv.UseVisualStyleBackColor = True
        '
        'btn_HHTest
        '
        Me.btn_HHTest.BackColor = System.Drawing.Color.White
        Me.btn_HHTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_HHTest.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_HHTest.Image = Global.QuavoTra.My.Resources.Resources.fragezeichen
        Me.btn_HHTest.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_HHTest.Location = New System.Drawing.Point(289, 611)
        Me.btn_HHTest.Name = "btn_HHTest"
        Me.btn_HHTest.Size = New System.Drawing.Size(293, 35)
        Me.btn_HHTest.TabIndex = 118
        Me.btn_HHTest.Text = " Welche Happy-Hour ist gerade aktiv?"
        Me.btn_HHTest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_HHTest.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(612, 423)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(198, 19)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Preisebene für Happy-Hour:"
        '
        'btn_loeschenHappy
        '
        Me.btn_loeschenHappy.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_loeschenHappy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschenHappy.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_loeschenHappy.ForeColor = System.Drawing.Color.White
        Me.btn_loeschenHappy.Image = CType(resources.GetObject("btn_loeschenHappy.Image"), System.Drawing.Image)
        Me.btn_loeschenHappy.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschenHappy.Location = New System.Drawing.Point(161, 611)
        Me.btn_loeschenHappy.Name = "btn_loeschenHappy"
        Me.btn_loeschenHappy.Size = New System.Drawing.Size(121, 35)
        Me.btn_loeschenHappy.TabIndex = 97
        Me.btn_loeschenHappy.Text = " löschen"
        Me.btn_loeschenHappy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_loeschenHappy.UseVisualStyleBackColor = False
        '
        'btn_speichernHappy
        '
        Me.btn_speichernHappy.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_speichernHappy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichernHappy.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_speichernHappy.Image = CType(resources.GetObject("btn_speichernHappy.Image"), System.Drawing.Image)
        Me.btn_speichernHappy.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_speichernHappy.Location = New System.Drawing.Point(25, 611)
        Me.btn_speichernHappy.Name = "btn_speichernHappy"
        Me.btn_speichernHappy.Size = New System.Drawing.Size(128, 35)
        Me.btn_speichernHappy.TabIndex = 96
        Me.btn_speichernHappy.Text = " speichern"
        Me.btn_speichernHappy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_speichernHappy.UseVisualStyleBackColor = False
        '
        'ComboBox_Preisebene
        '
        Me.ComboBox_Preisebene.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Preisebene.FormattingEnabled = True
        Me.ComboBox_Preisebene.Location = New System.Drawing.Point(616, 445)
        Me.ComboBox_Preisebene.Name = "ComboBox_Preisebene"
        Me.ComboBox_Preisebene.Size = New System.Drawing.Size(366, 27)
        Me.ComboBox_Preisebene.TabIndex = 94
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(771, 483)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 19)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Endzeit:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(612, 483)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 19)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Startzeit:"
        '
        'DateTimePickerEnd
        '
        Me.DateTimePickerEnd.CustomFormat = "HH:mm"
        Me.DateTimePickerEnd.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePickerEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerEnd.Location = New System.Drawing.Point(833, 480)
        Me.DateTimePickerEnd.Name = "DateTimePickerEnd"
        Me.DateTimePickerEnd.ShowUpDown = True
        Me.DateTimePickerEnd.Size = New System.Drawing.Size(65, 24)
        Me.DateTimePickerEnd.TabIndex = 2
        '
        'DateTimePickerStart
        '
        Me.DateTimePickerStart.CustomFormat = "HH:mm"
        Me.DateTimePickerStart.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePickerStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerStart.Location = New System.Drawing.Point(681, 480)
        Me.DateTimePickerStart.Name = "DateTimePickerStart"
        Me.DateTimePickerStart.ShowUpDown = True
        Me.DateTimePickerStart.Size = New System.Drawing.Size(65, 24)
        Me.DateTimePickerStart.TabIndex = 1
        '
        'ListView_HappyHour
        '
        Me.ListView_HappyHour.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_HappyHour.FullRowSelect = True
        Me.ListView_HappyHour.GridLines = True
        Me.ListView_HappyHour.HideSelection = False
        Me.ListView_HappyHour.Location = New System.Drawing.Point(25, 423)
        Me.ListView_HappyHour.Name = "ListView_HappyHour"
        Me.ListView_HappyHour.Size = New System.Drawing.Size(557, 182)
        Me.ListView_HappyHour.TabIndex = 92
        Me.ListView_HappyHour.TabStop = False
        Me.ListView_HappyHour.UseCompatibleStateImageBehavior = False
        Me.ListView_HappyHour.View = System.Windows.Forms.View.Details
        '
        'CheckBox_So
        '
        Me.CheckBox_So.AutoSize = True
        Me.CheckBox_So.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_So.Location = New System.Drawing.Point(904, 623)
        Me.CheckBox_So.Name = "CheckBox_So"
        Me.CheckBox_So.Size = New System.Drawing.Size(80, 23)
        Me.CheckBox_So.TabIndex = 6
        Me.CheckBox_So.Tag = "64"
        Me.CheckBox_So.Text = "Sonntag"
        Me.CheckBox_So.UseVisualStyleBackColor = True
        '
        'CheckBox_Sa
        '
        Me.CheckBox_Sa.AutoSize = True
        Me.CheckBox_Sa.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Sa.Location = New System.Drawing.Point(811, 623)
        Me.CheckBox_Sa.Name = "CheckBox_Sa"
        Me.CheckBox_Sa.Size = New System.Drawing.Size(81, 23)
        Me.CheckBox_Sa.TabIndex = 5
        Me.CheckBox_Sa.Tag = "32"
        Me.CheckBox_Sa.Text = "Samstag"
        Me.CheckBox_Sa.UseVisualStyleBackColor = True
        '
        'CheckBox_Fr
        '
        Me.CheckBox_Fr.AutoSize = True
        Me.CheckBox_Fr.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Fr.Location = New System.Drawing.Point(722, 623)
        Me.CheckBox_Fr.Name = "CheckBox_Fr"
        Me.CheckBox_Fr.Size = New System.Drawing.Size(70, 23)
        Me.CheckBox_Fr.TabIndex = 4
        Me.CheckBox_Fr.Tag = "16"
        Me.CheckBox_Fr.Text = "Freitag"
        Me.CheckBox_Fr.UseVisualStyleBackColor = True
        '
        'CheckBox_Do
        '
        Me.CheckBox_Do.AutoSize = True
        Me.CheckBox_Do.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Do.Location = New System.Drawing.Point(616, 623)
        Me.CheckBox_Do.Name = "CheckBox_Do"
        Me.CheckBox_Do.Size = New System.Drawing.Size(100, 23)
        Me.CheckBox_Do.TabIndex = 3
        Me.CheckBox_Do.Tag = "8"
        Me.CheckBox_Do.Text = "Donnerstag"
        Me.CheckBox_Do.UseVisualStyleBackColor = True
        '
        'CheckBox_Mi
        '
        Me.CheckBox_Mi.AutoSize = True
        Me.CheckBox_Mi.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Mi.Location = New System.Drawing.Point(811, 594)
        Me.CheckBox_Mi.Name = "CheckBox_Mi"
        Me.CheckBox_Mi.Size = New System.Drawing.Size(87, 23)
        Me.CheckBox_Mi.TabIndex = 2
        Me.CheckBox_Mi.Tag = "4"
        Me.CheckBox_Mi.Text = "Mittwoch"
        Me.CheckBox_Mi.UseVisualStyleBackColor = True
        '
        'CheckBox_Di
        '
        Me.CheckBox_Di.AutoSize = True
        Me.CheckBox_Di.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Di.Location = New System.Drawing.Point(722, 594)
        Me.CheckBox_Di.Name = "CheckBox_Di"
        Me.CheckBox_Di.Size = New System.Drawing.Size(82, 23)
        Me.CheckBox_Di.TabIndex = 1
        Me.CheckBox_Di.Tag = "2"
        Me.CheckBox_Di.Text = "Dienstag"
        Me.CheckBox_Di.UseVisualStyleBackColor = True
        '
        'CheckBox_Mo
        '
        Me.CheckBox_Mo.AutoSize = True
        Me.CheckBox_Mo.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Mo.Location = New System.Drawing.Point(616, 594)
        Me.CheckBox_Mo.Name = "CheckBox_Mo"
        Me.CheckBox_Mo.Size = New System.Drawing.Size(77, 23)
        Me.CheckBox_Mo.TabIndex = 0
        Me.CheckBox_Mo.Tag = "1"
        Me.CheckBox_Mo.Text = "Montag"
        Me.CheckBox_Mo.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.QuavoTra.My.Resources.Resources.zahnrad
        Me.PictureBox1.Location = New System.Drawing.Point(25, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 194
        Me.PictureBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(45, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(141, 28)
        Me.Label8.TabIndex = 193
        Me.Label8.Text = "Preisebenen"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.QuavoTra.My.Resources.Resources.zahnrad
        Me.PictureBox2.Location = New System.Drawing.Point(25, 387)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 196
        Me.PictureBox2.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(48, 380)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(141, 28)
        Me.Label9.TabIndex = 195
        Me.Label9.Text = "Happy Hour"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(744, 22)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 197
        Me.pic_bonitflexX.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(612, 561)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(190, 19)
        Me.Label14.TabIndex = 198
        Me.Label14.Text = "Gültig an folgenden Tagen:"
        '
        'Label_Warnung
        '
        Me.Label_Warnung.AutoSize = True
        Me.Label_Warnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Warnung.ForeColor = System.Drawing.Color.Red
        Me.Label_Warnung.Location = New System.Drawing.Point(21, 661)
        Me.Label_Warnung.Name = "Label_Warnung"
        Me.Label_Warnung.Size = New System.Drawing.Size(264, 19)
        Me.Label_Warnung.TabIndex = 199
        Me.Label_Warnung.Text = "Negative Zeitspannen sind nicht möglich!"
        Me.Label_Warnung.Visible = False
        '
        'frm_Preisebenen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Label_Warnung)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.DateTimePickerEnd)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.DateTimePickerStart)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboBox_Artikelgruppen)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.Label_AG)
        Me.Controls.Add(Me.CheckBox_aktiv)
        Me.Controls.Add(Me.ComboBox_Gueltigkeit)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btn_HHTest)
        Me.Controls.Add(Me.ComboBox_Berechtigung)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckBox_immernureinartikel)
        Me.Controls.Add(Me.btn_loeschenHappy)
        Me.Controls.Add(Me.TextBox_Suffix)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btn_speichernHappy)
        Me.Controls.Add(Me.TextBox_Prefix)
        Me.Controls.Add(Me.ListView_HappyHour)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboBox_Preisebene)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CheckBox_Mo)
        Me.Controls.Add(Me.TextBox_prozent)
        Me.Controls.Add(Me.CheckBox_Di)
        Me.Controls.Add(Me.ComboBox_Berechnung)
        Me.Controls.Add(Me.CheckBox_Mi)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CheckBox_So)
        Me.Controls.Add(Me.TextBox_Bezeichnung)
        Me.Controls.Add(Me.CheckBox_Do)
        Me.Controls.Add(Me.btn_loeschenPreisebene)
        Me.Controls.Add(Me.CheckBox_Sa)
        Me.Controls.Add(Me.btn_speichernPreisebene)
        Me.Controls.Add(Me.CheckBox_Fr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListView_Preisebenen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Preisebenen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Preisebenen und Happy-Hour"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_schließen As Button
    Friend WithEvents ListView_Preisebenen As ListView
    Friend WithEvents ComboBox_Preisebene As ComboBox
    Friend WithEvents ListView_HappyHour As ListView
    Friend WithEvents CheckBox_So As CheckBox
    Friend WithEvents CheckBox_Sa As CheckBox
    Friend WithEvents CheckBox_Fr As CheckBox
    Friend WithEvents CheckBox_Do As CheckBox
    Friend WithEvents CheckBox_Mi As CheckBox
    Friend WithEvents CheckBox_Di As CheckBox
    Friend WithEvents CheckBox_Mo As CheckBox
    Friend WithEvents DateTimePickerStart As DateTimePicker
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents DateTimePickerEnd As DateTimePicker
    Friend WithEvents btn_loeschenHappy As Button
    Friend WithEvents btn_speichernHappy As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox_immernureinartikel As CheckBox
    Friend WithEvents ComboBox_Berechnung As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox_Bezeichnung As TextBox
    Friend WithEvents btn_loeschenPreisebene As Button
    Friend WithEvents btn_speichernPreisebene As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox_prozent As TextBox
    Friend WithEvents ComboBox_Gueltigkeit As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents ComboBox_Berechtigung As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBox_Suffix As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBox_Prefix As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ComboBox_Artikelgruppen As ComboBox
    Friend WithEvents Label_AG As Label
    Friend WithEvents btn_HHTest As Button
    Friend WithEvents CheckBox_aktiv As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label8 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label9 As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label_Warnung As Label
End Class
