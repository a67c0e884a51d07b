<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Lagerzugang
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Lagerzugang))
        Me.ListView_ArtikelSuche = New System.Windows.Forms.ListView()
        Me.btn_schließen = New System.Windows.Forms.Button()
        Me.ComboBox_Ziel = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Quelle = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_Lager = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox_Lieferant = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Textbox_Lieferscheinnummer = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox_Suche = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btn_LieferantenArtikelsuche = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_ArtikelInfo = New System.Windows.Forms.Label()
        Me.TextBox_Menge = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btn_AlleSuche = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btn_MengeBuchen = New System.Windows.Forms.Button()
        Me.btn_Durchfuehren = New System.Windows.Forms.Button()
        Me.ComboBox_LagerZugaenge = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.btn_Nachdruck = New System.Windows.Forms.Button()
        Me.Label_Titel = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Panel_Lieferant = New System.Windows.Forms.Panel()
        Me.Panel_Umbuchung = New System.Windows.Forms.Panel()
        Me.Button_Lagerzugang = New System.Windows.Forms.Button()
        Me.Button_Lagerumbuchung = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label_Artikeltext = New System.Windows.Forms.Label()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Lieferant.SuspendLayout()
        Me.Panel_Umbuchung.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListView_ArtikelSuche
        '
        Me.ListView_ArtikelSuche.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_ArtikelSuche.FullRowSelect = True
        Me.ListView_ArtikelSuche.GridLines = True
        Me.ListView_ArtikelSuche.HideSelection = False
        Me.ListView_ArtikelSuche.Location = New System.Drawing.Point(16, 240)
        Me.ListView_ArtikelSuche.Name = "ListView_ArtikelSuche"
        Me.ListView_ArtikelSuche.Size = New System.Drawing.Size(971, 332)
        Me.ListView_ArtikelSuche.TabIndex = 96
        Me.ListView_ArtikelSuche.TabStop = False
        Me.ListView_ArtikelSuche.UseCompatibleStateImageBehavior = False
        Me.ListView_ArtikelSuche.View = System.Windows.Forms.View.Details
        '
        'btn_schließen
        '
        Me.btn_schließen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schließen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_schließen.Location = New System.Drawing.Point(837, 682)
        Me.btn_schließen.Name = "btn_schließen"
        Me.btn_schließen.Size = New System.Drawing.Size(150, 35)
        Me.btn_schließen.TabIndex = 8
        Me.btn_schließen.Text = "Verlassen"
        Me.btn_schließen.UseVisualStyleBackColor = True
        '
        'ComboBox_Ziel
        '
        Me.ComboBox_Ziel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Ziel.FormattingEnabled = True
        Me.ComboBox_Ziel.Items.AddRange(New Object() {"Lager 1", "Lager 2", "Lager 3"})
        Me.ComboBox_Ziel.Location = New System.Drawing.Point(535, 6)
        Me.ComboBox_Ziel.Name = "ComboBox_Ziel"
        Me.ComboBox_Ziel.Size = New System.Drawing.Size(81, 27)
        Me.ComboBox_Ziel.TabIndex = 74
        Me.ComboBox_Ziel.Text = "Lager 1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(332, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(188, 19)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Ziellager für die Umbuchung:"
        '
        'ComboBox_Quelle
        '
        Me.ComboBox_Quelle.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Quelle.FormattingEnabled = True
        Me.ComboBox_Quelle.Items.AddRange(New Object() {"Lager 1", "Lager 2", "Lager 3"})
        Me.ComboBox_Quelle.Location = New System.Drawing.Point(221, 3)
        Me.ComboBox_Quelle.Name = "ComboBox_Quelle"
        Me.ComboBox_Quelle.Size = New System.Drawing.Size(81, 27)
        Me.ComboBox_Quelle.TabIndex = 72
        Me.ComboBox_Quelle.Text = "Lager 2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 19)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Quelllager für die Umbuchung:"
        '
        'ComboBox_Lager
        '
        Me.ComboBox_Lager.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Lager.FormattingEnabled = True
        Me.ComboBox_Lager.Items.AddRange(New Object() {"Lager 1", "Lager 2", "Lager 3"})
        Me.ComboBox_Lager.Location = New System.Drawing.Point(541, 6)
        Me.ComboBox_Lager.Name = "ComboBox_Lager"
        Me.ComboBox_Lager.Size = New System.Drawing.Size(81, 27)
        Me.ComboBox_Lager.TabIndex = 76
        Me.ComboBox_Lager.Text = "Lager 1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(472, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 19)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "Ziellager:"
        '
        'ComboBox_Lieferant
        '
        Me.ComboBox_Lieferant.BackColor = System.Drawing.Color.White
        Me.ComboBox_Lieferant.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Lieferant.FormattingEnabled = True
        Me.ComboBox_Lieferant.Location = New System.Drawing.Point(200, 6)
        Me.ComboBox_Lieferant.Name = "ComboBox_Lieferant"
        Me.ComboBox_Lieferant.Size = New System.Drawing.Size(247, 27)
        Me.ComboBox_Lieferant.TabIndex = 69
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label25.Location = New System.Drawing.Point(3, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(176, 19)
        Me.Label25.TabIndex = 70
        Me.Label25.Text = "Lagerzugang von Lieferant:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(12, 592)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 19)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "Lieferscheinnummer:"
        '
        'Textbox_Lieferscheinnummer
        '
        Me.Textbox_Lieferscheinnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Textbox_Lieferscheinnummer.Location = New System.Drawing.Point(170, 589)
        Me.Textbox_Lieferscheinnummer.Name = "Textbox_Lieferscheinnummer"
        Me.Textbox_Lieferscheinnummer.Size = New System.Drawing.Size(277, 24)
        Me.Textbox_Lieferscheinnummer.TabIndex = 103
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(12, 623)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 19)
        Me.Label4.TabIndex = 104
        Me.Label4.Text = "Lieferscheindatum:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker1.Location = New System.Drawing.Point(170, 618)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(277, 24)
        Me.DateTimePicker1.TabIndex = 105
        '
        'TextBox_Suche
        '
        Me.TextBox_Suche.BackColor = System.Drawing.Color.GreenYellow
        Me.TextBox_Suche.Enabled = False
        Me.TextBox_Suche.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Suche.Location = New System.Drawing.Point(211, 155)
        Me.TextBox_Suche.Name = "TextBox_Suche"
        Me.TextBox_Suche.Size = New System.Drawing.Size(320, 24)
        Me.TextBox_Suche.TabIndex = 106
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(12, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(167, 19)
        Me.Label5.TabIndex = 70
        Me.Label5.Text = "Artikelnummer / Barcode:"
        '
        'btn_LieferantenArtikelsuche
        '
        Me.btn_LieferantenArtikelsuche.Enabled = False
        Me.btn_LieferantenArtikelsuche.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_LieferantenArtikelsuche.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_LieferantenArtikelsuche.Location = New System.Drawing.Point(664, 153)
        Me.btn_LieferantenArtikelsuche.Name = "btn_LieferantenArtikelsuche"
        Me.btn_LieferantenArtikelsuche.Size = New System.Drawing.Size(161, 35)
        Me.btn_LieferantenArtikelsuche.TabIndex = 107
        Me.btn_LieferantenArtikelsuche.TabStop = False
        Me.btn_LieferantenArtikelsuche.Text = "Lieferantenartikel"
        Me.btn_LieferantenArtikelsuche.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(12, 188)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 19)
        Me.Label7.TabIndex = 109
        Me.Label7.Text = "Artikelinformation:"
        '
        'Label_ArtikelInfo
        '
        Me.Label_ArtikelInfo.AutoSize = True
        Me.Label_ArtikelInfo.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_ArtikelInfo.Location = New System.Drawing.Point(207, 214)
        Me.Label_ArtikelInfo.Name = "Label_ArtikelInfo"
        Me.Label_ArtikelInfo.Size = New System.Drawing.Size(15, 19)
        Me.Label_ArtikelInfo.TabIndex = 119
        Me.Label_ArtikelInfo.Text = "-"
        '
        'TextBox_Menge
        '
        Me.TextBox_Menge.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Menge.Location = New System.Drawing.Point(664, 205)
        Me.TextBox_Menge.Name = "TextBox_Menge"
        Me.TextBox_Menge.Size = New System.Drawing.Size(118, 24)
        Me.TextBox_Menge.TabIndex = 126
        Me.TextBox_Menge.Text = "1"
        Me.TextBox_Menge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label15.Location = New System.Drawing.Point(574, 208)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 19)
        Me.Label15.TabIndex = 125
        Me.Label15.Text = "Anzahl:"
        '
        'btn_AlleSuche
        '
        Me.btn_AlleSuche.Enabled = False
        Me.btn_AlleSuche.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_AlleSuche.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_AlleSuche.Location = New System.Drawing.Point(836, 153)
        Me.btn_AlleSuche.Name = "btn_AlleSuche"
        Me.btn_AlleSuche.Size = New System.Drawing.Size(151, 35)
        Me.btn_AlleSuche.TabIndex = 130
        Me.btn_AlleSuche.TabStop = False
        Me.btn_AlleSuche.Text = "Alle Artikel"
        Me.btn_AlleSuche.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label17.Location = New System.Drawing.Point(571, 158)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 19)
        Me.Label17.TabIndex = 131
        Me.Label17.Text = "Artikelsuche:"
        '
        'btn_MengeBuchen
        '
        Me.btn_MengeBuchen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_MengeBuchen.Enabled = False
        Me.btn_MengeBuchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_MengeBuchen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_MengeBuchen.Location = New System.Drawing.Point(793, 194)
        Me.btn_MengeBuchen.Name = "btn_MengeBuchen"
        Me.btn_MengeBuchen.Size = New System.Drawing.Size(194, 35)
        Me.btn_MengeBuchen.TabIndex = 133
        Me.btn_MengeBuchen.Text = "Artikel zubuchen"
        Me.btn_MengeBuchen.UseVisualStyleBackColor = False
        '
        'btn_Durchfuehren
        '
        Me.btn_Durchfuehren.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Durchfuehren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Durchfuehren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Durchfuehren.ForeColor = System.Drawing.Color.White
        Me.btn_Durchfuehren.Image = My.Resources.pdf16
        Me.btn_Durchfuehren.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Durchfuehren.Location = New System.Drawing.Point(590, 589)
        Me.btn_Durchfuehren.Name = "btn_Durchfuehren"
        Me.btn_Durchfuehren.Size = New System.Drawing.Size(397, 53)
        Me.btn_Durchfuehren.TabIndex = 134
        Me.btn_Durchfuehren.Text = " Lagerzugang durchführen und als PDF anzeigen"
        Me.btn_Durchfuehren.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Durchfuehren.UseVisualStyleBackColor = False
        '
        'ComboBox_LagerZugaenge
        '
        Me.ComboBox_LagerZugaenge.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_LagerZugaenge.FormattingEnabled = True
        Me.ComboBox_LagerZugaenge.Location = New System.Drawing.Point(175, 10)
        Me.ComboBox_LagerZugaenge.Name = "ComboBox_LagerZugaenge"
        Me.ComboBox_LagerZugaenge.Size = New System.Drawing.Size(435, 27)
        Me.ComboBox_LagerZugaenge.TabIndex = 136
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label16.Location = New System.Drawing.Point(37, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(119, 19)
        Me.Label16.TabIndex = 137
        Me.Label16.Text = "Bewegungsarchiv:"
        '
        'btn_Nachdruck
        '
        Me.btn_Nachdruck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Nachdruck.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Nachdruck.Image = My.Resources.pdficon16
        Me.btn_Nachdruck.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Nachdruck.Location = New System.Drawing.Point(616, 6)
        Me.btn_Nachdruck.Name = "btn_Nachdruck"
        Me.btn_Nachdruck.Size = New System.Drawing.Size(156, 35)
        Me.btn_Nachdruck.TabIndex = 139
        Me.btn_Nachdruck.Text = " Nachdruck"
        Me.btn_Nachdruck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Nachdruck.UseVisualStyleBackColor = True
        '
        'Label_Titel
        '
        Me.Label_Titel.AutoSize = True
        Me.Label_Titel.BackColor = System.Drawing.Color.Transparent
        Me.Label_Titel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Titel.Location = New System.Drawing.Point(11, 122)
        Me.Label_Titel.Name = "Label_Titel"
        Me.Label_Titel.Size = New System.Drawing.Size(149, 28)
        Me.Label_Titel.TabIndex = 205
        Me.Label_Titel.Text = "Lagerzugang"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(749, 12)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 204
        Me.pic_bonitflexX.TabStop = False
        '
        'Panel_Lieferant
        '
        Me.Panel_Lieferant.Controls.Add(Me.ComboBox_Lager)
        Me.Panel_Lieferant.Controls.Add(Me.Label6)
        Me.Panel_Lieferant.Controls.Add(Me.Label25)
        Me.Panel_Lieferant.Controls.Add(Me.ComboBox_Lieferant)
        Me.Panel_Lieferant.Location = New System.Drawing.Point(685, 61)
        Me.Panel_Lieferant.Name = "Panel_Lieferant"
        Me.Panel_Lieferant.Size = New System.Drawing.Size(646, 45)
        Me.Panel_Lieferant.TabIndex = 207
        '
        'Panel_Umbuchung
        '
        Me.Panel_Umbuchung.Controls.Add(Me.ComboBox_Ziel)
        Me.Panel_Umbuchung.Controls.Add(Me.Label1)
        Me.Panel_Umbuchung.Controls.Add(Me.Label2)
        Me.Panel_Umbuchung.Controls.Add(Me.ComboBox_Quelle)
        Me.Panel_Umbuchung.Location = New System.Drawing.Point(11, 61)
        Me.Panel_Umbuchung.Name = "Panel_Umbuchung"
        Me.Panel_Umbuchung.Size = New System.Drawing.Size(648, 44)
        Me.Panel_Umbuchung.TabIndex = 208
        Me.Panel_Umbuchung.Visible = False
        '
        'Button_Lagerzugang
        '
        Me.Button_Lagerzugang.BackColor = System.Drawing.Color.White
        Me.Button_Lagerzugang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Lagerzugang.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Lagerzugang.Image = My.Resources.emailabrufen
        Me.Button_Lagerzugang.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Lagerzugang.Location = New System.Drawing.Point(16, 12)
        Me.Button_Lagerzugang.Name = "Button_Lagerzugang"
        Me.Button_Lagerzugang.Size = New System.Drawing.Size(182, 35)
        Me.Button_Lagerzugang.TabIndex = 209
        Me.Button_Lagerzugang.Text = " Lagerzugang"
        Me.Button_Lagerzugang.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Lagerzugang.UseVisualStyleBackColor = False
        '
        'Button_Lagerumbuchung
        '
        Me.Button_Lagerumbuchung.BackColor = System.Drawing.Color.White
        Me.Button_Lagerumbuchung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Lagerumbuchung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Lagerumbuchung.Image = My.Resources.aktualisieren
        Me.Button_Lagerumbuchung.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Lagerumbuchung.Location = New System.Drawing.Point(211, 12)
        Me.Button_Lagerumbuchung.Name = "Button_Lagerumbuchung"
        Me.Button_Lagerumbuchung.Size = New System.Drawing.Size(182, 35)
        Me.Button_Lagerumbuchung.TabIndex = 210
        Me.Button_Lagerumbuchung.Text = " Lagerumbuchung"
        Me.Button_Lagerumbuchung.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Lagerumbuchung.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.btn_Nachdruck)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.ComboBox_LagerZugaenge)
        Me.Panel1.Location = New System.Drawing.Point(16, 667)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(782, 50)
        Me.Panel1.TabIndex = 211
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.floppyicon16
        Me.PictureBox1.Location = New System.Drawing.Point(15, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 213
        Me.PictureBox1.TabStop = False
        '
        'Label_Artikeltext
        '
        Me.Label_Artikeltext.AutoSize = True
        Me.Label_Artikeltext.BackColor = System.Drawing.Color.Transparent
        Me.Label_Artikeltext.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Artikeltext.Location = New System.Drawing.Point(207, 184)
        Me.Label_Artikeltext.Name = "Label_Artikeltext"
        Me.Label_Artikeltext.Size = New System.Drawing.Size(17, 22)
        Me.Label_Artikeltext.TabIndex = 214
        Me.Label_Artikeltext.Text = "-"
        '
        'frm_Lagerzugang
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Label_Artikeltext)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Textbox_Lieferscheinnummer)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button_Lagerumbuchung)
        Me.Controls.Add(Me.Button_Lagerzugang)
        Me.Controls.Add(Me.Panel_Umbuchung)
        Me.Controls.Add(Me.Panel_Lieferant)
        Me.Controls.Add(Me.Label_Titel)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_schließen)
        Me.Controls.Add(Me.btn_Durchfuehren)
        Me.Controls.Add(Me.btn_MengeBuchen)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.btn_AlleSuche)
        Me.Controls.Add(Me.TextBox_Menge)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label_ArtikelInfo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btn_LieferantenArtikelsuche)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox_Suche)
        Me.Controls.Add(Me.ListView_ArtikelSuche)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Lagerzugang"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Lagerzugang / Lagerumbuchung"
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Lieferant.ResumeLayout(False)
        Me.Panel_Lieferant.PerformLayout()
        Me.Panel_Umbuchung.ResumeLayout(False)
        Me.Panel_Umbuchung.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView_ArtikelSuche As ListView
    Friend WithEvents btn_schließen As Button
    Friend WithEvents ComboBox_Lieferant As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents ComboBox_Ziel As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox_Quelle As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Textbox_Lieferscheinnummer As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents DateTimePicker1 As DateTimePicker
    Friend WithEvents TextBox_Suche As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents btn_LieferantenArtikelsuche As Button
    Friend WithEvents ComboBox_Lager As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label_ArtikelInfo As Label
    Friend WithEvents TextBox_Menge As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents btn_AlleSuche As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents btn_MengeBuchen As Button
    Friend WithEvents btn_Durchfuehren As Button
    Friend WithEvents ComboBox_LagerZugaenge As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents btn_Nachdruck As Button
    Friend WithEvents Label_Titel As Label
    Friend WithEvents pic_bonitflexX As PictureBox
    Friend WithEvents Panel_Lieferant As Panel
    Friend WithEvents Panel_Umbuchung As Panel
    Friend WithEvents Button_Lagerzugang As Button
    Friend WithEvents Button_Lagerumbuchung As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label_Artikeltext As Label
    Friend WithEvents PictureBox1 As PictureBox
End Class
