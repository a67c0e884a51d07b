Partial Class frm_Artikelstamm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Artikelstamm))
        Me.lbl_preis2 = New System.Windows.Forms.Label()
        Me.TextBox_Preis2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_Preis1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_EAN = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Artikelbezeichnung = New System.Windows.Forms.TextBox()
        Me.TextBox_Artikelnummer = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btn_bildaendern = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btn_Uebernehmen = New System.Windows.Forms.Button()
        Me.btn_verlassen = New System.Windows.Forms.Button()
        Me.ComboBox_Artikelgruppe = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox_Shopreihung = New System.Windows.Forms.TextBox()
        Me.CheckBox_Modifikator = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Gutschein = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Speisenfolge = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox_Allergene = New System.Windows.Forms.TextBox()
        Me.listview_Artikel = New System.Windows.Forms.ListView()
        Me.ContextMenuArtikelstammliste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArtikellisteKomplettDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArtikellisteKomplettExportierenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArtikelAusCSVImportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EtikettenDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_suche = New System.Windows.Forms.TextBox()
        Me.Label_Artikelanzahl = New System.Windows.Forms.Label()
        Me.TextBox_spanne = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox_StaffelProzente = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox_StaffelMenge = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboBox_Steuer6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Steuer5 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox_Preis6 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox_Preis5 = New System.Windows.Forms.TextBox()
        Me.lbl_preis5 = New System.Windows.Forms.Label()
        Me.TextBox_EK = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBox_Steuer4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Steuer3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Steuer2 = New System.Windows.Forms.ComboBox()
        Me.TextBox_Preis4 = New System.Windows.Forms.TextBox()
        Me.lbl_preis4 = New System.Windows.Forms.Label()
        Me.TextBox_Preis3 = New System.Windows.Forms.TextBox()
        Me.lbl_preis3 = New System.Windows.Forms.Label()
        Me.CheckBox_VariablerVerkaufspreis = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Steuer1 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CheckBox_NurFolgeArtikel = New System.Windows.Forms.CheckBox()
        Me.TextBox_FolgeartikelOpt = New System.Windows.Forms.TextBox()
        Me.btn_zwingend = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.btn_Folgeartikel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Folgeartikel = New System.Windows.Forms.TextBox()
        Me.btn_Druckerzuweisung2 = New System.Windows.Forms.Button()
        Me.btn_Druckerzuweisung1 = New System.Windows.Forms.Button()
        Me.CheckBox_BelegdruckGlobal = New System.Windows.Forms.CheckBox()
        Me.ComboBox_Bondrucker2 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComboBox_Bondrucker1 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ListView_Rezeptur = New System.Windows.Forms.ListView()
        Me.btn_rezeptur = New System.Windows.Forms.Button()
        Me.ComboBox_Gebinde = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox_Mindestlagerstand = New System.Windows.Forms.TextBox()
        Me.CheckBox_LagerstandAufArtikeltaste = New System.Windows.Forms.CheckBox()
        Me.TextBox_Lager3 = New System.Windows.Forms.TextBox()
        Me.TextBox_Lager1 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox_Lager2 = New System.Windows.Forms.TextBox()
        Me.ComboBox_Lieferant = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel_Alergene = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ListView_Allergene = New System.Windows.Forms.ListView()
        Me.btn_AllergeneSchliessen = New System.Windows.Forms.Button()
        Me.Panel_Modifikatoren = New System.Windows.Forms.Panel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.ListView_Modifikatoren = New System.Windows.Forms.ListView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel_Stammdaten = New System.Windows.Forms.Panel()
        Me.CheckBox_Waagenartikel = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btn_DruckerStapelzuweisung = New System.Windows.Forms.Button()
        Me.PictureBox_ArtNrDuplizieren = New System.Windows.Forms.PictureBox()
        Me.PictureBox_ArtNrPlus = New System.Windows.Forms.PictureBox()
        Me.PictureBox_ArtNrMinus = New System.Windows.Forms.PictureBox()
        Me.TextBox_ArtikelZusatztext = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_neuerArtikel = New System.Windows.Forms.Button()
        Me.Panel_Gastroshop = New System.Windows.Forms.Panel()
        Me.PictureBox_ShopReihungPlus = New System.Windows.Forms.PictureBox()
        Me.PictureBox_ShopReihungMinus = New System.Windows.Forms.PictureBox()
        Me.TextBox_Webtext = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label_BildZuGross = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox_Produktfoto = New System.Windows.Forms.PictureBox()
        Me.Button_MenuePreise = New System.Windows.Forms.Button()
        Me.Button_MenueLager = New System.Windows.Forms.Button()
        Me.Button_MenueSonstiges = New System.Windows.Forms.Button()
        Me.Button_MenueGastroshop = New System.Windows.Forms.Button()
        Me.Panel_Preise = New System.Windows.Forms.Panel()
        Me.CheckBox_KeinRabatt = New System.Windows.Forms.CheckBox()
        Me.PictureBox_PreisPlanung = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label_PreisPlanung = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.CheckBox_AHKeinPreis = New System.Windows.Forms.CheckBox()
        Me.Panel_Lager = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox_Lagerstandswarnung = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel_Sonstiges = New System.Windows.Forms.Panel()
        Me.Button_AllergeneAendern = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label_FehlerhafterArtikelVorhanden = New System.Windows.Forms.Label()
        Me.Button_Aktualisieren = New System.Windows.Forms.Button()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.btn_sucheloeschen = New System.Windows.Forms.Button()
        Me.ContextMenuArtikelstammliste.SuspendLayout()
        Me.Panel_Alergene.SuspendLayout()
        Me.Panel_Modifikatoren.SuspendLayout()
        Me.Panel_Stammdaten.SuspendLayout()
        CType(Me.PictureBox_ArtNrDuplizieren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ArtNrPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ArtNrMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Gastroshop.SuspendLayout()
        CType(Me.PictureBox_ShopReihungPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_ShopReihungMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Produktfoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Preise.SuspendLayout()
        CType(Me.PictureBox_PreisPlanung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Lager.SuspendLayout()
        Me.Panel_Sonstiges.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_preis2
        '
        Me.lbl_preis2.AutoSize = True
        Me.lbl_preis2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_preis2.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_preis2.Location = New System.Drawing.Point(4, 50)
        Me.lbl_preis2.Name = "lbl_preis2"
        Me.lbl_preis2.Size = New System.Drawing.Size(53, 19)
        Me.lbl_preis2.TabIndex = 49
        Me.lbl_preis2.Text = "Preis 2:"
        '
        'TextBox_Preis2
        '
        Me.TextBox_Preis2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Preis2.Location = New System.Drawing.Point(173, 47)
        Me.TextBox_Preis2.Name = "TextBox_Preis2"
        Me.TextBox_Preis2.Size = New System.Drawing.Size(93, 24)
        Me.TextBox_Preis2.TabIndex = 11
        Me.TextBox_Preis2.TabStop = False
        Me.TextBox_Preis2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(4, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 19)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Normalverkaufspreis:"
        '
        'TextBox_Preis1
        '
        Me.TextBox_Preis1.BackColor = System.Drawing.Color.GreenYellow
        Me.TextBox_Preis1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Preis1.Location = New System.Drawing.Point(163, 128)
        Me.TextBox_Preis1.Name = "TextBox_Preis1"
        Me.TextBox_Preis1.Size = New System.Drawing.Size(84, 24)
        Me.TextBox_Preis1.TabIndex = 4
        Me.TextBox_Preis1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(4, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 19)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "EAN-Code(s):"
        '
        'TextBox_EAN
        '
        Me.TextBox_EAN.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_EAN.Location = New System.Drawing.Point(163, 213)
        Me.TextBox_EAN.MaxLength = 255
        Me.TextBox_EAN.Name = "TextBox_EAN"
        Me.TextBox_EAN.Size = New System.Drawing.Size(263, 24)
        Me.TextBox_EAN.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(4, 186)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 19)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "Artikel Zusatztext:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(4, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 19)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Artikelbezeichnung:"
        '
        'TextBox_Artikelbezeichnung
        '
        Me.TextBox_Artikelbezeichnung.BackColor = System.Drawing.Color.GreenYellow
        Me.TextBox_Artikelbezeichnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Artikelbezeichnung.Location = New System.Drawing.Point(163, 69)
        Me.TextBox_Artikelbezeichnung.MaxLength = 253
        Me.TextBox_Artikelbezeichnung.Name = "TextBox_Artikelbezeichnung"
        Me.TextBox_Artikelbezeichnung.Size = New System.Drawing.Size(263, 24)
        Me.TextBox_Artikelbezeichnung.TabIndex = 2
        '
        'TextBox_Artikelnummer
        '
        Me.TextBox_Artikelnummer.BackColor = System.Drawing.Color.GreenYellow
        Me.TextBox_Artikelnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Artikelnummer.Location = New System.Drawing.Point(193, 41)
        Me.TextBox_Artikelnummer.MaxLength = 254
        Me.TextBox_Artikelnummer.Name = "TextBox_Artikelnummer"
        Me.TextBox_Artikelnummer.Size = New System.Drawing.Size(77, 24)
        Me.TextBox_Artikelnummer.TabIndex = 1
        Me.TextBox_Artikelnummer.TabStop = False
        Me.TextBox_Artikelnummer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button4.Location = New System.Drawing.Point(316, 266)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(175, 35)
        Me.Button4.TabIndex = 78
        Me.Button4.TabStop = False
        Me.Button4.Text = "Bild löschen"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btn_bildaendern
        '
        Me.btn_bildaendern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_bildaendern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_bildaendern.Location = New System.Drawing.Point(316, 305)
        Me.btn_bildaendern.Name = "btn_bildaendern"
        Me.btn_bildaendern.Size = New System.Drawing.Size(175, 35)
        Me.btn_bildaendern.TabIndex = 77
        Me.btn_bildaendern.TabStop = False
        Me.btn_bildaendern.Text = "Bild suchen ..."
        Me.btn_bildaendern.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label20.Location = New System.Drawing.Point(7, 214)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(402, 19)
        Me.Label20.TabIndex = 76
        Me.Label20.Text = "Produktbild per Drag&&Drop oder über [Bild suchen] hinzufügen:"
        '
        'btn_Uebernehmen
        '
        Me.btn_Uebernehmen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Uebernehmen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Uebernehmen.Location = New System.Drawing.Point(648, 685)
        Me.btn_Uebernehmen.Name = "btn_Uebernehmen"
        Me.btn_Uebernehmen.Size = New System.Drawing.Size(221, 35)
        Me.btn_Uebernehmen.TabIndex = 29
        Me.btn_Uebernehmen.TabStop = False
        Me.btn_Uebernehmen.Text = "Artikel übernehmen"
        Me.btn_Uebernehmen.UseVisualStyleBackColor = True
        '
        'btn_verlassen
        '
        Me.btn_verlassen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_verlassen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_verlassen.Location = New System.Drawing.Point(875, 685)
        Me.btn_verlassen.Name = "btn_verlassen"
        Me.btn_verlassen.Size = New System.Drawing.Size(120, 35)
        Me.btn_verlassen.TabIndex = 28
        Me.btn_verlassen.TabStop = False
        Me.btn_verlassen.Text = "verlassen"
        Me.btn_verlassen.UseVisualStyleBackColor = True
        '
        'ComboBox_Artikelgruppe
        '
        Me.ComboBox_Artikelgruppe.BackColor = System.Drawing.Color.GreenYellow
        Me.ComboBox_Artikelgruppe.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Artikelgruppe.FormattingEnabled = True
        Me.ComboBox_Artikelgruppe.Location = New System.Drawing.Point(163, 97)
        Me.ComboBox_Artikelgruppe.Name = "ComboBox_Artikelgruppe"
        Me.ComboBox_Artikelgruppe.Size = New System.Drawing.Size(263, 27)
        Me.ComboBox_Artikelgruppe.TabIndex = 3
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label42.Location = New System.Drawing.Point(3, 44)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(103, 19)
        Me.Label42.TabIndex = 72
        Me.Label42.Text = "Artikelnummer:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label35.Location = New System.Drawing.Point(8, 50)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(91, 19)
        Me.Label35.TabIndex = 70
        Me.Label35.Text = "Shopreihung:"
        '
        'TextBox_Shopreihung
        '
        Me.TextBox_Shopreihung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Shopreihung.Location = New System.Drawing.Point(152, 47)
        Me.TextBox_Shopreihung.MaxLength = 5
        Me.TextBox_Shopreihung.Name = "TextBox_Shopreihung"
        Me.TextBox_Shopreihung.Size = New System.Drawing.Size(69, 24)
        Me.TextBox_Shopreihung.TabIndex = 7
        Me.TextBox_Shopreihung.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox_Modifikator
        '
        Me.CheckBox_Modifikator.AutoSize = True
        Me.CheckBox_Modifikator.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Modifikator.Location = New System.Drawing.Point(298, 267)
        Me.CheckBox_Modifikator.Name = "CheckBox_Modifikator"
        Me.CheckBox_Modifikator.Size = New System.Drawing.Size(140, 23)
        Me.CheckBox_Modifikator.TabIndex = 13
        Me.CheckBox_Modifikator.Text = "ist ein Modifikator"
        Me.CheckBox_Modifikator.UseVisualStyleBackColor = True
        '
        'CheckBox_Gutschein
        '
        Me.CheckBox_Gutschein.AutoSize = True
        Me.CheckBox_Gutschein.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Gutschein.Location = New System.Drawing.Point(162, 267)
        Me.CheckBox_Gutschein.Name = "CheckBox_Gutschein"
        Me.CheckBox_Gutschein.Size = New System.Drawing.Size(130, 23)
        Me.CheckBox_Gutschein.TabIndex = 12
        Me.CheckBox_Gutschein.Text = "ist ein Gutschein"
        Me.CheckBox_Gutschein.UseVisualStyleBackColor = True
        '
        'ComboBox_Speisenfolge
        '
        Me.ComboBox_Speisenfolge.BackColor = System.Drawing.Color.White
        Me.ComboBox_Speisenfolge.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Speisenfolge.FormattingEnabled = True
        Me.ComboBox_Speisenfolge.Location = New System.Drawing.Point(163, 156)
        Me.ComboBox_Speisenfolge.MaxLength = 255
        Me.ComboBox_Speisenfolge.Name = "ComboBox_Speisenfolge"
        Me.ComboBox_Speisenfolge.Size = New System.Drawing.Size(263, 27)
        Me.ComboBox_Speisenfolge.TabIndex = 6
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label23.Location = New System.Drawing.Point(4, 157)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 19)
        Me.Label23.TabIndex = 66
        Me.Label23.Text = "Speisenfolge:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label22.Location = New System.Drawing.Point(4, 100)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(95, 19)
        Me.Label22.TabIndex = 63
        Me.Label22.Text = "Artikelgruppe:"
        '
        'TextBox_Allergene
        '
        Me.TextBox_Allergene.Location = New System.Drawing.Point(143, 213)
        Me.TextBox_Allergene.MaxLength = 255
        Me.TextBox_Allergene.Multiline = True
        Me.TextBox_Allergene.Name = "TextBox_Allergene"
        Me.TextBox_Allergene.Size = New System.Drawing.Size(355, 74)
        Me.TextBox_Allergene.TabIndex = 30
        '
        'listview_Artikel
        '
        Me.listview_Artikel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.listview_Artikel.ContextMenuStrip = Me.ContextMenuArtikelstammliste
        Me.listview_Artikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.listview_Artikel.FullRowSelect = True
        Me.listview_Artikel.GridLines = True
        Me.listview_Artikel.HideSelection = False
        Me.listview_Artikel.Location = New System.Drawing.Point(12, 46)
        Me.listview_Artikel.Name = "listview_Artikel"
        Me.listview_Artikel.ShowItemToolTips = True
        Me.listview_Artikel.Size = New System.Drawing.Size(984, 218)
        Me.listview_Artikel.TabIndex = 33
        Me.listview_Artikel.TabStop = False
        Me.listview_Artikel.UseCompatibleStateImageBehavior = False
        Me.listview_Artikel.View = System.Windows.Forms.View.Details
        '
        'ContextMenuArtikelstammliste
        '
        Me.ContextMenuArtikelstammliste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripMenuItem17, Me.ToolStripSeparator1, Me.ArtikellisteKomplettDruckenToolStripMenuItem, Me.ArtikellisteKomplettExportierenToolStripMenuItem1, Me.ArtikelAusCSVImportierenToolStripMenuItem, Me.ToolStripSeparator2, Me.EtikettenDruckenToolStripMenuItem})
        Me.ContextMenuArtikelstammliste.Name = "ContextMenuStripLagerListen"
        Me.ContextMenuArtikelstammliste.Size = New System.Drawing.Size(244, 148)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(243, 22)
        Me.ToolStripMenuItem16.Text = "Artikelliste Ansicht drucken"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(243, 22)
        Me.ToolStripMenuItem17.Text = "Artikelliste Ansicht exportieren"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(240, 6)
        '
        'ArtikellisteKomplettDruckenToolStripMenuItem
        '
        Me.ArtikellisteKomplettDruckenToolStripMenuItem.Name = "ArtikellisteKomplettDruckenToolStripMenuItem"
        Me.ArtikellisteKomplettDruckenToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.ArtikellisteKomplettDruckenToolStripMenuItem.Text = "Artikelliste komplett drucken"
        '
        'ArtikellisteKomplettExportierenToolStripMenuItem1
        '
        Me.ArtikellisteKomplettExportierenToolStripMenuItem1.Name = "ArtikellisteKomplettExportierenToolStripMenuItem1"
        Me.ArtikellisteKomplettExportierenToolStripMenuItem1.Size = New System.Drawing.Size(243, 22)
        Me.ArtikellisteKomplettExportierenToolStripMenuItem1.Text = "Artikelliste komplett exportieren"
        '
        'ArtikelAusCSVImportierenToolStripMenuItem
        '
        Me.ArtikelAusCSVImportierenToolStripMenuItem.Name = "ArtikelAusCSVImportierenToolStripMenuItem"
        Me.ArtikelAusCSVImportierenToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.ArtikelAusCSVImportierenToolStripMenuItem.Text = "Artikel aus CSV importieren"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(240, 6)
        '
        'EtikettenDruckenToolStripMenuItem
        '
        Me.EtikettenDruckenToolStripMenuItem.Name = "EtikettenDruckenToolStripMenuItem"
        Me.EtikettenDruckenToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.EtikettenDruckenToolStripMenuItem.Text = "Etiketten drucken"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(283, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 19)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Suche:"
        '
        'TextBox_suche
        '
        Me.TextBox_suche.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TextBox_suche.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TextBox_suche.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_suche.Location = New System.Drawing.Point(339, 10)
        Me.TextBox_suche.Name = "TextBox_suche"
        Me.TextBox_suche.Size = New System.Drawing.Size(221, 24)
        Me.TextBox_suche.TabIndex = 42
        Me.TextBox_suche.TabStop = False
        '
        'Label_Artikelanzahl
        '
        Me.Label_Artikelanzahl.AutoSize = True
        Me.Label_Artikelanzahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Artikelanzahl.Location = New System.Drawing.Point(850, 13)
        Me.Label_Artikelanzahl.Name = "Label_Artikelanzahl"
        Me.Label_Artikelanzahl.Size = New System.Drawing.Size(139, 19)
        Me.Label_Artikelanzahl.TabIndex = 44
        Me.Label_Artikelanzahl.Text = "233 von 1255 Artikel"
        '
        'TextBox_spanne
        '
        Me.TextBox_spanne.BackColor = System.Drawing.Color.OrangeRed
        Me.TextBox_spanne.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_spanne.Location = New System.Drawing.Point(285, 220)
        Me.TextBox_spanne.Name = "TextBox_spanne"
        Me.TextBox_spanne.Size = New System.Drawing.Size(199, 24)
        Me.TextBox_spanne.TabIndex = 89
        Me.TextBox_spanne.TabStop = False
        Me.TextBox_spanne.Text = "Spanne 2,50 (100%)"
        Me.TextBox_spanne.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(422, 306)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 19)
        Me.Label11.TabIndex = 88
        Me.Label11.Text = "%"
        '
        'TextBox_StaffelProzente
        '
        Me.TextBox_StaffelProzente.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_StaffelProzente.Location = New System.Drawing.Point(349, 303)
        Me.TextBox_StaffelProzente.Name = "TextBox_StaffelProzente"
        Me.TextBox_StaffelProzente.Size = New System.Drawing.Size(67, 24)
        Me.TextBox_StaffelProzente.TabIndex = 86
        Me.TextBox_StaffelProzente.TabStop = False
        Me.TextBox_StaffelProzente.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label10.Location = New System.Drawing.Point(281, 306)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 19)
        Me.Label10.TabIndex = 87
        Me.Label10.Text = "Rabatt:"
        '
        'TextBox_StaffelMenge
        '
        Me.TextBox_StaffelMenge.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_StaffelMenge.Location = New System.Drawing.Point(173, 303)
        Me.TextBox_StaffelMenge.Name = "TextBox_StaffelMenge"
        Me.TextBox_StaffelMenge.Size = New System.Drawing.Size(93, 24)
        Me.TextBox_StaffelMenge.TabIndex = 84
        Me.TextBox_StaffelMenge.TabStop = False
        Me.TextBox_StaffelMenge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(4, 306)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 19)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "Mengenstaffel:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label21.Location = New System.Drawing.Point(281, 199)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(0, 19)
        Me.Label21.TabIndex = 76
        '
        'ComboBox_Steuer6
        '
        Me.ComboBox_Steuer6.BackColor = System.Drawing.Color.White
        Me.ComboBox_Steuer6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Steuer6.FormattingEnabled = True
        Me.ComboBox_Steuer6.Location = New System.Drawing.Point(349, 166)
        Me.ComboBox_Steuer6.Name = "ComboBox_Steuer6"
        Me.ComboBox_Steuer6.Size = New System.Drawing.Size(67, 27)
        Me.ComboBox_Steuer6.TabIndex = 21
        Me.ComboBox_Steuer6.TabStop = False
        '
        'ComboBox_Steuer5
        '
        Me.ComboBox_Steuer5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Steuer5.FormattingEnabled = True
        Me.ComboBox_Steuer5.Location = New System.Drawing.Point(349, 136)
        Me.ComboBox_Steuer5.Name = "ComboBox_Steuer5"
        Me.ComboBox_Steuer5.Size = New System.Drawing.Size(67, 27)
        Me.ComboBox_Steuer5.TabIndex = 20
        Me.ComboBox_Steuer5.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label17.Location = New System.Drawing.Point(281, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 19)
        Me.Label17.TabIndex = 73
        Me.Label17.Text = "Steuer:"
        '
        'TextBox_Preis6
        '
        Me.TextBox_Preis6.BackColor = System.Drawing.Color.White
        Me.TextBox_Preis6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Preis6.Location = New System.Drawing.Point(173, 167)
        Me.TextBox_Preis6.Name = "TextBox_Preis6"
        Me.TextBox_Preis6.Size = New System.Drawing.Size(93, 24)
        Me.TextBox_Preis6.TabIndex = 15
        Me.TextBox_Preis6.TabStop = False
        Me.TextBox_Preis6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label19.Location = New System.Drawing.Point(4, 170)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(115, 19)
        Me.Label19.TabIndex = 71
        Me.Label19.Text = "Außer Haus (AH):"
        '
        'TextBox_Preis5
        '
        Me.TextBox_Preis5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Preis5.Location = New System.Drawing.Point(173, 137)
        Me.TextBox_Preis5.Name = "TextBox_Preis5"
        Me.TextBox_Preis5.Size = New System.Drawing.Size(93, 24)
        Me.TextBox_Preis5.TabIndex = 14
        Me.TextBox_Preis5.TabStop = False
        Me.TextBox_Preis5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_preis5
        '
        Me.lbl_preis5.AutoSize = True
        Me.lbl_preis5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_preis5.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_preis5.Location = New System.Drawing.Point(4, 140)
        Me.lbl_preis5.Name = "lbl_preis5"
        Me.lbl_preis5.Size = New System.Drawing.Size(53, 19)
        Me.lbl_preis5.TabIndex = 69
        Me.lbl_preis5.Text = "Preis 5:"
        '
        'TextBox_EK
        '
        Me.TextBox_EK.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_EK.Location = New System.Drawing.Point(173, 220)
        Me.TextBox_EK.Name = "TextBox_EK"
        Me.TextBox_EK.Size = New System.Drawing.Size(93, 24)
        Me.TextBox_EK.TabIndex = 16
        Me.TextBox_EK.TabStop = False
        Me.TextBox_EK.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label16.Location = New System.Drawing.Point(4, 226)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(129, 19)
        Me.Label16.TabIndex = 67
        Me.Label16.Text = "Einkaufspreis netto:"
        '
        'ComboBox_Steuer4
        '
        Me.ComboBox_Steuer4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Steuer4.FormattingEnabled = True
        Me.ComboBox_Steuer4.Location = New System.Drawing.Point(349, 106)
        Me.ComboBox_Steuer4.Name = "ComboBox_Steuer4"
        Me.ComboBox_Steuer4.Size = New System.Drawing.Size(67, 27)
        Me.ComboBox_Steuer4.TabIndex = 19
        Me.ComboBox_Steuer4.TabStop = False
        '
        'ComboBox_Steuer3
        '
        Me.ComboBox_Steuer3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Steuer3.FormattingEnabled = True
        Me.ComboBox_Steuer3.Location = New System.Drawing.Point(349, 76)
        Me.ComboBox_Steuer3.Name = "ComboBox_Steuer3"
        Me.ComboBox_Steuer3.Size = New System.Drawing.Size(67, 27)
        Me.ComboBox_Steuer3.TabIndex = 18
        Me.ComboBox_Steuer3.TabStop = False
        '
        'ComboBox_Steuer2
        '
        Me.ComboBox_Steuer2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Steuer2.FormattingEnabled = True
        Me.ComboBox_Steuer2.Location = New System.Drawing.Point(349, 46)
        Me.ComboBox_Steuer2.Name = "ComboBox_Steuer2"
        Me.ComboBox_Steuer2.Size = New System.Drawing.Size(67, 27)
        Me.ComboBox_Steuer2.TabIndex = 17
        Me.ComboBox_Steuer2.TabStop = False
        '
        'TextBox_Preis4
        '
        Me.TextBox_Preis4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Preis4.Location = New System.Drawing.Point(173, 107)
        Me.TextBox_Preis4.Name = "TextBox_Preis4"
        Me.TextBox_Preis4.Size = New System.Drawing.Size(93, 24)
        Me.TextBox_Preis4.TabIndex = 13
        Me.TextBox_Preis4.TabStop = False
        Me.TextBox_Preis4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_preis4
        '
        Me.lbl_preis4.AutoSize = True
        Me.lbl_preis4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_preis4.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_preis4.Location = New System.Drawing.Point(4, 109)
        Me.lbl_preis4.Name = "lbl_preis4"
        Me.lbl_preis4.Size = New System.Drawing.Size(53, 19)
        Me.lbl_preis4.TabIndex = 53
        Me.lbl_preis4.Text = "Preis 4:"
        '
        'TextBox_Preis3
        '
        Me.TextBox_Preis3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Preis3.Location = New System.Drawing.Point(173, 77)
        Me.TextBox_Preis3.Name = "TextBox_Preis3"
        Me.TextBox_Preis3.Size = New System.Drawing.Size(93, 24)
        Me.TextBox_Preis3.TabIndex = 12
        Me.TextBox_Preis3.TabStop = False
        Me.TextBox_Preis3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_preis3
        '
        Me.lbl_preis3.AutoSize = True
        Me.lbl_preis3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_preis3.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_preis3.Location = New System.Drawing.Point(3, 80)
        Me.lbl_preis3.Name = "lbl_preis3"
        Me.lbl_preis3.Size = New System.Drawing.Size(53, 19)
        Me.lbl_preis3.TabIndex = 51
        Me.lbl_preis3.Text = "Preis 3:"
        '
        'CheckBox_VariablerVerkaufspreis
        '
        Me.CheckBox_VariablerVerkaufspreis.AutoSize = True
        Me.CheckBox_VariablerVerkaufspreis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_VariablerVerkaufspreis.Location = New System.Drawing.Point(162, 244)
        Me.CheckBox_VariablerVerkaufspreis.Name = "CheckBox_VariablerVerkaufspreis"
        Me.CheckBox_VariablerVerkaufspreis.Size = New System.Drawing.Size(93, 23)
        Me.CheckBox_VariablerVerkaufspreis.TabIndex = 10
        Me.CheckBox_VariablerVerkaufspreis.Text = "freier Preis"
        Me.CheckBox_VariablerVerkaufspreis.UseVisualStyleBackColor = True
        '
        'ComboBox_Steuer1
        '
        Me.ComboBox_Steuer1.BackColor = System.Drawing.Color.GreenYellow
        Me.ComboBox_Steuer1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Steuer1.FormattingEnabled = True
        Me.ComboBox_Steuer1.Location = New System.Drawing.Point(347, 126)
        Me.ComboBox_Steuer1.Name = "ComboBox_Steuer1"
        Me.ComboBox_Steuer1.Size = New System.Drawing.Size(79, 27)
        Me.ComboBox_Steuer1.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label15.Location = New System.Drawing.Point(249, 131)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 19)
        Me.Label15.TabIndex = 56
        Me.Label15.Text = "Steuersatz %:"
        '
        'CheckBox_NurFolgeArtikel
        '
        Me.CheckBox_NurFolgeArtikel.AutoSize = True
        Me.CheckBox_NurFolgeArtikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_NurFolgeArtikel.Location = New System.Drawing.Point(143, 154)
        Me.CheckBox_NurFolgeArtikel.Name = "CheckBox_NurFolgeArtikel"
        Me.CheckBox_NurFolgeArtikel.Size = New System.Drawing.Size(97, 23)
        Me.CheckBox_NurFolgeArtikel.TabIndex = 86
        Me.CheckBox_NurFolgeArtikel.Text = "kein Popup"
        Me.CheckBox_NurFolgeArtikel.UseVisualStyleBackColor = True
        '
        'TextBox_FolgeartikelOpt
        '
        Me.TextBox_FolgeartikelOpt.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_FolgeartikelOpt.Location = New System.Drawing.Point(143, 70)
        Me.TextBox_FolgeartikelOpt.MaxLength = 255
        Me.TextBox_FolgeartikelOpt.Multiline = True
        Me.TextBox_FolgeartikelOpt.Name = "TextBox_FolgeartikelOpt"
        Me.TextBox_FolgeartikelOpt.Size = New System.Drawing.Size(322, 79)
        Me.TextBox_FolgeartikelOpt.TabIndex = 83
        '
        'btn_zwingend
        '
        Me.btn_zwingend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_zwingend.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_zwingend.Location = New System.Drawing.Point(471, 71)
        Me.btn_zwingend.Name = "btn_zwingend"
        Me.btn_zwingend.Size = New System.Drawing.Size(27, 23)
        Me.btn_zwingend.TabIndex = 85
        Me.btn_zwingend.TabStop = False
        Me.btn_zwingend.Text = "?"
        Me.btn_zwingend.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label43.Location = New System.Drawing.Point(4, 73)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(136, 19)
        Me.Label43.TabIndex = 84
        Me.Label43.Text = "Folgeartikel optional:"
        '
        'btn_Folgeartikel
        '
        Me.btn_Folgeartikel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Folgeartikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Folgeartikel.Location = New System.Drawing.Point(471, 42)
        Me.btn_Folgeartikel.Name = "btn_Folgeartikel"
        Me.btn_Folgeartikel.Size = New System.Drawing.Size(27, 23)
        Me.btn_Folgeartikel.TabIndex = 82
        Me.btn_Folgeartikel.TabStop = False
        Me.btn_Folgeartikel.Text = "?"
        Me.btn_Folgeartikel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(4, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 19)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Folgeartikel fix:"
        '
        'TextBox_Folgeartikel
        '
        Me.TextBox_Folgeartikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Folgeartikel.Location = New System.Drawing.Point(143, 42)
        Me.TextBox_Folgeartikel.MaxLength = 255
        Me.TextBox_Folgeartikel.Name = "TextBox_Folgeartikel"
        Me.TextBox_Folgeartikel.Size = New System.Drawing.Size(322, 24)
        Me.TextBox_Folgeartikel.TabIndex = 70
        '
        'btn_Druckerzuweisung2
        '
        Me.btn_Druckerzuweisung2.BackColor = System.Drawing.Color.White
        Me.btn_Druckerzuweisung2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Druckerzuweisung2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Druckerzuweisung2.Location = New System.Drawing.Point(397, 378)
        Me.btn_Druckerzuweisung2.Name = "btn_Druckerzuweisung2"
        Me.btn_Druckerzuweisung2.Size = New System.Drawing.Size(29, 26)
        Me.btn_Druckerzuweisung2.TabIndex = 18
        Me.btn_Druckerzuweisung2.Text = ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btn_Druckerzuweisung2.UseVisualStyleBackColor = False
        '
        'btn_Druckerzuweisung1
        '
        Me.btn_Druckerzuweisung1.BackColor = System.Drawing.Color.White
        Me.btn_Druckerzuweisung1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Druckerzuweisung1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Druckerzuweisung1.Location = New System.Drawing.Point(397, 348)
        Me.btn_Druckerzuweisung1.Name = "btn_Druckerzuweisung1"
        Me.btn_Druckerzuweisung1.Size = New System.Drawing.Size(29, 26)
        Me.btn_Druckerzuweisung1.TabIndex = 16
        Me.btn_Druckerzuweisung1.Text = ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btn_Druckerzuweisung1.UseVisualStyleBackColor = False
        '
        'CheckBox_BelegdruckGlobal
        '
        Me.CheckBox_BelegdruckGlobal.AutoSize = True
        Me.CheckBox_BelegdruckGlobal.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_BelegdruckGlobal.Location = New System.Drawing.Point(339, 320)
        Me.CheckBox_BelegdruckGlobal.Name = "CheckBox_BelegdruckGlobal"
        Me.CheckBox_BelegdruckGlobal.Size = New System.Drawing.Size(87, 23)
        Me.CheckBox_BelegdruckGlobal.TabIndex = 14
        Me.CheckBox_BelegdruckGlobal.Text = "aktivieren"
        Me.CheckBox_BelegdruckGlobal.UseVisualStyleBackColor = True
        '
        'ComboBox_Bondrucker2
        '
        Me.ComboBox_Bondrucker2.BackColor = System.Drawing.Color.White
        Me.ComboBox_Bondrucker2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Bondrucker2.FormattingEnabled = True
        Me.ComboBox_Bondrucker2.Location = New System.Drawing.Point(159, 378)
        Me.ComboBox_Bondrucker2.Name = "ComboBox_Bondrucker2"
        Me.ComboBox_Bondrucker2.Size = New System.Drawing.Size(233, 27)
        Me.ComboBox_Bondrucker2.TabIndex = 17
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label27.Location = New System.Drawing.Point(4, 379)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(98, 19)
        Me.Label27.TabIndex = 82
        Me.Label27.Text = "2. Bondrucker:"
        '
        'ComboBox_Bondrucker1
        '
        Me.ComboBox_Bondrucker1.BackColor = System.Drawing.Color.White
        Me.ComboBox_Bondrucker1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Bondrucker1.FormattingEnabled = True
        Me.ComboBox_Bondrucker1.Location = New System.Drawing.Point(159, 348)
        Me.ComboBox_Bondrucker1.Name = "ComboBox_Bondrucker1"
        Me.ComboBox_Bondrucker1.Size = New System.Drawing.Size(233, 27)
        Me.ComboBox_Bondrucker1.TabIndex = 15
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label28.Location = New System.Drawing.Point(4, 351)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(98, 19)
        Me.Label28.TabIndex = 79
        Me.Label28.Text = "1. Bondrucker:"
        '
        'ListView_Rezeptur
        '
        Me.ListView_Rezeptur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_Rezeptur.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_Rezeptur.FullRowSelect = True
        Me.ListView_Rezeptur.GridLines = True
        Me.ListView_Rezeptur.HideSelection = False
        Me.ListView_Rezeptur.Location = New System.Drawing.Point(11, 252)
        Me.ListView_Rezeptur.Name = "ListView_Rezeptur"
        Me.ListView_Rezeptur.Size = New System.Drawing.Size(481, 93)
        Me.ListView_Rezeptur.TabIndex = 89
        Me.ListView_Rezeptur.TabStop = False
        Me.ListView_Rezeptur.UseCompatibleStateImageBehavior = False
        Me.ListView_Rezeptur.View = System.Windows.Forms.View.Details
        '
        'btn_rezeptur
        '
        Me.btn_rezeptur.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_rezeptur.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_rezeptur.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_rezeptur.ForeColor = System.Drawing.Color.White
        Me.btn_rezeptur.Location = New System.Drawing.Point(306, 215)
        Me.btn_rezeptur.Name = "btn_rezeptur"
        Me.btn_rezeptur.Size = New System.Drawing.Size(186, 34)
        Me.btn_rezeptur.TabIndex = 31
        Me.btn_rezeptur.TabStop = False
        Me.btn_rezeptur.Text = "Rezeptur/Stücklisten"
        Me.btn_rezeptur.UseVisualStyleBackColor = False
        '
        'ComboBox_Gebinde
        '
        Me.ComboBox_Gebinde.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Gebinde.FormattingEnabled = True
        Me.ComboBox_Gebinde.Items.AddRange(New Object() {"Flasche", "Dose", "Portion", "Liter", "Zentiliter", "", "Stück", "Paar", "Kiste", "Karton", "Palette", "Tonne", "Kilogramm", "Gramm"})
        Me.ComboBox_Gebinde.Location = New System.Drawing.Point(196, 219)
        Me.ComboBox_Gebinde.Name = "ComboBox_Gebinde"
        Me.ComboBox_Gebinde.Size = New System.Drawing.Size(100, 27)
        Me.ComboBox_Gebinde.TabIndex = 28
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label24.Location = New System.Drawing.Point(7, 222)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(165, 19)
        Me.Label24.TabIndex = 83
        Me.Label24.Text = "Gebinde für die Rezeptur:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label34.Location = New System.Drawing.Point(4, 107)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(196, 19)
        Me.Label34.TabIndex = 79
        Me.Label34.Text = "Mindestlagerstand (alle Lager):"
        '
        'TextBox_Mindestlagerstand
        '
        Me.TextBox_Mindestlagerstand.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Mindestlagerstand.Location = New System.Drawing.Point(225, 104)
        Me.TextBox_Mindestlagerstand.Name = "TextBox_Mindestlagerstand"
        Me.TextBox_Mindestlagerstand.Size = New System.Drawing.Size(71, 24)
        Me.TextBox_Mindestlagerstand.TabIndex = 26
        '
        'CheckBox_LagerstandAufArtikeltaste
        '
        Me.CheckBox_LagerstandAufArtikeltaste.AutoSize = True
        Me.CheckBox_LagerstandAufArtikeltaste.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_LagerstandAufArtikeltaste.Location = New System.Drawing.Point(8, 134)
        Me.CheckBox_LagerstandAufArtikeltaste.Name = "CheckBox_LagerstandAufArtikeltaste"
        Me.CheckBox_LagerstandAufArtikeltaste.Size = New System.Drawing.Size(211, 23)
        Me.CheckBox_LagerstandAufArtikeltaste.TabIndex = 29
        Me.CheckBox_LagerstandAufArtikeltaste.TabStop = False
        Me.CheckBox_LagerstandAufArtikeltaste.Text = "Unterschreitungswarnung ab "
        Me.CheckBox_LagerstandAufArtikeltaste.UseVisualStyleBackColor = True
        '
        'TextBox_Lager3
        '
        Me.TextBox_Lager3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Lager3.Location = New System.Drawing.Point(379, 76)
        Me.TextBox_Lager3.Name = "TextBox_Lager3"
        Me.TextBox_Lager3.Size = New System.Drawing.Size(71, 24)
        Me.TextBox_Lager3.TabIndex = 25
        '
        'TextBox_Lager1
        '
        Me.TextBox_Lager1.BackColor = System.Drawing.Color.White
        Me.TextBox_Lager1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Lager1.Location = New System.Drawing.Point(225, 76)
        Me.TextBox_Lager1.Name = "TextBox_Lager1"
        Me.TextBox_Lager1.Size = New System.Drawing.Size(71, 24)
        Me.TextBox_Lager1.TabIndex = 23
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label29.Location = New System.Drawing.Point(4, 79)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(149, 19)
        Me.Label29.TabIndex = 71
        Me.Label29.Text = "Lagerstand (L1/L2/L3):"
        '
        'TextBox_Lager2
        '
        Me.TextBox_Lager2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Lager2.Location = New System.Drawing.Point(302, 76)
        Me.TextBox_Lager2.Name = "TextBox_Lager2"
        Me.TextBox_Lager2.Size = New System.Drawing.Size(71, 24)
        Me.TextBox_Lager2.TabIndex = 24
        '
        'ComboBox_Lieferant
        '
        Me.ComboBox_Lieferant.BackColor = System.Drawing.Color.White
        Me.ComboBox_Lieferant.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Lieferant.FormattingEnabled = True
        Me.ComboBox_Lieferant.Location = New System.Drawing.Point(225, 45)
        Me.ComboBox_Lieferant.MaxLength = 255
        Me.ComboBox_Lieferant.Name = "ComboBox_Lieferant"
        Me.ComboBox_Lieferant.Size = New System.Drawing.Size(268, 27)
        Me.ComboBox_Lieferant.TabIndex = 22
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label25.Location = New System.Drawing.Point(4, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(66, 19)
        Me.Label25.TabIndex = 66
        Me.Label25.Text = "Lieferant:"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel_Alergene
        '
        Me.Panel_Alergene.BackColor = System.Drawing.Color.White
        Me.Panel_Alergene.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Alergene.Controls.Add(Me.Label38)
        Me.Panel_Alergene.Controls.Add(Me.Label33)
        Me.Panel_Alergene.Controls.Add(Me.ListView_Allergene)
        Me.Panel_Alergene.Controls.Add(Me.btn_AllergeneSchliessen)
        Me.Panel_Alergene.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Alergene.Location = New System.Drawing.Point(1727, 12)
        Me.Panel_Alergene.Name = "Panel_Alergene"
        Me.Panel_Alergene.Size = New System.Drawing.Size(331, 505)
        Me.Panel_Alergene.TabIndex = 68
        Me.Panel_Alergene.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(3, 10)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(113, 28)
        Me.Label38.TabIndex = 95
        Me.Label38.Text = "Allergene"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label33.Location = New System.Drawing.Point(5, 42)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(264, 19)
        Me.Label33.TabIndex = 94
        Me.Label33.Text = "Hinzufügen und Entfernen mit Mausklick:"
        '
        'ListView_Allergene
        '
        Me.ListView_Allergene.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_Allergene.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_Allergene.FullRowSelect = True
        Me.ListView_Allergene.GridLines = True
        Me.ListView_Allergene.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_Allergene.HideSelection = False
        Me.ListView_Allergene.Location = New System.Drawing.Point(10, 67)
        Me.ListView_Allergene.Name = "ListView_Allergene"
        Me.ListView_Allergene.ShowItemToolTips = True
        Me.ListView_Allergene.Size = New System.Drawing.Size(311, 364)
        Me.ListView_Allergene.TabIndex = 92
        Me.ListView_Allergene.TabStop = False
        Me.ListView_Allergene.UseCompatibleStateImageBehavior = False
        Me.ListView_Allergene.View = System.Windows.Forms.View.Details
        '
        'btn_AllergeneSchliessen
        '
        Me.btn_AllergeneSchliessen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_AllergeneSchliessen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_AllergeneSchliessen.Location = New System.Drawing.Point(10, 438)
        Me.btn_AllergeneSchliessen.Name = "btn_AllergeneSchliessen"
        Me.btn_AllergeneSchliessen.Size = New System.Drawing.Size(311, 58)
        Me.btn_AllergeneSchliessen.TabIndex = 91
        Me.btn_AllergeneSchliessen.TabStop = False
        Me.btn_AllergeneSchliessen.Text = "Allergene Liste schließen"
        Me.btn_AllergeneSchliessen.UseVisualStyleBackColor = True
        '
        'Panel_Modifikatoren
        '
        Me.Panel_Modifikatoren.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Modifikatoren.Controls.Add(Me.Label39)
        Me.Panel_Modifikatoren.Controls.Add(Me.Label45)
        Me.Panel_Modifikatoren.Controls.Add(Me.ListView_Modifikatoren)
        Me.Panel_Modifikatoren.Controls.Add(Me.Button2)
        Me.Panel_Modifikatoren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Panel_Modifikatoren.Location = New System.Drawing.Point(2087, 13)
        Me.Panel_Modifikatoren.Name = "Panel_Modifikatoren"
        Me.Panel_Modifikatoren.Size = New System.Drawing.Size(331, 504)
        Me.Panel_Modifikatoren.TabIndex = 69
        Me.Panel_Modifikatoren.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(3, 10)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(166, 28)
        Me.Label39.TabIndex = 96
        Me.Label39.Text = "Modifikatoren"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label45.Location = New System.Drawing.Point(5, 42)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(264, 19)
        Me.Label45.TabIndex = 93
        Me.Label45.Text = "Hinzufügen und Entfernen mit Mausklick:"
        '
        'ListView_Modifikatoren
        '
        Me.ListView_Modifikatoren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_Modifikatoren.FullRowSelect = True
        Me.ListView_Modifikatoren.GridLines = True
        Me.ListView_Modifikatoren.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_Modifikatoren.HideSelection = False
        Me.ListView_Modifikatoren.Location = New System.Drawing.Point(10, 67)
        Me.ListView_Modifikatoren.Name = "ListView_Modifikatoren"
        Me.ListView_Modifikatoren.ShowItemToolTips = True
        Me.ListView_Modifikatoren.Size = New System.Drawing.Size(311, 363)
        Me.ListView_Modifikatoren.TabIndex = 92
        Me.ListView_Modifikatoren.TabStop = False
        Me.ListView_Modifikatoren.UseCompatibleStateImageBehavior = False
        Me.ListView_Modifikatoren.View = System.Windows.Forms.View.Details
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button2.Location = New System.Drawing.Point(10, 437)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(311, 58)
        Me.Button2.TabIndex = 91
        Me.Button2.TabStop = False
        Me.Button2.Text = "Modifikatoren / Infoartikel Liste schließen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel_Stammdaten
        '
        Me.Panel_Stammdaten.BackColor = System.Drawing.Color.White
        Me.Panel_Stammdaten.Controls.Add(Me.CheckBox_Waagenartikel)
        Me.Panel_Stammdaten.Controls.Add(Me.btn_Druckerzuweisung2)
        Me.Panel_Stammdaten.Controls.Add(Me.Label36)
        Me.Panel_Stammdaten.Controls.Add(Me.btn_DruckerStapelzuweisung)
        Me.Panel_Stammdaten.Controls.Add(Me.btn_Druckerzuweisung1)
        Me.Panel_Stammdaten.Controls.Add(Me.PictureBox_ArtNrDuplizieren)
        Me.Panel_Stammdaten.Controls.Add(Me.PictureBox_ArtNrPlus)
        Me.Panel_Stammdaten.Controls.Add(Me.Label27)
        Me.Panel_Stammdaten.Controls.Add(Me.PictureBox_ArtNrMinus)
        Me.Panel_Stammdaten.Controls.Add(Me.CheckBox_BelegdruckGlobal)
        Me.Panel_Stammdaten.Controls.Add(Me.TextBox_ArtikelZusatztext)
        Me.Panel_Stammdaten.Controls.Add(Me.ComboBox_Bondrucker2)
        Me.Panel_Stammdaten.Controls.Add(Me.Label8)
        Me.Panel_Stammdaten.Controls.Add(Me.Label42)
        Me.Panel_Stammdaten.Controls.Add(Me.TextBox_Artikelnummer)
        Me.Panel_Stammdaten.Controls.Add(Me.TextBox_EAN)
        Me.Panel_Stammdaten.Controls.Add(Me.ComboBox_Bondrucker1)
        Me.Panel_Stammdaten.Controls.Add(Me.Label22)
        Me.Panel_Stammdaten.Controls.Add(Me.btn_speichern)
        Me.Panel_Stammdaten.Controls.Add(Me.ComboBox_Artikelgruppe)
        Me.Panel_Stammdaten.Controls.Add(Me.TextBox_Artikelbezeichnung)
        Me.Panel_Stammdaten.Controls.Add(Me.Label28)
        Me.Panel_Stammdaten.Controls.Add(Me.Label23)
        Me.Panel_Stammdaten.Controls.Add(Me.CheckBox_VariablerVerkaufspreis)
        Me.Panel_Stammdaten.Controls.Add(Me.Label2)
        Me.Panel_Stammdaten.Controls.Add(Me.TextBox_Preis1)
        Me.Panel_Stammdaten.Controls.Add(Me.ComboBox_Speisenfolge)
        Me.Panel_Stammdaten.Controls.Add(Me.CheckBox_Modifikator)
        Me.Panel_Stammdaten.Controls.Add(Me.Label3)
        Me.Panel_Stammdaten.Controls.Add(Me.Label4)
        Me.Panel_Stammdaten.Controls.Add(Me.CheckBox_Gutschein)
        Me.Panel_Stammdaten.Controls.Add(Me.btn_neuerArtikel)
        Me.Panel_Stammdaten.Controls.Add(Me.Label6)
        Me.Panel_Stammdaten.Controls.Add(Me.Label15)
        Me.Panel_Stammdaten.Controls.Add(Me.ComboBox_Steuer1)
        Me.Panel_Stammdaten.Location = New System.Drawing.Point(13, 273)
        Me.Panel_Stammdaten.Name = "Panel_Stammdaten"
        Me.Panel_Stammdaten.Size = New System.Drawing.Size(446, 450)
        Me.Panel_Stammdaten.TabIndex = 181
        '
        'CheckBox_Waagenartikel
        '
        Me.CheckBox_Waagenartikel.AutoSize = True
        Me.CheckBox_Waagenartikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Waagenartikel.Location = New System.Drawing.Point(298, 244)
        Me.CheckBox_Waagenartikel.Name = "CheckBox_Waagenartikel"
        Me.CheckBox_Waagenartikel.Size = New System.Drawing.Size(115, 23)
        Me.CheckBox_Waagenartikel.TabIndex = 11
        Me.CheckBox_Waagenartikel.Text = "Waagenartikel"
        Me.CheckBox_Waagenartikel.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(3, 314)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(223, 28)
        Me.Label36.TabIndex = 186
        Me.Label36.Text = "Interner Belegdruck"
        '
        'btn_DruckerStapelzuweisung
        '
        Me.btn_DruckerStapelzuweisung.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_DruckerStapelzuweisung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_DruckerStapelzuweisung.Image = My.Resources.Resources.sendenempfangen
        Me.btn_DruckerStapelzuweisung.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_DruckerStapelzuweisung.Location = New System.Drawing.Point(158, 408)
        Me.btn_DruckerStapelzuweisung.Name = "btn_DruckerStapelzuweisung"
        Me.btn_DruckerStapelzuweisung.Size = New System.Drawing.Size(268, 35)
        Me.btn_DruckerStapelzuweisung.TabIndex = 19
        Me.btn_DruckerStapelzuweisung.Text = " automatische Zuordnung"
        Me.btn_DruckerStapelzuweisung.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_DruckerStapelzuweisung.UseVisualStyleBackColor = True
        '
        'PictureBox_ArtNrDuplizieren
        '
        Me.PictureBox_ArtNrDuplizieren.Image = My.Resources.Resources.foldericon
        Me.PictureBox_ArtNrDuplizieren.Location = New System.Drawing.Point(309, 45)
        Me.PictureBox_ArtNrDuplizieren.Name = "PictureBox_ArtNrDuplizieren"
        Me.PictureBox_ArtNrDuplizieren.Size = New System.Drawing.Size(20, 16)
        Me.PictureBox_ArtNrDuplizieren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_ArtNrDuplizieren.TabIndex = 185
        Me.PictureBox_ArtNrDuplizieren.TabStop = False
        '
        'PictureBox_ArtNrPlus
        '
        Me.PictureBox_ArtNrPlus.Image = My.Resources.Resources.Pfeil_rechts
        Me.PictureBox_ArtNrPlus.Location = New System.Drawing.Point(275, 41)
        Me.PictureBox_ArtNrPlus.Name = "PictureBox_ArtNrPlus"
        Me.PictureBox_ArtNrPlus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ArtNrPlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ArtNrPlus.TabIndex = 184
        Me.PictureBox_ArtNrPlus.TabStop = False
        '
        'PictureBox_ArtNrMinus
        '
        Me.PictureBox_ArtNrMinus.Image = My.Resources.Resources.Pfeil_links
        Me.PictureBox_ArtNrMinus.Location = New System.Drawing.Point(162, 41)
        Me.PictureBox_ArtNrMinus.Name = "PictureBox_ArtNrMinus"
        Me.PictureBox_ArtNrMinus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ArtNrMinus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ArtNrMinus.TabIndex = 183
        Me.PictureBox_ArtNrMinus.TabStop = False
        '
        'TextBox_ArtikelZusatztext
        '
        Me.TextBox_ArtikelZusatztext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_ArtikelZusatztext.Location = New System.Drawing.Point(163, 186)
        Me.TextBox_ArtikelZusatztext.MaxLength = 255
        Me.TextBox_ArtikelZusatztext.Name = "TextBox_ArtikelZusatztext"
        Me.TextBox_ArtikelZusatztext.Size = New System.Drawing.Size(263, 24)
        Me.TextBox_ArtikelZusatztext.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 28)
        Me.Label8.TabIndex = 76
        Me.Label8.Text = "Stammdaten"
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_speichern.ForeColor = System.Drawing.Color.Black
        Me.btn_speichern.Image = My.Resources.Resources.floppyicon16
        Me.btn_speichern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_speichern.Location = New System.Drawing.Point(8, 249)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(142, 35)
        Me.btn_speichern.TabIndex = 9
        Me.btn_speichern.Text = " Artikel speichern"
        Me.btn_speichern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_speichern.UseVisualStyleBackColor = False
        '
        'btn_neuerArtikel
        '
        Me.btn_neuerArtikel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_neuerArtikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_neuerArtikel.Image = My.Resources.Resources.Button_neuefunktionen
        Me.btn_neuerArtikel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_neuerArtikel.Location = New System.Drawing.Point(336, 41)
        Me.btn_neuerArtikel.Name = "btn_neuerArtikel"
        Me.btn_neuerArtikel.Size = New System.Drawing.Size(90, 24)
        Me.btn_neuerArtikel.TabIndex = 58
        Me.btn_neuerArtikel.TabStop = False
        Me.btn_neuerArtikel.Text = " Neu"
        Me.btn_neuerArtikel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_neuerArtikel.UseVisualStyleBackColor = True
        '
        'Panel_Gastroshop
        '
        Me.Panel_Gastroshop.BackColor = System.Drawing.Color.White
        Me.Panel_Gastroshop.Controls.Add(Me.PictureBox_ShopReihungPlus)
        Me.Panel_Gastroshop.Controls.Add(Me.PictureBox_ShopReihungMinus)
        Me.Panel_Gastroshop.Controls.Add(Me.TextBox_Webtext)
        Me.Panel_Gastroshop.Controls.Add(Me.Label31)
        Me.Panel_Gastroshop.Controls.Add(Me.Label_BildZuGross)
        Me.Panel_Gastroshop.Controls.Add(Me.Label12)
        Me.Panel_Gastroshop.Controls.Add(Me.Label9)
        Me.Panel_Gastroshop.Controls.Add(Me.TextBox_Shopreihung)
        Me.Panel_Gastroshop.Controls.Add(Me.Label35)
        Me.Panel_Gastroshop.Controls.Add(Me.Label20)
        Me.Panel_Gastroshop.Controls.Add(Me.PictureBox_Produktfoto)
        Me.Panel_Gastroshop.Controls.Add(Me.btn_bildaendern)
        Me.Panel_Gastroshop.Controls.Add(Me.Button4)
        Me.Panel_Gastroshop.Location = New System.Drawing.Point(1034, 373)
        Me.Panel_Gastroshop.Name = "Panel_Gastroshop"
        Me.Panel_Gastroshop.Size = New System.Drawing.Size(521, 354)
        Me.Panel_Gastroshop.TabIndex = 182
        '
        'PictureBox_ShopReihungPlus
        '
        Me.PictureBox_ShopReihungPlus.Image = My.Resources.Resources.Pfeil_rechts
        Me.PictureBox_ShopReihungPlus.Location = New System.Drawing.Point(226, 47)
        Me.PictureBox_ShopReihungPlus.Name = "PictureBox_ShopReihungPlus"
        Me.PictureBox_ShopReihungPlus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ShopReihungPlus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ShopReihungPlus.TabIndex = 186
        Me.PictureBox_ShopReihungPlus.TabStop = False
        '
        'PictureBox_ShopReihungMinus
        '
        Me.PictureBox_ShopReihungMinus.Image = My.Resources.Resources.Pfeil_links
        Me.PictureBox_ShopReihungMinus.Location = New System.Drawing.Point(121, 47)
        Me.PictureBox_ShopReihungMinus.Name = "PictureBox_ShopReihungMinus"
        Me.PictureBox_ShopReihungMinus.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox_ShopReihungMinus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_ShopReihungMinus.TabIndex = 185
        Me.PictureBox_ShopReihungMinus.TabStop = False
        '
        'TextBox_Webtext
        '
        Me.TextBox_Webtext.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Webtext.Location = New System.Drawing.Point(121, 75)
        Me.TextBox_Webtext.MaxLength = 255
        Me.TextBox_Webtext.Multiline = True
        Me.TextBox_Webtext.Name = "TextBox_Webtext"
        Me.TextBox_Webtext.Size = New System.Drawing.Size(372, 120)
        Me.TextBox_Webtext.TabIndex = 82
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label31.Location = New System.Drawing.Point(8, 78)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(93, 38)
        Me.Label31.TabIndex = 81
        Me.Label31.Text = "Shop-Text:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(255 Zeichen)"
        '
        'Label_BildZuGross
        '
        Me.Label_BildZuGross.BackColor = System.Drawing.Color.OrangeRed
        Me.Label_BildZuGross.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_BildZuGross.ForeColor = System.Drawing.Color.White
        Me.Label_BildZuGross.Location = New System.Drawing.Point(10, 236)
        Me.Label_BildZuGross.Name = "Label_BildZuGross"
        Me.Label_BildZuGross.Size = New System.Drawing.Size(105, 83)
        Me.Label_BildZuGross.TabIndex = 80
        Me.Label_BildZuGross.Text = "Bild ist zu groß!"
        Me.Label_BildZuGross.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(271, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(219, 19)
        Me.Label12.TabIndex = 79
        Me.Label12.Text = "1= oben / 999 = unten / 0 = kein"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(218, 28)
        Me.Label9.TabIndex = 76
        Me.Label9.Text = "Gastro Online Shop"
        '
        'PictureBox_Produktfoto
        '
        Me.PictureBox_Produktfoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Produktfoto.Image = My.Resources.Resources.foto
        Me.PictureBox_Produktfoto.Location = New System.Drawing.Point(121, 236)
        Me.PictureBox_Produktfoto.Name = "PictureBox_Produktfoto"
        Me.PictureBox_Produktfoto.Size = New System.Drawing.Size(178, 104)
        Me.PictureBox_Produktfoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox_Produktfoto.TabIndex = 75
        Me.PictureBox_Produktfoto.TabStop = False
        '
        'Button_MenuePreise
        '
        Me.Button_MenuePreise.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_MenuePreise.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MenuePreise.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MenuePreise.ForeColor = System.Drawing.Color.White
        Me.Button_MenuePreise.Location = New System.Drawing.Point(475, 270)
        Me.Button_MenuePreise.Name = "Button_MenuePreise"
        Me.Button_MenuePreise.Size = New System.Drawing.Size(106, 35)
        Me.Button_MenuePreise.TabIndex = 183
        Me.Button_MenuePreise.TabStop = False
        Me.Button_MenuePreise.Text = "Preise"
        Me.Button_MenuePreise.UseVisualStyleBackColor = False
        '
        'Button_MenueLager
        '
        Me.Button_MenueLager.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MenueLager.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MenueLager.Location = New System.Drawing.Point(582, 270)
        Me.Button_MenueLager.Name = "Button_MenueLager"
        Me.Button_MenueLager.Size = New System.Drawing.Size(151, 35)
        Me.Button_MenueLager.TabIndex = 184
        Me.Button_MenueLager.TabStop = False
        Me.Button_MenueLager.Text = "Lager/Rezeptur"
        Me.Button_MenueLager.UseVisualStyleBackColor = True
        '
        'Button_MenueSonstiges
        '
        Me.Button_MenueSonstiges.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MenueSonstiges.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MenueSonstiges.Location = New System.Drawing.Point(734, 270)
        Me.Button_MenueSonstiges.Name = "Button_MenueSonstiges"
        Me.Button_MenueSonstiges.Size = New System.Drawing.Size(101, 35)
        Me.Button_MenueSonstiges.TabIndex = 185
        Me.Button_MenueSonstiges.TabStop = False
        Me.Button_MenueSonstiges.Text = "Sonstiges"
        Me.Button_MenueSonstiges.UseVisualStyleBackColor = True
        '
        'Button_MenueGastroshop
        '
        Me.Button_MenueGastroshop.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MenueGastroshop.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MenueGastroshop.Location = New System.Drawing.Point(836, 270)
        Me.Button_MenueGastroshop.Name = "Button_MenueGastroshop"
        Me.Button_MenueGastroshop.Size = New System.Drawing.Size(160, 35)
        Me.Button_MenueGastroshop.TabIndex = 186
        Me.Button_MenueGastroshop.TabStop = False
        Me.Button_MenueGastroshop.Text = "Gastro Online Shop"
        Me.Button_MenueGastroshop.UseVisualStyleBackColor = True
        '
        'Panel_Preise
        '
        Me.Panel_Preise.BackColor = System.Drawing.Color.White
        Me.Panel_Preise.Controls.Add(Me.CheckBox_KeinRabatt)
        Me.Panel_Preise.Controls.Add(Me.PictureBox_PreisPlanung)
        Me.Panel_Preise.Controls.Add(Me.Panel3)
        Me.Panel_Preise.Controls.Add(Me.Panel2)
        Me.Panel_Preise.Controls.Add(Me.Panel1)
        Me.Panel_Preise.Controls.Add(Me.Label_PreisPlanung)
        Me.Panel_Preise.Controls.Add(Me.Label48)
        Me.Panel_Preise.Controls.Add(Me.Label51)
        Me.Panel_Preise.Controls.Add(Me.Label50)
        Me.Panel_Preise.Controls.Add(Me.Label49)
        Me.Panel_Preise.Controls.Add(Me.Label47)
        Me.Panel_Preise.Controls.Add(Me.TextBox_spanne)
        Me.Panel_Preise.Controls.Add(Me.Label46)
        Me.Panel_Preise.Controls.Add(Me.Label11)
        Me.Panel_Preise.Controls.Add(Me.lbl_preis2)
        Me.Panel_Preise.Controls.Add(Me.TextBox_StaffelProzente)
        Me.Panel_Preise.Controls.Add(Me.TextBox_Preis2)
        Me.Panel_Preise.Controls.Add(Me.TextBox_Preis6)
        Me.Panel_Preise.Controls.Add(Me.Label10)
        Me.Panel_Preise.Controls.Add(Me.lbl_preis3)
        Me.Panel_Preise.Controls.Add(Me.TextBox_StaffelMenge)
        Me.Panel_Preise.Controls.Add(Me.TextBox_Preis3)
        Me.Panel_Preise.Controls.Add(Me.Label7)
        Me.Panel_Preise.Controls.Add(Me.lbl_preis4)
        Me.Panel_Preise.Controls.Add(Me.TextBox_Preis4)
        Me.Panel_Preise.Controls.Add(Me.ComboBox_Steuer2)
        Me.Panel_Preise.Controls.Add(Me.ComboBox_Steuer3)
        Me.Panel_Preise.Controls.Add(Me.ComboBox_Steuer4)
        Me.Panel_Preise.Controls.Add(Me.Label16)
        Me.Panel_Preise.Controls.Add(Me.Label21)
        Me.Panel_Preise.Controls.Add(Me.TextBox_EK)
        Me.Panel_Preise.Controls.Add(Me.ComboBox_Steuer6)
        Me.Panel_Preise.Controls.Add(Me.lbl_preis5)
        Me.Panel_Preise.Controls.Add(Me.ComboBox_Steuer5)
        Me.Panel_Preise.Controls.Add(Me.TextBox_Preis5)
        Me.Panel_Preise.Controls.Add(Me.Label17)
        Me.Panel_Preise.Controls.Add(Me.Label19)
        Me.Panel_Preise.Controls.Add(Me.CheckBox_AHKeinPreis)
        Me.Panel_Preise.Location = New System.Drawing.Point(475, 323)
        Me.Panel_Preise.Name = "Panel_Preise"
        Me.Panel_Preise.Size = New System.Drawing.Size(521, 354)
        Me.Panel_Preise.TabIndex = 187
        '
        'CheckBox_KeinRabatt
        '
        Me.CheckBox_KeinRabatt.AutoSize = True
        Me.CheckBox_KeinRabatt.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_KeinRabatt.Location = New System.Drawing.Point(349, 9)
        Me.CheckBox_KeinRabatt.Name = "CheckBox_KeinRabatt"
        Me.CheckBox_KeinRabatt.Size = New System.Drawing.Size(155, 23)
        Me.CheckBox_KeinRabatt.TabIndex = 187
        Me.CheckBox_KeinRabatt.TabStop = False
        Me.CheckBox_KeinRabatt.Text = "nicht rabattierbar (K)"
        Me.CheckBox_KeinRabatt.UseVisualStyleBackColor = True
        '
        'PictureBox_PreisPlanung
        '
        Me.PictureBox_PreisPlanung.Image = My.Resources.Resources.uhrschwarz12
        Me.PictureBox_PreisPlanung.Location = New System.Drawing.Point(438, 120)
        Me.PictureBox_PreisPlanung.Name = "PictureBox_PreisPlanung"
        Me.PictureBox_PreisPlanung.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox_PreisPlanung.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_PreisPlanung.TabIndex = 181
        Me.PictureBox_PreisPlanung.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(431, 119)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 30)
        Me.Panel3.TabIndex = 186
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(420, 149)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(12, 1)
        Me.Panel2.TabIndex = 185
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(420, 118)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(12, 1)
        Me.Panel1.TabIndex = 184
        '
        'Label_PreisPlanung
        '
        Me.Label_PreisPlanung.AutoSize = True
        Me.Label_PreisPlanung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_PreisPlanung.Location = New System.Drawing.Point(435, 134)
        Me.Label_PreisPlanung.Name = "Label_PreisPlanung"
        Me.Label_PreisPlanung.Size = New System.Drawing.Size(83, 19)
        Me.Label_PreisPlanung.TabIndex = 182
        Me.Label_PreisPlanung.Text = "Preis planen"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(2, 265)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(332, 28)
        Me.Label48.TabIndex = 95
        Me.Label48.Text = "Mengenrabatte / Staffelpreise"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label51.Location = New System.Drawing.Point(281, 81)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(52, 19)
        Me.Label51.TabIndex = 94
        Me.Label51.Text = "Steuer:"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label50.Location = New System.Drawing.Point(281, 110)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(52, 19)
        Me.Label50.TabIndex = 93
        Me.Label50.Text = "Steuer:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label49.Location = New System.Drawing.Point(281, 140)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(52, 19)
        Me.Label49.TabIndex = 92
        Me.Label49.Text = "Steuer:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label47.Location = New System.Drawing.Point(281, 170)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(52, 19)
        Me.Label47.TabIndex = 90
        Me.Label47.Text = "Steuer:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(3, 1)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(164, 28)
        Me.Label46.TabIndex = 76
        Me.Label46.Text = "Weitere Preise"
        '
        'CheckBox_AHKeinPreis
        '
        Me.CheckBox_AHKeinPreis.AutoSize = True
        Me.CheckBox_AHKeinPreis.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_AHKeinPreis.Location = New System.Drawing.Point(173, 194)
        Me.CheckBox_AHKeinPreis.Name = "CheckBox_AHKeinPreis"
        Me.CheckBox_AHKeinPreis.Size = New System.Drawing.Size(217, 23)
        Me.CheckBox_AHKeinPreis.TabIndex = 183
        Me.CheckBox_AHKeinPreis.TabStop = False
        Me.CheckBox_AHKeinPreis.Text = "bei AH keine Preisänderung (K)"
        Me.CheckBox_AHKeinPreis.UseVisualStyleBackColor = True
        '
        'Panel_Lager
        '
        Me.Panel_Lager.BackColor = System.Drawing.Color.White
        Me.Panel_Lager.Controls.Add(Me.Label26)
        Me.Panel_Lager.Controls.Add(Me.Label13)
        Me.Panel_Lager.Controls.Add(Me.TextBox_Lagerstandswarnung)
        Me.Panel_Lager.Controls.Add(Me.Label18)
        Me.Panel_Lager.Controls.Add(Me.ListView_Rezeptur)
        Me.Panel_Lager.Controls.Add(Me.btn_rezeptur)
        Me.Panel_Lager.Controls.Add(Me.ComboBox_Gebinde)
        Me.Panel_Lager.Controls.Add(Me.Label14)
        Me.Panel_Lager.Controls.Add(Me.Label24)
        Me.Panel_Lager.Controls.Add(Me.ComboBox_Lieferant)
        Me.Panel_Lager.Controls.Add(Me.Label25)
        Me.Panel_Lager.Controls.Add(Me.TextBox_Lager2)
        Me.Panel_Lager.Controls.Add(Me.Label34)
        Me.Panel_Lager.Controls.Add(Me.Label29)
        Me.Panel_Lager.Controls.Add(Me.TextBox_Mindestlagerstand)
        Me.Panel_Lager.Controls.Add(Me.TextBox_Lager1)
        Me.Panel_Lager.Controls.Add(Me.TextBox_Lager3)
        Me.Panel_Lager.Controls.Add(Me.CheckBox_LagerstandAufArtikeltaste)
        Me.Panel_Lager.Location = New System.Drawing.Point(1034, 10)
        Me.Panel_Lager.Name = "Panel_Lager"
        Me.Panel_Lager.Size = New System.Drawing.Size(521, 354)
        Me.Panel_Lager.TabIndex = 188
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Gray
        Me.Label26.Location = New System.Drawing.Point(302, 156)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(127, 19)
        Me.Label26.TabIndex = 95
        Me.Label26.Text = "* gilt für alle Artikel"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 184)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(221, 28)
        Me.Label13.TabIndex = 94
        Me.Label13.Text = "Rezeptur/Stückliste"
        '
        'TextBox_Lagerstandswarnung
        '
        Me.TextBox_Lagerstandswarnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Lagerstandswarnung.Location = New System.Drawing.Point(225, 132)
        Me.TextBox_Lagerstandswarnung.MaxLength = 3
        Me.TextBox_Lagerstandswarnung.Name = "TextBox_Lagerstandswarnung"
        Me.TextBox_Lagerstandswarnung.Size = New System.Drawing.Size(71, 24)
        Me.TextBox_Lagerstandswarnung.TabIndex = 92
        Me.TextBox_Lagerstandswarnung.Text = "0"
        Me.TextBox_Lagerstandswarnung.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label18.Location = New System.Drawing.Point(302, 137)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(189, 19)
        Me.Label18.TabIndex = 93
        Me.Label18.Text = "Einheiten* (0=immer warnen)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 1)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(141, 28)
        Me.Label14.TabIndex = 76
        Me.Label14.Text = "Lagerstände"
        '
        'Panel_Sonstiges
        '
        Me.Panel_Sonstiges.BackColor = System.Drawing.Color.White
        Me.Panel_Sonstiges.Controls.Add(Me.Button_AllergeneAendern)
        Me.Panel_Sonstiges.Controls.Add(Me.Label30)
        Me.Panel_Sonstiges.Controls.Add(Me.TextBox_Allergene)
        Me.Panel_Sonstiges.Controls.Add(Me.CheckBox_NurFolgeArtikel)
        Me.Panel_Sonstiges.Controls.Add(Me.Label37)
        Me.Panel_Sonstiges.Controls.Add(Me.TextBox_FolgeartikelOpt)
        Me.Panel_Sonstiges.Controls.Add(Me.btn_zwingend)
        Me.Panel_Sonstiges.Controls.Add(Me.Label43)
        Me.Panel_Sonstiges.Controls.Add(Me.btn_Folgeartikel)
        Me.Panel_Sonstiges.Controls.Add(Me.Label1)
        Me.Panel_Sonstiges.Controls.Add(Me.TextBox_Folgeartikel)
        Me.Panel_Sonstiges.Location = New System.Drawing.Point(1602, 296)
        Me.Panel_Sonstiges.Name = "Panel_Sonstiges"
        Me.Panel_Sonstiges.Size = New System.Drawing.Size(532, 354)
        Me.Panel_Sonstiges.TabIndex = 189
        '
        'Button_AllergeneAendern
        '
        Me.Button_AllergeneAendern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AllergeneAendern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_AllergeneAendern.Location = New System.Drawing.Point(143, 290)
        Me.Button_AllergeneAendern.Name = "Button_AllergeneAendern"
        Me.Button_AllergeneAendern.Size = New System.Drawing.Size(172, 35)
        Me.Button_AllergeneAendern.TabIndex = 88
        Me.Button_AllergeneAendern.TabStop = False
        Me.Button_AllergeneAendern.Text = "ändern ..."
        Me.Button_AllergeneAendern.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label30.Location = New System.Drawing.Point(4, 212)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(89, 38)
        Me.Label30.TabIndex = 87
        Me.Label30.Text = "Allergene" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Inhaltsstoffe:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(3, 1)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(114, 28)
        Me.Label37.TabIndex = 76
        Me.Label37.Text = "Sonstiges"
        '
        'Label_FehlerhafterArtikelVorhanden
        '
        Me.Label_FehlerhafterArtikelVorhanden.AutoSize = True
        Me.Label_FehlerhafterArtikelVorhanden.BackColor = System.Drawing.Color.OrangeRed
        Me.Label_FehlerhafterArtikelVorhanden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_FehlerhafterArtikelVorhanden.ForeColor = System.Drawing.Color.White
        Me.Label_FehlerhafterArtikelVorhanden.Location = New System.Drawing.Point(644, 13)
        Me.Label_FehlerhafterArtikelVorhanden.Name = "Label_FehlerhafterArtikelVorhanden"
        Me.Label_FehlerhafterArtikelVorhanden.Size = New System.Drawing.Size(200, 19)
        Me.Label_FehlerhafterArtikelVorhanden.TabIndex = 191
        Me.Label_FehlerhafterArtikelVorhanden.Text = "Fehlerhafter Artikel vorhanden!"
        Me.Label_FehlerhafterArtikelVorhanden.Visible = False
        '
        'Button_Aktualisieren
        '
        Me.Button_Aktualisieren.BackColor = System.Drawing.Color.White
        Me.Button_Aktualisieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Aktualisieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Aktualisieren.Image = My.Resources.Resources.aktualisieren
        Me.Button_Aktualisieren.Location = New System.Drawing.Point(600, 10)
        Me.Button_Aktualisieren.Name = "Button_Aktualisieren"
        Me.Button_Aktualisieren.Size = New System.Drawing.Size(28, 24)
        Me.Button_Aktualisieren.TabIndex = 190
        Me.Button_Aktualisieren.TabStop = False
        Me.Button_Aktualisieren.UseVisualStyleBackColor = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(12, 4)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 180
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_loeschen
        '
        Me.btn_loeschen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_loeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_loeschen.ForeColor = System.Drawing.Color.White
        Me.btn_loeschen.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_loeschen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen.Location = New System.Drawing.Point(475, 685)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(167, 35)
        Me.btn_loeschen.TabIndex = 59
        Me.btn_loeschen.TabStop = False
        Me.btn_loeschen.Text = " Artikel löschen"
        Me.btn_loeschen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_loeschen.UseVisualStyleBackColor = False
        '
        'btn_sucheloeschen
        '
        Me.btn_sucheloeschen.BackColor = System.Drawing.Color.White
        Me.btn_sucheloeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_sucheloeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_sucheloeschen.Image = My.Resources.Resources.papierkorbschwarz16hoch
        Me.btn_sucheloeschen.Location = New System.Drawing.Point(566, 10)
        Me.btn_sucheloeschen.Name = "btn_sucheloeschen"
        Me.btn_sucheloeschen.Size = New System.Drawing.Size(28, 24)
        Me.btn_sucheloeschen.TabIndex = 57
        Me.btn_sucheloeschen.TabStop = False
        Me.btn_sucheloeschen.UseVisualStyleBackColor = False
        '
        'frm_Artikelstamm
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(2491, 729)
        Me.Controls.Add(Me.Label_FehlerhafterArtikelVorhanden)
        Me.Controls.Add(Me.Button_Aktualisieren)
        Me.Controls.Add(Me.Panel_Sonstiges)
        Me.Controls.Add(Me.Panel_Alergene)
        Me.Controls.Add(Me.Panel_Modifikatoren)
        Me.Controls.Add(Me.Panel_Lager)
        Me.Controls.Add(Me.Panel_Preise)
        Me.Controls.Add(Me.Button_MenueGastroshop)
        Me.Controls.Add(Me.Button_MenueSonstiges)
        Me.Controls.Add(Me.Button_MenueLager)
        Me.Controls.Add(Me.Button_MenuePreise)
        Me.Controls.Add(Me.Panel_Gastroshop)
        Me.Controls.Add(Me.Panel_Stammdaten)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.btn_Uebernehmen)
        Me.Controls.Add(Me.btn_verlassen)
        Me.Controls.Add(Me.btn_loeschen)
        Me.Controls.Add(Me.btn_sucheloeschen)
        Me.Controls.Add(Me.Label_Artikelanzahl)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox_suche)
        Me.Controls.Add(Me.listview_Artikel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 768)
        Me.Name = "frm_Artikelstamm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Artikelstamm bearbeiten"
        Me.ContextMenuArtikelstammliste.ResumeLayout(False)
        Me.Panel_Alergene.ResumeLayout(False)
        Me.Panel_Alergene.PerformLayout()
        Me.Panel_Modifikatoren.ResumeLayout(False)
        Me.Panel_Modifikatoren.PerformLayout()
        Me.Panel_Stammdaten.ResumeLayout(False)
        Me.Panel_Stammdaten.PerformLayout()
        CType(Me.PictureBox_ArtNrDuplizieren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ArtNrPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ArtNrMinus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Gastroshop.ResumeLayout(False)
        Me.Panel_Gastroshop.PerformLayout()
        CType(Me.PictureBox_ShopReihungPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_ShopReihungMinus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Produktfoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Preise.ResumeLayout(False)
        Me.Panel_Preise.PerformLayout()
        CType(Me.PictureBox_PreisPlanung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Lager.ResumeLayout(False)
        Me.Panel_Lager.PerformLayout()
        Me.Panel_Sonstiges.ResumeLayout(False)
        Me.Panel_Sonstiges.PerformLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
