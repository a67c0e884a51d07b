Partial Class frm_buchen
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_buchen))
        Me.Panel_Bereich0 = New System.Windows.Forms.Panel()
        Me.Panel_Bereich1 = New System.Windows.Forms.Panel()
        Me.btn_storno = New System.Windows.Forms.Button()
        Me.ListView_Buchung = New System.Windows.Forms.ListView()
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.textbox_statusmeldungen = New System.Windows.Forms.TextBox()
        Me.btn_modifizieren = New System.Windows.Forms.Button()
        Me.btn_zahlenblock = New System.Windows.Forms.Button()
        Me.Label_ = New System.Windows.Forms.Label()
        Me.Panel_TischTeilung = New System.Windows.Forms.Panel()
        Me.Button_SitzplaetzeZusammenfuehren = New System.Windows.Forms.Button()
        Me.pic_xXunten1 = New System.Windows.Forms.PictureBox()
        Me.btn_TischTeilAbbrechen = New System.Windows.Forms.Button()
        Me.btn_TischTeil10 = New System.Windows.Forms.Button()
        Me.btn_TischTeil9 = New System.Windows.Forms.Button()
        Me.btn_TischTeil8 = New System.Windows.Forms.Button()
        Me.btn_TischTeil7 = New System.Windows.Forms.Button()
        Me.btn_TischTeil6 = New System.Windows.Forms.Button()
        Me.btn_TischTeil5 = New System.Windows.Forms.Button()
        Me.btn_TischTeil4 = New System.Windows.Forms.Button()
        Me.btn_TischTeil3 = New System.Windows.Forms.Button()
        Me.btn_TischTeil2 = New System.Windows.Forms.Button()
        Me.btn_TischTeil1 = New System.Windows.Forms.Button()
        Me.btn_TischTeil0 = New System.Windows.Forms.Button()
        Me.Panel_Ziffernblock = New System.Windows.Forms.Panel()
        Me.lbl_Info2 = New System.Windows.Forms.Label()
        Me.btn_lock = New System.Windows.Forms.Button()
        Me.btn_komma = New System.Windows.Forms.Button()
        Me.btn_0 = New System.Windows.Forms.Button()
        Me.btn_3 = New System.Windows.Forms.Button()
        Me.btn_2 = New System.Windows.Forms.Button()
        Me.btn_1 = New System.Windows.Forms.Button()
        Me.btn_6 = New System.Windows.Forms.Button()
        Me.btn_5 = New System.Windows.Forms.Button()
        Me.btn_4 = New System.Windows.Forms.Button()
        Me.btn_9 = New System.Windows.Forms.Button()
        Me.btn_8 = New System.Windows.Forms.Button()
        Me.btn_7 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.btn_Plus1Stueck = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel_Bereich2 = New System.Windows.Forms.Panel()
        Me.btn_focus = New System.Windows.Forms.Button()
        Me.Panel_modifizieren = New System.Windows.Forms.Panel()
        Me.Panel_TrennlinieInModifizieren = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_spezifisch = New System.Windows.Forms.Button()
        Me.lbl_MehrWenigerMultiplikator = New System.Windows.Forms.Label()
        Me.btn_tastatur = New System.Windows.Forms.Button()
        Me.btn_weniger = New System.Windows.Forms.Button()
        Me.btn_mehr = New System.Windows.Forms.Button()
        Me.btn_ohne = New System.Windows.Forms.Button()
        Me.btn_artikelabwaehlen = New System.Windows.Forms.Button()
        Me.btn_mit = New System.Windows.Forms.Button()
        Me.btn_Speisenfolge10 = New System.Windows.Forms.Button()
        Me.btn_Speisenfolge9 = New System.Windows.Forms.Button()
        Me.btn_Speisenfolge8 = New System.Windows.Forms.Button()
        Me.btn_Speisenfolge7 = New System.Windows.Forms.Button()
        Me.TextBox_Individuell = New System.Windows.Forms.TextBox()
        Me.btn_grafisch = New System.Windows.Forms.Button()
        Me.btn_preisaendern = New System.Windows.Forms.Button()
        Me.btn_Speisenfolge1 = New System.Windows.Forms.Button()
        Me.btn_alle = New System.Windows.Forms.Button()
        Me.btn_Speisenfolge6 = New System.Windows.Forms.Button()
        Me.btn_Speisenfolge5 = New System.Windows.Forms.Button()
        Me.btn_Speisenfolge4 = New System.Windows.Forms.Button()
        Me.btn_Speisenfolge3 = New System.Windows.Forms.Button()
        Me.btn_Speisenfolge2 = New System.Windows.Forms.Button()
        Me.ListView_Modifikatoren = New System.Windows.Forms.ListView()
        Me.btn_abbrechen = New System.Windows.Forms.Button()
        Me.lbl_Artikel = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel_Splitt = New System.Windows.Forms.Panel()
        Me.Button_SplittAbbruch = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button_SplittZahlart5 = New System.Windows.Forms.Button()
        Me.Button_SplittZahlart4 = New System.Windows.Forms.Button()
        Me.Button_SplittZahlart3 = New System.Windows.Forms.Button()
        Me.Button_SplittZahlart2 = New System.Windows.Forms.Button()
        Me.Button_SplittZahlart1 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.TextBox_MengeZielTisch = New System.Windows.Forms.TextBox()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.PictureBox_Pfeillinks = New System.Windows.Forms.PictureBox()
        Me.btn_AufZielTischVerschieben = New System.Windows.Forms.Button()
        Me.lbl_rechts = New System.Windows.Forms.Label()
        Me.lbl_links = New System.Windows.Forms.Label()
        Me.btn_TeilmengenAnzeigen = New System.Windows.Forms.Button()
        Me.lbl_ziel = New System.Windows.Forms.Label()
        Me.lbl_quelle = New System.Windows.Forms.Label()
        Me.ListView_rechts = New System.Windows.Forms.ListView()
        Me.ListView_links = New System.Windows.Forms.ListView()
        Me.btnr_10 = New System.Windows.Forms.Button()
        Me.btnr_9 = New System.Windows.Forms.Button()
        Me.btnr_8 = New System.Windows.Forms.Button()
        Me.btnr_7 = New System.Windows.Forms.Button()
        Me.btnr_1 = New System.Windows.Forms.Button()
        Me.btnr_0 = New System.Windows.Forms.Button()
        Me.btnr_6 = New System.Windows.Forms.Button()
        Me.btnr_5 = New System.Windows.Forms.Button()
        Me.btnr_4 = New System.Windows.Forms.Button()
        Me.btnr_3 = New System.Windows.Forms.Button()
        Me.btnr_2 = New System.Windows.Forms.Button()
        Me.btnl_10 = New System.Windows.Forms.Button()
        Me.btnl_9 = New System.Windows.Forms.Button()
        Me.btnl_8 = New System.Windows.Forms.Button()
        Me.btnl_7 = New System.Windows.Forms.Button()
        Me.btnl_1 = New System.Windows.Forms.Button()
        Me.btnl_0 = New System.Windows.Forms.Button()
        Me.btnl_6 = New System.Windows.Forms.Button()
        Me.btnl_5 = New System.Windows.Forms.Button()
        Me.btnl_4 = New System.Windows.Forms.Button()
        Me.btnl_3 = New System.Windows.Forms.Button()
        Me.btnl_2 = New System.Windows.Forms.Button()
        Me.btn_SplittSchliessen = New System.Windows.Forms.Button()
        Me.PictureBox_PfeilRechts = New System.Windows.Forms.PictureBox()
        Me.Panel_Allergiker = New System.Windows.Forms.Panel()
        Me.CheckBox_Allergikerleer = New System.Windows.Forms.CheckBox()
        Me.btn_allergikerabbrechen = New System.Windows.Forms.Button()
        Me.btn_allergikerbuchen = New System.Windows.Forms.Button()
        Me.ListView_Allergiker = New System.Windows.Forms.ListView()
        Me.lbl_Allergikersuche_Untertitel = New System.Windows.Forms.Label()
        Me.ComboBox_Allergen4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Allergen3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Allergen2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Allergen1 = New System.Windows.Forms.ComboBox()
        Me.lbl_TitelAllergikersuche = New System.Windows.Forms.Label()
        Me.RichTextBox_kundemmemo = New System.Windows.Forms.RichTextBox()
        Me.Panel_TSESignierung = New System.Windows.Forms.Panel()
        Me.PictureBox_TSE = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip_Buchen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BuchungslisteGrößeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KleinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MittelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrossToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuchungslisteHöheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NiedrigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HochToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BildschirmteilungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KleinToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrossToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnsichtAufStandardwerteZurücksetzenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FunktionAbbrechnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Schnellauswahl = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button_Zahlartenausfuehren = New System.Windows.Forms.Button()
        Me.ListView_Zahlarten = New System.Windows.Forms.ListView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button_SchnellauswahlAlleFunktionen = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button_SchnellauswahlAbbrechen = New System.Windows.Forms.Button()
        Me.Button_Schnellauswahl_Start = New System.Windows.Forms.Button()
        Me.Button_SchnellauswahlRabatt = New System.Windows.Forms.Button()
        Me.Panel_HinterSplitt = New System.Windows.Forms.Panel()
        Me.PictureBox_Kundenkarte = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Stammgast = New System.Windows.Forms.PictureBox()
        Me.PictureBox_HappyHour = New System.Windows.Forms.PictureBox()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_vorschauschliessen = New System.Windows.Forms.Button()
        Me.ListView_Buchungsdetails = New System.Windows.Forms.ListView()
        Me.Panel_Bereich1.SuspendLayout()
        Me.Panel_TischTeilung.SuspendLayout()
        CType(Me.pic_xXunten1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Ziffernblock.SuspendLayout()
        Me.Panel_modifizieren.SuspendLayout()
        Me.Panel_Splitt.SuspendLayout()
        CType(Me.PictureBox_Pfeillinks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_PfeilRechts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Allergiker.SuspendLayout()
        Me.Panel_TSESignierung.SuspendLayout()
        CType(Me.PictureBox_TSE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Buchen.SuspendLayout()
        Me.Panel_Schnellauswahl.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Kundenkarte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Stammgast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_HappyHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Bereich0
        '
        Me.Panel_Bereich0.BackColor = System.Drawing.Color.White
        Me.Panel_Bereich0.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel_Bereich0.Location = New System.Drawing.Point(300, 100)
        Me.Panel_Bereich0.Name = "Panel_Bereich0"
        Me.Panel_Bereich0.Size = New System.Drawing.Size(722, 668)
        Me.Panel_Bereich0.TabIndex = 4
        '
        'Panel_Bereich1
        '
        Me.Panel_Bereich1.BackColor = System.Drawing.Color.White
        Me.Panel_Bereich1.Controls.Add(Me.btn_storno)
        Me.Panel_Bereich1.Controls.Add(Me.ListView_Buchung)
        Me.Panel_Bereich1.Controls.Add(Me.btn_loeschen)
        Me.Panel_Bereich1.Controls.Add(Me.textbox_statusmeldungen)
        Me.Panel_Bereich1.Controls.Add(Me.btn_modifizieren)
        Me.Panel_Bereich1.Controls.Add(Me.btn_zahlenblock)
        Me.Panel_Bereich1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel_Bereich1.Location = New System.Drawing.Point(-2, 100)
        Me.Panel_Bereich1.Name = "Panel_Bereich1"
        Me.Panel_Bereich1.Size = New System.Drawing.Size(300, 542)
        Me.Panel_Bereich1.TabIndex = 5
        '
        'btn_storno
        '
        Me.btn_storno.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_storno.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_storno.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_storno.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_storno.ForeColor = System.Drawing.Color.White
        Me.btn_storno.Location = New System.Drawing.Point(200, 413)
        Me.btn_storno.Name = "btn_storno"
        Me.btn_storno.Size = New System.Drawing.Size(94, 58)
        Me.btn_storno.TabIndex = 95
        Me.btn_storno.Text = "stornieren"
        Me.btn_storno.UseVisualStyleBackColor = False
        '
        'ListView_Buchung
        '
        Me.ListView_Buchung.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListView_Buchung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_Buchung.FullRowSelect = True
        Me.ListView_Buchung.GridLines = True
        Me.ListView_Buchung.HideSelection = False
        Me.ListView_Buchung.Location = New System.Drawing.Point(6, 256)
        Me.ListView_Buchung.Name = "ListView_Buchung"
        Me.ListView_Buchung.Size = New System.Drawing.Size(284, 186)
        Me.ListView_Buchung.TabIndex = 0
        Me.ListView_Buchung.UseCompatibleStateImageBehavior = False
        Me.ListView_Buchung.View = System.Windows.Forms.View.Details
        '
        'btn_loeschen
        '
        Me.btn_loeschen.BackColor = System.Drawing.Color.White
        Me.btn_loeschen.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_loeschen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_loeschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_loeschen.Location = New System.Drawing.Point(271, 195)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(23, 20)
        Me.btn_loeschen.TabIndex = 97
        Me.btn_loeschen.UseVisualStyleBackColor = False
        '
        'textbox_statusmeldungen
        '
        Me.textbox_statusmeldungen.Cursor = System.Windows.Forms.Cursors.Default
        Me.textbox_statusmeldungen.Location = New System.Drawing.Point(10, 195)
        Me.textbox_statusmeldungen.Name = "textbox_statusmeldungen"
        Me.textbox_statusmeldungen.Size = New System.Drawing.Size(245, 20)
        Me.textbox_statusmeldungen.TabIndex = 96
        '
        'btn_modifizieren
        '
        Me.btn_modifizieren.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_modifizieren.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_modifizieren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_modifizieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_modifizieren.ForeColor = System.Drawing.Color.White
        Me.btn_modifizieren.Location = New System.Drawing.Point(83, 413)
        Me.btn_modifizieren.Name = "btn_modifizieren"
        Me.btn_modifizieren.Size = New System.Drawing.Size(107, 58)
        Me.btn_modifizieren.TabIndex = 94
        Me.btn_modifizieren.Text = "modifizieren"
        Me.btn_modifizieren.UseVisualStyleBackColor = False
        '
        'btn_zahlenblock
        '
        Me.btn_zahlenblock.BackColor = System.Drawing.Color.White
        Me.btn_zahlenblock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_zahlenblock.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_zahlenblock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_zahlenblock.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_zahlenblock.Image = CType(resources.GetObject("btn_zahlenblock.Image"), System.Drawing.Image)
        Me.btn_zahlenblock.Location = New System.Drawing.Point(10, 413)
        Me.btn_zahlenblock.Name = "btn_zahlenblock"
        Me.btn_zahlenblock.Size = New System.Drawing.Size(67, 58)
        Me.btn_zahlenblock.TabIndex = 93
        Me.btn_zahlenblock.UseVisualStyleBackColor = False
        '
        'Label_
        '
        Me.Label_.BackColor = System.Drawing.Color.Transparent
        Me.Label_.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label_.ForeColor = System.Drawing.Color.Black
        Me.Label_.Location = New System.Drawing.Point(40, 419)
        Me.Label_.Name = "Label_"
        Me.Label_.Size = New System.Drawing.Size(228, 111)
        Me.Label_.TabIndex = 0
        Me.Label_.Text = "Sitzplatz oder Teiltisch auswählen"
        Me.Label_.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel_TischTeilung
        '
        Me.Panel_TischTeilung.BackColor = System.Drawing.Color.White
        Me.Panel_TischTeilung.Controls.Add(Me.Button_SitzplaetzeZusammenfuehren)
        Me.Panel_TischTeilung.Controls.Add(Me.pic_xXunten1)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeilAbbrechen)
        Me.Panel_TischTeilung.Controls.Add(Me.Label_)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeil10)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeil9)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeil8)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeil7)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeil6)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeil5)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeil4)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeil3)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeil2)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeil1)
        Me.Panel_TischTeilung.Controls.Add(Me.btn_TischTeil0)
        Me.Panel_TischTeilung.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel_TischTeilung.Location = New System.Drawing.Point(1981, 270)
        Me.Panel_TischTeilung.Name = "Panel_TischTeilung"
        Me.Panel_TischTeilung.Size = New System.Drawing.Size(299, 560)
        Me.Panel_TischTeilung.TabIndex = 0
        Me.Panel_TischTeilung.Visible = False
        '
        'Button_SitzplaetzeZusammenfuehren
        '
        Me.Button_SitzplaetzeZusammenfuehren.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_SitzplaetzeZusammenfuehren.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_SitzplaetzeZusammenfuehren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SitzplaetzeZusammenfuehren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SitzplaetzeZusammenfuehren.ForeColor = System.Drawing.Color.White
        Me.Button_SitzplaetzeZusammenfuehren.Image = My.Resources.Resources.zusammenfuehren_invert
        Me.Button_SitzplaetzeZusammenfuehren.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SitzplaetzeZusammenfuehren.Location = New System.Drawing.Point(0, 264)
        Me.Button_SitzplaetzeZusammenfuehren.Name = "Button_SitzplaetzeZusammenfuehren"
        Me.Button_SitzplaetzeZusammenfuehren.Size = New System.Drawing.Size(299, 63)
        Me.Button_SitzplaetzeZusammenfuehren.TabIndex = 123
        Me.Button_SitzplaetzeZusammenfuehren.Tag = "0"
        Me.Button_SitzplaetzeZusammenfuehren.Text = " Sitzplätze zusammenführen"
        Me.Button_SitzplaetzeZusammenfuehren.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SitzplaetzeZusammenfuehren.UseVisualStyleBackColor = False
        '
        'pic_xXunten1
        '
        Me.pic_xXunten1.Image = My.Resources.Resources.Pfeil_oben
        Me.pic_xXunten1.Location = New System.Drawing.Point(134, 351)
        Me.pic_xXunten1.Name = "pic_xXunten1"
        Me.pic_xXunten1.Size = New System.Drawing.Size(50, 50)
        Me.pic_xXunten1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_xXunten1.TabIndex = 4
        Me.pic_xXunten1.TabStop = False
        '
        'btn_TischTeilAbbrechen
        '
        Me.btn_TischTeilAbbrechen.BackColor = System.Drawing.Color.White
        Me.btn_TischTeilAbbrechen.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeilAbbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeilAbbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeilAbbrechen.Location = New System.Drawing.Point(200, 198)
        Me.btn_TischTeilAbbrechen.Name = "btn_TischTeilAbbrechen"
        Me.btn_TischTeilAbbrechen.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeilAbbrechen.TabIndex = 122
        Me.btn_TischTeilAbbrechen.Tag = "11"
        Me.btn_TischTeilAbbrechen.Text = "alles anzeigen"
        Me.btn_TischTeilAbbrechen.UseVisualStyleBackColor = False
        '
        'btn_TischTeil10
        '
        Me.btn_TischTeil10.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil10.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeil10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil10.Location = New System.Drawing.Point(100, 198)
        Me.btn_TischTeil10.Name = "btn_TischTeil10"
        Me.btn_TischTeil10.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeil10.TabIndex = 121
        Me.btn_TischTeil10.Tag = "10"
        Me.btn_TischTeil10.Text = "Tisch 14"
        Me.btn_TischTeil10.UseVisualStyleBackColor = False
        '
        'btn_TischTeil9
        '
        Me.btn_TischTeil9.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil9.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeil9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil9.Location = New System.Drawing.Point(0, 198)
        Me.btn_TischTeil9.Name = "btn_TischTeil9"
        Me.btn_TischTeil9.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeil9.TabIndex = 120
        Me.btn_TischTeil9.Tag = "9"
        Me.btn_TischTeil9.Text = "Tisch 14"
        Me.btn_TischTeil9.UseVisualStyleBackColor = False
        '
        'btn_TischTeil8
        '
        Me.btn_TischTeil8.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil8.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeil8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil8.Location = New System.Drawing.Point(200, 132)
        Me.btn_TischTeil8.Name = "btn_TischTeil8"
        Me.btn_TischTeil8.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeil8.TabIndex = 119
        Me.btn_TischTeil8.Tag = "8"
        Me.btn_TischTeil8.Text = "Tisch 14"
        Me.btn_TischTeil8.UseVisualStyleBackColor = False
        '
        'btn_TischTeil7
        '
        Me.btn_TischTeil7.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil7.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeil7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil7.Location = New System.Drawing.Point(100, 132)
        Me.btn_TischTeil7.Name = "btn_TischTeil7"
        Me.btn_TischTeil7.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeil7.TabIndex = 118
        Me.btn_TischTeil7.Tag = "7"
        Me.btn_TischTeil7.Text = "Tisch 14"
        Me.btn_TischTeil7.UseVisualStyleBackColor = False
        '
        'btn_TischTeil6
        '
        Me.btn_TischTeil6.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil6.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeil6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil6.Location = New System.Drawing.Point(0, 132)
        Me.btn_TischTeil6.Name = "btn_TischTeil6"
        Me.btn_TischTeil6.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeil6.TabIndex = 117
        Me.btn_TischTeil6.Tag = "6"
        Me.btn_TischTeil6.Text = "Tisch 14"
        Me.btn_TischTeil6.UseVisualStyleBackColor = False
        '
        'btn_TischTeil5
        '
        Me.btn_TischTeil5.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil5.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeil5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil5.Location = New System.Drawing.Point(200, 66)
        Me.btn_TischTeil5.Name = "btn_TischTeil5"
        Me.btn_TischTeil5.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeil5.TabIndex = 116
        Me.btn_TischTeil5.Tag = "5"
        Me.btn_TischTeil5.Text = "Tisch 14"
        Me.btn_TischTeil5.UseVisualStyleBackColor = False
        '
        'btn_TischTeil4
        '
        Me.btn_TischTeil4.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil4.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeil4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil4.Location = New System.Drawing.Point(100, 66)
        Me.btn_TischTeil4.Name = "btn_TischTeil4"
        Me.btn_TischTeil4.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeil4.TabIndex = 115
        Me.btn_TischTeil4.Tag = "4"
        Me.btn_TischTeil4.Text = "Tisch 14"
        Me.btn_TischTeil4.UseVisualStyleBackColor = False
        '
        'btn_TischTeil3
        '
        Me.btn_TischTeil3.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil3.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeil3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil3.Location = New System.Drawing.Point(0, 66)
        Me.btn_TischTeil3.Name = "btn_TischTeil3"
        Me.btn_TischTeil3.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeil3.TabIndex = 114
        Me.btn_TischTeil3.Tag = "3"
        Me.btn_TischTeil3.Text = "Tisch 14"
        Me.btn_TischTeil3.UseVisualStyleBackColor = False
        '
        'btn_TischTeil2
        '
        Me.btn_TischTeil2.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeil2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil2.Location = New System.Drawing.Point(200, 0)
        Me.btn_TischTeil2.Name = "btn_TischTeil2"
        Me.btn_TischTeil2.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeil2.TabIndex = 113
        Me.btn_TischTeil2.Tag = "2"
        Me.btn_TischTeil2.Text = "Tisch 14"
        Me.btn_TischTeil2.UseVisualStyleBackColor = False
        '
        'btn_TischTeil1
        '
        Me.btn_TischTeil1.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeil1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil1.Location = New System.Drawing.Point(100, 0)
        Me.btn_TischTeil1.Name = "btn_TischTeil1"
        Me.btn_TischTeil1.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeil1.TabIndex = 112
        Me.btn_TischTeil1.Tag = "1"
        Me.btn_TischTeil1.Text = "Tisch 14"
        Me.btn_TischTeil1.UseVisualStyleBackColor = False
        '
        'btn_TischTeil0
        '
        Me.btn_TischTeil0.BackColor = System.Drawing.Color.White
        Me.btn_TischTeil0.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_TischTeil0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TischTeil0.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischTeil0.Location = New System.Drawing.Point(0, 0)
        Me.btn_TischTeil0.Name = "btn_TischTeil0"
        Me.btn_TischTeil0.Size = New System.Drawing.Size(98, 63)
        Me.btn_TischTeil0.TabIndex = 111
        Me.btn_TischTeil0.Tag = "0"
        Me.btn_TischTeil0.Text = "Tisch 14"
        Me.btn_TischTeil0.UseVisualStyleBackColor = False
        '
        'Panel_Ziffernblock
        '
        Me.Panel_Ziffernblock.BackColor = System.Drawing.Color.White
        Me.Panel_Ziffernblock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Ziffernblock.Controls.Add(Me.lbl_Info2)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_lock)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_komma)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_0)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_3)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_2)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_1)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_6)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_5)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_4)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_9)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_8)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_7)
        Me.Panel_Ziffernblock.Controls.Add(Me.Button16)
        Me.Panel_Ziffernblock.Controls.Add(Me.Button15)
        Me.Panel_Ziffernblock.Controls.Add(Me.Button14)
        Me.Panel_Ziffernblock.Controls.Add(Me.btn_Plus1Stueck)
        Me.Panel_Ziffernblock.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel_Ziffernblock.Location = New System.Drawing.Point(2225, 16)
        Me.Panel_Ziffernblock.Name = "Panel_Ziffernblock"
        Me.Panel_Ziffernblock.Size = New System.Drawing.Size(274, 299)
        Me.Panel_Ziffernblock.TabIndex = 96
        Me.Panel_Ziffernblock.Visible = False
        '
        'lbl_Info2
        '
        Me.lbl_Info2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Info2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Info2.Location = New System.Drawing.Point(4, 11)
        Me.lbl_Info2.Name = "lbl_Info2"
        Me.lbl_Info2.Size = New System.Drawing.Size(195, 26)
        Me.lbl_Info2.TabIndex = 139
        Me.lbl_Info2.Text = "Kopie des weißen Blocks links"
        Me.lbl_Info2.Visible = False
        '
        'btn_lock
        '
        Me.btn_lock.BackColor = System.Drawing.Color.White
        Me.btn_lock.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_lock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_lock.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_lock.Location = New System.Drawing.Point(201, 8)
        Me.btn_lock.Name = "btn_lock"
        Me.btn_lock.Size = New System.Drawing.Size(36, 23)
        Me.btn_lock.TabIndex = 133
        Me.btn_lock.Text = "fix"
        Me.btn_lock.UseVisualStyleBackColor = False
        '
        'btn_komma
        '
        Me.btn_komma.BackColor = System.Drawing.Color.White
        Me.btn_komma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_komma.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_komma.Location = New System.Drawing.Point(135, 229)
        Me.btn_komma.Name = "btn_komma"
        Me.btn_komma.Size = New System.Drawing.Size(64, 62)
        Me.btn_komma.TabIndex = 132
        Me.btn_komma.Text = ","
        Me.btn_komma.UseVisualStyleBackColor = False
        '
        'btn_0
        '
        Me.btn_0.BackColor = System.Drawing.Color.White
        Me.btn_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_0.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_0.Location = New System.Drawing.Point(3, 229)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(130, 62)
        Me.btn_0.TabIndex = 131
        Me.btn_0.Text = "0"
        Me.btn_0.UseVisualStyleBackColor = False
        '
        'btn_3
        '
        Me.btn_3.BackColor = System.Drawing.Color.White
        Me.btn_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_3.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_3.Location = New System.Drawing.Point(135, 165)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(64, 62)
        Me.btn_3.TabIndex = 130
        Me.btn_3.Text = "3"
        Me.btn_3.UseVisualStyleBackColor = False
        '
        'btn_2
        '
        Me.btn_2.BackColor = System.Drawing.Color.White
        Me.btn_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_2.Location = New System.Drawing.Point(69, 165)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(64, 62)
        Me.btn_2.TabIndex = 129
        Me.btn_2.Text = "2"
        Me.btn_2.UseVisualStyleBackColor = False
        '
        'btn_1
        '
        Me.btn_1.BackColor = System.Drawing.Color.White
        Me.btn_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_1.Location = New System.Drawing.Point(3, 165)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(64, 62)
        Me.btn_1.TabIndex = 128
        Me.btn_1.Text = "1"
        Me.btn_1.UseVisualStyleBackColor = False
        '
        'btn_6
        '
        Me.btn_6.BackColor = System.Drawing.Color.White
        Me.btn_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_6.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_6.Location = New System.Drawing.Point(135, 101)
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Size = New System.Drawing.Size(64, 62)
        Me.btn_6.TabIndex = 127
        Me.btn_6.Text = "6"
        Me.btn_6.UseVisualStyleBackColor = False
        '
        'btn_5
        '
        Me.btn_5.BackColor = System.Drawing.Color.White
        Me.btn_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_5.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_5.Location = New System.Drawing.Point(69, 101)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(64, 62)
        Me.btn_5.TabIndex = 126
        Me.btn_5.Text = "5"
        Me.btn_5.UseVisualStyleBackColor = False
        '
        'btn_4
        '
        Me.btn_4.BackColor = System.Drawing.Color.White
        Me.btn_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_4.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_4.Location = New System.Drawing.Point(3, 101)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(64, 62)
        Me.btn_4.TabIndex = 125
        Me.btn_4.Text = "4"
        Me.btn_4.UseVisualStyleBackColor = False
        '
        'btn_9
        '
        Me.btn_9.BackColor = System.Drawing.Color.White
        Me.btn_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_9.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_9.Location = New System.Drawing.Point(135, 37)
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Size = New System.Drawing.Size(64, 62)
        Me.btn_9.TabIndex = 124
        Me.btn_9.Text = "9"
        Me.btn_9.UseVisualStyleBackColor = False
        '
        'btn_8
        '
        Me.btn_8.BackColor = System.Drawing.Color.White
        Me.btn_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_8.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_8.Location = New System.Drawing.Point(69, 37)
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Size = New System.Drawing.Size(64, 62)
        Me.btn_8.TabIndex = 123
        Me.btn_8.Text = "8"
        Me.btn_8.UseVisualStyleBackColor = False
        '
        'btn_7
        '
        Me.btn_7.BackColor = System.Drawing.Color.White
        Me.btn_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_7.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_7.Location = New System.Drawing.Point(3, 37)
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Size = New System.Drawing.Size(64, 62)
        Me.btn_7.TabIndex = 122
        Me.btn_7.Text = "7"
        Me.btn_7.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.OrangeRed
        Me.Button16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button16.ForeColor = System.Drawing.Color.White
        Me.Button16.Location = New System.Drawing.Point(239, 7)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(27, 25)
        Me.Button16.TabIndex = 110
        Me.Button16.Text = "X"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.White
        Me.Button15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button15.Location = New System.Drawing.Point(201, 101)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(64, 62)
        Me.Button15.TabIndex = 109
        Me.Button15.Text = "DEL"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.White
        Me.Button14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(201, 37)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(64, 62)
        Me.Button14.TabIndex = 108
        Me.Button14.Text = "-"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'btn_Plus1Stueck
        '
        Me.btn_Plus1Stueck.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Plus1Stueck.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Plus1Stueck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Plus1Stueck.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Plus1Stueck.ForeColor = System.Drawing.Color.White
        Me.btn_Plus1Stueck.Location = New System.Drawing.Point(201, 165)
        Me.btn_Plus1Stueck.Name = "btn_Plus1Stueck"
        Me.btn_Plus1Stueck.Size = New System.Drawing.Size(64, 126)
        Me.btn_Plus1Stueck.TabIndex = 107
        Me.btn_Plus1Stueck.Text = "Plus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " x Stück"
        Me.btn_Plus1Stueck.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(0, 0)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(97, 63)
        Me.Button12.TabIndex = 111
        Me.Button12.Tag = "0"
        Me.Button12.Text = "Tisch 14"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(99, 0)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(97, 63)
        Me.Button11.TabIndex = 112
        Me.Button11.Tag = "1"
        Me.Button11.Text = "Tisch 14"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(198, 0)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(97, 63)
        Me.Button10.TabIndex = 113
        Me.Button10.Tag = "2"
        Me.Button10.Text = "Tisch 14"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(0, 66)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(97, 63)
        Me.Button9.TabIndex = 114
        Me.Button9.Tag = "3"
        Me.Button9.Text = "Tisch 14"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(99, 66)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(97, 63)
        Me.Button8.TabIndex = 115
        Me.Button8.Tag = "4"
        Me.Button8.Text = "Tisch 14"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(198, 66)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(97, 63)
        Me.Button7.TabIndex = 116
        Me.Button7.Tag = "5"
        Me.Button7.Text = "Tisch 14"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(0, 132)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(97, 63)
        Me.Button6.TabIndex = 117
        Me.Button6.Tag = "6"
        Me.Button6.Text = "Tisch 14"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(99, 132)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(97, 63)
        Me.Button5.TabIndex = 118
        Me.Button5.Tag = "7"
        Me.Button5.Text = "Tisch 14"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(198, 132)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 63)
        Me.Button4.TabIndex = 119
        Me.Button4.Tag = "8"
        Me.Button4.Text = "Tisch 14"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(0, 198)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(97, 63)
        Me.Button3.TabIndex = 120
        Me.Button3.Tag = "9"
        Me.Button3.Text = "Tisch 14"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(99, 198)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 63)
        Me.Button2.TabIndex = 121
        Me.Button2.Tag = "10"
        Me.Button2.Text = "Tisch 14"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel_Bereich2
        '
        Me.Panel_Bereich2.BackColor = System.Drawing.Color.White
        Me.Panel_Bereich2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel_Bereich2.Location = New System.Drawing.Point(300, 0)
        Me.Panel_Bereich2.Name = "Panel_Bereich2"
        Me.Panel_Bereich2.Size = New System.Drawing.Size(722, 100)
        Me.Panel_Bereich2.TabIndex = 6
        '
        'btn_focus
        '
        Me.btn_focus.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_focus.Location = New System.Drawing.Point(2018, 36)
        Me.btn_focus.Name = "btn_focus"
        Me.btn_focus.Size = New System.Drawing.Size(39, 23)
        Me.btn_focus.TabIndex = 13
        Me.btn_focus.Text = "focus"
        Me.btn_focus.UseVisualStyleBackColor = True
        '
        'Panel_modifizieren
        '
        Me.Panel_modifizieren.BackColor = System.Drawing.Color.White
        Me.Panel_modifizieren.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_modifizieren.Controls.Add(Me.Panel_TrennlinieInModifizieren)
        Me.Panel_modifizieren.Controls.Add(Me.Label4)
        Me.Panel_modifizieren.Controls.Add(Me.Label2)
        Me.Panel_modifizieren.Controls.Add(Me.Label1)
        Me.Panel_modifizieren.Controls.Add(Me.btn_spezifisch)
        Me.Panel_modifizieren.Controls.Add(Me.lbl_MehrWenigerMultiplikator)
        Me.Panel_modifizieren.Controls.Add(Me.btn_tastatur)
        Me.Panel_modifizieren.Controls.Add(Me.btn_weniger)
        Me.Panel_modifizieren.Controls.Add(Me.btn_mehr)
        Me.Panel_modifizieren.Controls.Add(Me.btn_ohne)
        Me.Panel_modifizieren.Controls.Add(Me.btn_artikelabwaehlen)
        Me.Panel_modifizieren.Controls.Add(Me.btn_mit)
        Me.Panel_modifizieren.Controls.Add(Me.btn_Speisenfolge10)
        Me.Panel_modifizieren.Controls.Add(Me.btn_Speisenfolge9)
        Me.Panel_modifizieren.Controls.Add(Me.btn_Speisenfolge8)
        Me.Panel_modifizieren.Controls.Add(Me.btn_Speisenfolge7)
        Me.Panel_modifizieren.Controls.Add(Me.TextBox_Individuell)
        Me.Panel_modifizieren.Controls.Add(Me.btn_grafisch)
        Me.Panel_modifizieren.Controls.Add(Me.btn_preisaendern)
        Me.Panel_modifizieren.Controls.Add(Me.btn_Speisenfolge1)
        Me.Panel_modifizieren.Controls.Add(Me.btn_alle)
        Me.Panel_modifizieren.Controls.Add(Me.btn_Speisenfolge6)
        Me.Panel_modifizieren.Controls.Add(Me.btn_Speisenfolge5)
        Me.Panel_modifizieren.Controls.Add(Me.btn_Speisenfolge4)
        Me.Panel_modifizieren.Controls.Add(Me.btn_Speisenfolge3)
        Me.Panel_modifizieren.Controls.Add(Me.btn_Speisenfolge2)
        Me.Panel_modifizieren.Controls.Add(Me.ListView_Modifikatoren)
        Me.Panel_modifizieren.Controls.Add(Me.btn_abbrechen)
        Me.Panel_modifizieren.Controls.Add(Me.lbl_Artikel)
        Me.Panel_modifizieren.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel_modifizieren.Location = New System.Drawing.Point(1028, 127)
        Me.Panel_modifizieren.Name = "Panel_modifizieren"
        Me.Panel_modifizieren.Size = New System.Drawing.Size(747, 660)
        Me.Panel_modifizieren.TabIndex = 97
        Me.Panel_modifizieren.Visible = False
        '
        'Panel_TrennlinieInModifizieren
        '
        Me.Panel_TrennlinieInModifizieren.BackColor = System.Drawing.Color.Black
        Me.Panel_TrennlinieInModifizieren.Location = New System.Drawing.Point(1, 46)
        Me.Panel_TrennlinieInModifizieren.Name = "Panel_TrennlinieInModifizieren"
        Me.Panel_TrennlinieInModifizieren.Size = New System.Drawing.Size(742, 1)
        Me.Panel_TrennlinieInModifizieren.TabIndex = 164
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(9, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 38)
        Me.Label4.TabIndex = 163
        Me.Label4.Text = "Gangfolge " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ändern:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(9, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 19)
        Me.Label2.TabIndex = 162
        Me.Label2.Text = "Modifikatoren:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(7, 558)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 19)
        Me.Label1.TabIndex = 161
        Me.Label1.Text = "Zusatztext:"
        '
        'btn_spezifisch
        '
        Me.btn_spezifisch.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_spezifisch.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_spezifisch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_spezifisch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_spezifisch.ForeColor = System.Drawing.Color.White
        Me.btn_spezifisch.Location = New System.Drawing.Point(7, 175)
        Me.btn_spezifisch.Name = "btn_spezifisch"
        Me.btn_spezifisch.Size = New System.Drawing.Size(97, 41)
        Me.btn_spezifisch.TabIndex = 160
        Me.btn_spezifisch.Tag = "3"
        Me.btn_spezifisch.Text = "spezifisch"
        Me.btn_spezifisch.UseVisualStyleBackColor = False
        '
        'lbl_MehrWenigerMultiplikator
        '
        Me.lbl_MehrWenigerMultiplikator.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_MehrWenigerMultiplikator.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_MehrWenigerMultiplikator.Location = New System.Drawing.Point(9, 477)
        Me.lbl_MehrWenigerMultiplikator.Name = "lbl_MehrWenigerMultiplikator"
        Me.lbl_MehrWenigerMultiplikator.Size = New System.Drawing.Size(95, 18)
        Me.lbl_MehrWenigerMultiplikator.TabIndex = 159
        Me.lbl_MehrWenigerMultiplikator.Text = "+/- 0,50"
        Me.lbl_MehrWenigerMultiplikator.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_tastatur
        '
        Me.btn_tastatur.BackColor = System.Drawing.Color.White
        Me.btn_tastatur.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tastatur.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_tastatur.Location = New System.Drawing.Point(612, 554)
        Me.btn_tastatur.Name = "btn_tastatur"
        Me.btn_tastatur.Size = New System.Drawing.Size(122, 26)
        Me.btn_tastatur.TabIndex = 158
        Me.btn_tastatur.Text = "Tastatur"
        Me.btn_tastatur.UseVisualStyleBackColor = False
        '
        'btn_weniger
        '
        Me.btn_weniger.BackColor = System.Drawing.Color.White
        Me.btn_weniger.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_weniger.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_weniger.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_weniger.Location = New System.Drawing.Point(7, 498)
        Me.btn_weniger.Name = "btn_weniger"
        Me.btn_weniger.Size = New System.Drawing.Size(97, 50)
        Me.btn_weniger.TabIndex = 157
        Me.btn_weniger.Tag = "3"
        Me.btn_weniger.Text = "wenig"
        Me.btn_weniger.UseVisualStyleBackColor = False
        '
        'btn_mehr
        '
        Me.btn_mehr.BackColor = System.Drawing.Color.White
        Me.btn_mehr.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_mehr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_mehr.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_mehr.Location = New System.Drawing.Point(7, 424)
        Me.btn_mehr.Name = "btn_mehr"
        Me.btn_mehr.Size = New System.Drawing.Size(97, 50)
        Me.btn_mehr.TabIndex = 156
        Me.btn_mehr.Tag = "3"
        Me.btn_mehr.Text = "mehr"
        Me.btn_mehr.UseVisualStyleBackColor = False
        '
        'btn_ohne
        '
        Me.btn_ohne.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_ohne.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_ohne.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ohne.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ohne.ForeColor = System.Drawing.Color.White
        Me.btn_ohne.Location = New System.Drawing.Point(7, 344)
        Me.btn_ohne.Name = "btn_ohne"
        Me.btn_ohne.Size = New System.Drawing.Size(97, 59)
        Me.btn_ohne.TabIndex = 155
        Me.btn_ohne.Tag = "3"
        Me.btn_ohne.Text = "ohne"
        Me.btn_ohne.UseVisualStyleBackColor = False
        '
        'btn_artikelabwaehlen
        '
        Me.btn_artikelabwaehlen.BackColor = System.Drawing.Color.White
        Me.btn_artikelabwaehlen.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_artikelabwaehlen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_artikelabwaehlen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_artikelabwaehlen.Location = New System.Drawing.Point(301, 586)
        Me.btn_artikelabwaehlen.Name = "btn_artikelabwaehlen"
        Me.btn_artikelabwaehlen.Size = New System.Drawing.Size(141, 63)
        Me.btn_artikelabwaehlen.TabIndex = 153
        Me.btn_artikelabwaehlen.Tag = "0"
        Me.btn_artikelabwaehlen.Text = "Artikel deselektieren"
        Me.btn_artikelabwaehlen.UseVisualStyleBackColor = False
        '
        'btn_mit
        '
        Me.btn_mit.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_mit.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_mit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_mit.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_mit.ForeColor = System.Drawing.Color.White
        Me.btn_mit.Location = New System.Drawing.Point(7, 281)
        Me.btn_mit.Name = "btn_mit"
        Me.btn_mit.Size = New System.Drawing.Size(97, 59)
        Me.btn_mit.TabIndex = 152
        Me.btn_mit.Tag = "3"
        Me.btn_mit.Text = "mit"
        Me.btn_mit.UseVisualStyleBackColor = False
        '
        'btn_Speisenfolge10
        '
        Me.btn_Speisenfolge10.BackColor = System.Drawing.Color.White
        Me.btn_Speisenfolge10.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Speisenfolge10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Speisenfolge10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Speisenfolge10.Location = New System.Drawing.Point(604, 101)
        Me.btn_Speisenfolge10.Name = "btn_Speisenfolge10"
        Me.btn_Speisenfolge10.Size = New System.Drawing.Size(128, 39)
        Me.btn_Speisenfolge10.TabIndex = 151
        Me.btn_Speisenfolge10.Tag = "10"
        Me.btn_Speisenfolge10.Text = "Suppe"
        Me.btn_Speisenfolge10.UseVisualStyleBackColor = False
        '
        'btn_Speisenfolge9
        '
        Me.btn_Speisenfolge9.BackColor = System.Drawing.Color.White
        Me.btn_Speisenfolge9.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Speisenfolge9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Speisenfolge9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Speisenfolge9.Location = New System.Drawing.Point(481, 101)
        Me.btn_Speisenfolge9.Name = "btn_Speisenfolge9"
        Me.btn_Speisenfolge9.Size = New System.Drawing.Size(120, 39)
        Me.btn_Speisenfolge9.TabIndex = 150
        Me.btn_Speisenfolge9.Tag = "9"
        Me.btn_Speisenfolge9.Text = "Suppe"
        Me.btn_Speisenfolge9.UseVisualStyleBackColor = False
        '
        'btn_Speisenfolge8
        '
        Me.btn_Speisenfolge8.BackColor = System.Drawing.Color.White
        Me.btn_Speisenfolge8.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Speisenfolge8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Speisenfolge8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Speisenfolge8.Location = New System.Drawing.Point(358, 101)
        Me.btn_Speisenfolge8.Name = "btn_Speisenfolge8"
        Me.btn_Speisenfolge8.Size = New System.Drawing.Size(120, 39)
        Me.btn_Speisenfolge8.TabIndex = 149
        Me.btn_Speisenfolge8.Tag = "8"
        Me.btn_Speisenfolge8.Text = "Suppe"
        Me.btn_Speisenfolge8.UseVisualStyleBackColor = False
        '
        'btn_Speisenfolge7
        '
        Me.btn_Speisenfolge7.BackColor = System.Drawing.Color.White
        Me.btn_Speisenfolge7.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Speisenfolge7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Speisenfolge7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Speisenfolge7.Location = New System.Drawing.Point(235, 101)
        Me.btn_Speisenfolge7.Name = "btn_Speisenfolge7"
        Me.btn_Speisenfolge7.Size = New System.Drawing.Size(120, 39)
        Me.btn_Speisenfolge7.TabIndex = 148
        Me.btn_Speisenfolge7.Tag = "7"
        Me.btn_Speisenfolge7.Text = "Suppe"
        Me.btn_Speisenfolge7.UseVisualStyleBackColor = False
        '
        'TextBox_Individuell
        '
        Me.TextBox_Individuell.Cursor = System.Windows.Forms.Cursors.Default
        Me.TextBox_Individuell.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Individuell.Location = New System.Drawing.Point(110, 554)
        Me.TextBox_Individuell.MaxLength = 200
        Me.TextBox_Individuell.Name = "TextBox_Individuell"
        Me.TextBox_Individuell.Size = New System.Drawing.Size(496, 26)
        Me.TextBox_Individuell.TabIndex = 147
        Me.TextBox_Individuell.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_grafisch
        '
        Me.btn_grafisch.BackColor = System.Drawing.Color.White
        Me.btn_grafisch.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_grafisch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_grafisch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_grafisch.Image = My.Resources.Resources.pencil
        Me.btn_grafisch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_grafisch.Location = New System.Drawing.Point(7, 586)
        Me.btn_grafisch.Name = "btn_grafisch"
        Me.btn_grafisch.Size = New System.Drawing.Size(141, 63)
        Me.btn_grafisch.TabIndex = 146
        Me.btn_grafisch.Tag = "0"
        Me.btn_grafisch.Text = "Grafische Zusatzinfo"
        Me.btn_grafisch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_grafisch.UseVisualStyleBackColor = False
        '
        'btn_preisaendern
        '
        Me.btn_preisaendern.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_preisaendern.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_preisaendern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_preisaendern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_preisaendern.ForeColor = System.Drawing.Color.White
        Me.btn_preisaendern.Location = New System.Drawing.Point(154, 586)
        Me.btn_preisaendern.Name = "btn_preisaendern"
        Me.btn_preisaendern.Size = New System.Drawing.Size(141, 63)
        Me.btn_preisaendern.TabIndex = 144
        Me.btn_preisaendern.Tag = "0"
        Me.btn_preisaendern.Text = "Preis und Text ändern"
        Me.btn_preisaendern.UseVisualStyleBackColor = False
        '
        'btn_Speisenfolge1
        '
        Me.btn_Speisenfolge1.BackColor = System.Drawing.Color.White
        Me.btn_Speisenfolge1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Speisenfolge1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Speisenfolge1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Speisenfolge1.Location = New System.Drawing.Point(112, 59)
        Me.btn_Speisenfolge1.Name = "btn_Speisenfolge1"
        Me.btn_Speisenfolge1.Size = New System.Drawing.Size(120, 39)
        Me.btn_Speisenfolge1.TabIndex = 115
        Me.btn_Speisenfolge1.Tag = "1"
        Me.btn_Speisenfolge1.Text = "Suppe"
        Me.btn_Speisenfolge1.UseVisualStyleBackColor = False
        '
        'btn_alle
        '
        Me.btn_alle.BackColor = System.Drawing.Color.White
        Me.btn_alle.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_alle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_alle.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_alle.Location = New System.Drawing.Point(7, 220)
        Me.btn_alle.Name = "btn_alle"
        Me.btn_alle.Size = New System.Drawing.Size(97, 41)
        Me.btn_alle.TabIndex = 129
        Me.btn_alle.Tag = "3"
        Me.btn_alle.Text = "alle"
        Me.btn_alle.UseVisualStyleBackColor = False
        '
        'btn_Speisenfolge6
        '
        Me.btn_Speisenfolge6.BackColor = System.Drawing.Color.White
        Me.btn_Speisenfolge6.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Speisenfolge6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Speisenfolge6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Speisenfolge6.Location = New System.Drawing.Point(112, 101)
        Me.btn_Speisenfolge6.Name = "btn_Speisenfolge6"
        Me.btn_Speisenfolge6.Size = New System.Drawing.Size(120, 39)
        Me.btn_Speisenfolge6.TabIndex = 125
        Me.btn_Speisenfolge6.Tag = "6"
        Me.btn_Speisenfolge6.Text = "Suppe"
        Me.btn_Speisenfolge6.UseVisualStyleBackColor = False
        '
        'btn_Speisenfolge5
        '
        Me.btn_Speisenfolge5.BackColor = System.Drawing.Color.White
        Me.btn_Speisenfolge5.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Speisenfolge5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Speisenfolge5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Speisenfolge5.Location = New System.Drawing.Point(604, 59)
        Me.btn_Speisenfolge5.Name = "btn_Speisenfolge5"
        Me.btn_Speisenfolge5.Size = New System.Drawing.Size(128, 39)
        Me.btn_Speisenfolge5.TabIndex = 124
        Me.btn_Speisenfolge5.Tag = "5"
        Me.btn_Speisenfolge5.Text = "Suppe"
        Me.btn_Speisenfolge5.UseVisualStyleBackColor = False
        '
        'btn_Speisenfolge4
        '
        Me.btn_Speisenfolge4.BackColor = System.Drawing.Color.White
        Me.btn_Speisenfolge4.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Speisenfolge4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Speisenfolge4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Speisenfolge4.Location = New System.Drawing.Point(481, 59)
        Me.btn_Speisenfolge4.Name = "btn_Speisenfolge4"
        Me.btn_Speisenfolge4.Size = New System.Drawing.Size(120, 39)
        Me.btn_Speisenfolge4.TabIndex = 123
        Me.btn_Speisenfolge4.Tag = "4"
        Me.btn_Speisenfolge4.Text = "Suppe"
        Me.btn_Speisenfolge4.UseVisualStyleBackColor = False
        '
        'btn_Speisenfolge3
        '
        Me.btn_Speisenfolge3.BackColor = System.Drawing.Color.White
        Me.btn_Speisenfolge3.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Speisenfolge3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Speisenfolge3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Speisenfolge3.Location = New System.Drawing.Point(358, 59)
        Me.btn_Speisenfolge3.Name = "btn_Speisenfolge3"
        Me.btn_Speisenfolge3.Size = New System.Drawing.Size(120, 39)
        Me.btn_Speisenfolge3.TabIndex = 122
        Me.btn_Speisenfolge3.Tag = "3"
        Me.btn_Speisenfolge3.Text = "Suppe"
        Me.btn_Speisenfolge3.UseVisualStyleBackColor = False
        '
        'btn_Speisenfolge2
        '
        Me.btn_Speisenfolge2.BackColor = System.Drawing.Color.White
        Me.btn_Speisenfolge2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Speisenfolge2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Speisenfolge2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Speisenfolge2.Location = New System.Drawing.Point(235, 59)
        Me.btn_Speisenfolge2.Name = "btn_Speisenfolge2"
        Me.btn_Speisenfolge2.Size = New System.Drawing.Size(120, 39)
        Me.btn_Speisenfolge2.TabIndex = 121
        Me.btn_Speisenfolge2.Tag = "2"
        Me.btn_Speisenfolge2.Text = "Suppe"
        Me.btn_Speisenfolge2.UseVisualStyleBackColor = False
        '
        'ListView_Modifikatoren
        '
        Me.ListView_Modifikatoren.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListView_Modifikatoren.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_Modifikatoren.FullRowSelect = True
        Me.ListView_Modifikatoren.GridLines = True
        Me.ListView_Modifikatoren.HideSelection = False
        Me.ListView_Modifikatoren.Location = New System.Drawing.Point(110, 148)
        Me.ListView_Modifikatoren.Name = "ListView_Modifikatoren"
        Me.ListView_Modifikatoren.Size = New System.Drawing.Size(624, 400)
        Me.ListView_Modifikatoren.TabIndex = 119
        Me.ListView_Modifikatoren.UseCompatibleStateImageBehavior = False
        Me.ListView_Modifikatoren.View = System.Windows.Forms.View.Details
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_abbrechen.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_abbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_abbrechen.ForeColor = System.Drawing.Color.White
        Me.btn_abbrechen.Image = My.Resources.Resources.undo_roterhintergrund
        Me.btn_abbrechen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_abbrechen.Location = New System.Drawing.Point(448, 586)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(286, 63)
        Me.btn_abbrechen.TabIndex = 116
        Me.btn_abbrechen.Tag = "0"
        Me.btn_abbrechen.Text = " Schließen"
        Me.btn_abbrechen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_abbrechen.UseVisualStyleBackColor = False
        '
        'lbl_Artikel
        '
        Me.lbl_Artikel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lbl_Artikel.AutoSize = True
        Me.lbl_Artikel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Artikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Artikel.Location = New System.Drawing.Point(8, 9)
        Me.lbl_Artikel.Name = "lbl_Artikel"
        Me.lbl_Artikel.Size = New System.Drawing.Size(83, 28)
        Me.lbl_Artikel.TabIndex = 143
        Me.lbl_Artikel.Text = "Artikel"
        Me.lbl_Artikel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(198, 198)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 63)
        Me.Button1.TabIndex = 122
        Me.Button1.Tag = "11"
        Me.Button1.Text = "Abbrechen"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel_Splitt
        '
        Me.Panel_Splitt.BackColor = System.Drawing.Color.White
        Me.Panel_Splitt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Splitt.Controls.Add(Me.Button_SplittAbbruch)
        Me.Panel_Splitt.Controls.Add(Me.Label3)
        Me.Panel_Splitt.Controls.Add(Me.Label7)
        Me.Panel_Splitt.Controls.Add(Me.Button_SplittZahlart5)
        Me.Panel_Splitt.Controls.Add(Me.Button_SplittZahlart4)
        Me.Panel_Splitt.Controls.Add(Me.Button_SplittZahlart3)
        Me.Panel_Splitt.Controls.Add(Me.Button_SplittZahlart2)
        Me.Panel_Splitt.Controls.Add(Me.Button_SplittZahlart1)
        Me.Panel_Splitt.Controls.Add(Me.Button27)
        Me.Panel_Splitt.Controls.Add(Me.TextBox_MengeZielTisch)
        Me.Panel_Splitt.Controls.Add(Me.Button51)
        Me.Panel_Splitt.Controls.Add(Me.Button50)
        Me.Panel_Splitt.Controls.Add(Me.Button49)
        Me.Panel_Splitt.Controls.Add(Me.Button48)
        Me.Panel_Splitt.Controls.Add(Me.Button47)
        Me.Panel_Splitt.Controls.Add(Me.Button46)
        Me.Panel_Splitt.Controls.Add(Me.Button45)
        Me.Panel_Splitt.Controls.Add(Me.Button44)
        Me.Panel_Splitt.Controls.Add(Me.Button43)
        Me.Panel_Splitt.Controls.Add(Me.Button41)
        Me.Panel_Splitt.Controls.Add(Me.Button28)
        Me.Panel_Splitt.Controls.Add(Me.PictureBox_Pfeillinks)
        Me.Panel_Splitt.Controls.Add(Me.btn_AufZielTischVerschieben)
        Me.Panel_Splitt.Controls.Add(Me.lbl_rechts)
        Me.Panel_Splitt.Controls.Add(Me.lbl_links)
        Me.Panel_Splitt.Controls.Add(Me.btn_TeilmengenAnzeigen)
        Me.Panel_Splitt.Controls.Add(Me.lbl_ziel)
        Me.Panel_Splitt.Controls.Add(Me.lbl_quelle)
        Me.Panel_Splitt.Controls.Add(Me.ListView_rechts)
        Me.Panel_Splitt.Controls.Add(Me.ListView_links)
        Me.Panel_Splitt.Controls.Add(Me.btnr_10)
        Me.Panel_Splitt.Controls.Add(Me.btnr_9)
        Me.Panel_Splitt.Controls.Add(Me.btnr_8)
        Me.Panel_Splitt.Controls.Add(Me.btnr_7)
        Me.Panel_Splitt.Controls.Add(Me.btnr_1)
        Me.Panel_Splitt.Controls.Add(Me.btnr_0)
        Me.Panel_Splitt.Controls.Add(Me.btnr_6)
        Me.Panel_Splitt.Controls.Add(Me.btnr_5)
        Me.Panel_Splitt.Controls.Add(Me.btnr_4)
        Me.Panel_Splitt.Controls.Add(Me.btnr_3)
        Me.Panel_Splitt.Controls.Add(Me.btnr_2)
        Me.Panel_Splitt.Controls.Add(Me.btnl_10)
        Me.Panel_Splitt.Controls.Add(Me.btnl_9)
        Me.Panel_Splitt.Controls.Add(Me.btnl_8)
        Me.Panel_Splitt.Controls.Add(Me.btnl_7)
        Me.Panel_Splitt.Controls.Add(Me.btnl_1)
        Me.Panel_Splitt.Controls.Add(Me.btnl_0)
        Me.Panel_Splitt.Controls.Add(Me.btnl_6)
        Me.Panel_Splitt.Controls.Add(Me.btnl_5)
        Me.Panel_Splitt.Controls.Add(Me.btnl_4)
        Me.Panel_Splitt.Controls.Add(Me.btnl_3)
        Me.Panel_Splitt.Controls.Add(Me.btnl_2)
        Me.Panel_Splitt.Controls.Add(Me.btn_SplittSchliessen)
        Me.Panel_Splitt.Controls.Add(Me.PictureBox_PfeilRechts)
        Me.Panel_Splitt.Location = New System.Drawing.Point(1051, 16)
        Me.Panel_Splitt.Name = "Panel_Splitt"
        Me.Panel_Splitt.Size = New System.Drawing.Size(977, 740)
        Me.Panel_Splitt.TabIndex = 123
        Me.Panel_Splitt.Visible = False
        '
        'Button_SplittAbbruch
        '
        Me.Button_SplittAbbruch.BackColor = System.Drawing.Color.OrangeRed
        Me.Button_SplittAbbruch.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_SplittAbbruch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SplittAbbruch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SplittAbbruch.ForeColor = System.Drawing.Color.White
        Me.Button_SplittAbbruch.Image = My.Resources.Resources.undo_roterhintergrund
        Me.Button_SplittAbbruch.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SplittAbbruch.Location = New System.Drawing.Point(824, 531)
        Me.Button_SplittAbbruch.Name = "Button_SplittAbbruch"
        Me.Button_SplittAbbruch.Size = New System.Drawing.Size(144, 96)
        Me.Button_SplittAbbruch.TabIndex = 204
        Me.Button_SplittAbbruch.Tag = "0"
        Me.Button_SplittAbbruch.Text = " abbrechen"
        Me.Button_SplittAbbruch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SplittAbbruch.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(3, 631)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(208, 16)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "Rechte Seite auf Zieltisch verschieben:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Silver
        Me.Label7.Location = New System.Drawing.Point(220, 631)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(281, 16)
        Me.Label7.TabIndex = 202
        Me.Label7.Text = "Rechte Seite direkt mit folgender Zahlart abrechnen:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button_SplittZahlart5
        '
        Me.Button_SplittZahlart5.BackColor = System.Drawing.Color.White
        Me.Button_SplittZahlart5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SplittZahlart5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SplittZahlart5.Image = CType(resources.GetObject("Button_SplittZahlart5.Image"), System.Drawing.Image)
        Me.Button_SplittZahlart5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SplittZahlart5.Location = New System.Drawing.Point(824, 651)
        Me.Button_SplittZahlart5.Name = "Button_SplittZahlart5"
        Me.Button_SplittZahlart5.Size = New System.Drawing.Size(144, 73)
        Me.Button_SplittZahlart5.TabIndex = 199
        Me.Button_SplittZahlart5.Text = " Zahlart"
        Me.Button_SplittZahlart5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SplittZahlart5.UseVisualStyleBackColor = False
        Me.Button_SplittZahlart5.Visible = False
        '
        'Button_SplittZahlart4
        '
        Me.Button_SplittZahlart4.BackColor = System.Drawing.Color.White
        Me.Button_SplittZahlart4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SplittZahlart4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SplittZahlart4.Image = CType(resources.GetObject("Button_SplittZahlart4.Image"), System.Drawing.Image)
        Me.Button_SplittZahlart4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SplittZahlart4.Location = New System.Drawing.Point(674, 651)
        Me.Button_SplittZahlart4.Name = "Button_SplittZahlart4"
        Me.Button_SplittZahlart4.Size = New System.Drawing.Size(144, 73)
        Me.Button_SplittZahlart4.TabIndex = 198
        Me.Button_SplittZahlart4.Text = " Zahlart"
        Me.Button_SplittZahlart4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SplittZahlart4.UseVisualStyleBackColor = False
        Me.Button_SplittZahlart4.Visible = False
        '
        'Button_SplittZahlart3
        '
        Me.Button_SplittZahlart3.BackColor = System.Drawing.Color.White
        Me.Button_SplittZahlart3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SplittZahlart3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SplittZahlart3.Image = CType(resources.GetObject("Button_SplittZahlart3.Image"), System.Drawing.Image)
        Me.Button_SplittZahlart3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SplittZahlart3.Location = New System.Drawing.Point(525, 651)
        Me.Button_SplittZahlart3.Name = "Button_SplittZahlart3"
        Me.Button_SplittZahlart3.Size = New System.Drawing.Size(144, 73)
        Me.Button_SplittZahlart3.TabIndex = 197
        Me.Button_SplittZahlart3.Text = " Zahlart"
        Me.Button_SplittZahlart3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SplittZahlart3.UseVisualStyleBackColor = False
        Me.Button_SplittZahlart3.Visible = False
        '
        'Button_SplittZahlart2
        '
        Me.Button_SplittZahlart2.BackColor = System.Drawing.Color.White
        Me.Button_SplittZahlart2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SplittZahlart2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SplittZahlart2.Image = CType(resources.GetObject("Button_SplittZahlart2.Image"), System.Drawing.Image)
        Me.Button_SplittZahlart2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SplittZahlart2.Location = New System.Drawing.Point(227, 651)
        Me.Button_SplittZahlart2.Name = "Button_SplittZahlart2"
        Me.Button_SplittZahlart2.Size = New System.Drawing.Size(144, 73)
        Me.Button_SplittZahlart2.TabIndex = 196
        Me.Button_SplittZahlart2.Text = " Zahlart"
        Me.Button_SplittZahlart2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SplittZahlart2.UseVisualStyleBackColor = False
        Me.Button_SplittZahlart2.Visible = False
        '
        'Button_SplittZahlart1
        '
        Me.Button_SplittZahlart1.BackColor = System.Drawing.Color.White
        Me.Button_SplittZahlart1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SplittZahlart1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SplittZahlart1.Image = CType(resources.GetObject("Button_SplittZahlart1.Image"), System.Drawing.Image)
        Me.Button_SplittZahlart1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SplittZahlart1.Location = New System.Drawing.Point(376, 651)
        Me.Button_SplittZahlart1.Name = "Button_SplittZahlart1"
        Me.Button_SplittZahlart1.Size = New System.Drawing.Size(144, 73)
        Me.Button_SplittZahlart1.TabIndex = 195
        Me.Button_SplittZahlart1.Text = " Zahlart"
        Me.Button_SplittZahlart1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SplittZahlart1.UseVisualStyleBackColor = False
        Me.Button_SplittZahlart1.Visible = False
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.White
        Me.Button27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button27.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Location = New System.Drawing.Point(433, 602)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(46, 25)
        Me.Button27.TabIndex = 193
        Me.Button27.Tag = "0"
        Me.Button27.Text = ","
        Me.Button27.UseVisualStyleBackColor = False
        '
        'TextBox_MengeZielTisch
        '
        Me.TextBox_MengeZielTisch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_MengeZielTisch.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_MengeZielTisch.Location = New System.Drawing.Point(433, 575)
        Me.TextBox_MengeZielTisch.Name = "TextBox_MengeZielTisch"
        Me.TextBox_MengeZielTisch.Size = New System.Drawing.Size(46, 24)
        Me.TextBox_MengeZielTisch.TabIndex = 191
        Me.TextBox_MengeZielTisch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button51
        '
        Me.Button51.BackColor = System.Drawing.Color.White
        Me.Button51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button51.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button51.Location = New System.Drawing.Point(485, 575)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(54, 52)
        Me.Button51.TabIndex = 190
        Me.Button51.Tag = "0"
        Me.Button51.Text = "DEL"
        Me.Button51.UseVisualStyleBackColor = False
        '
        'Button50
        '
        Me.Button50.BackColor = System.Drawing.Color.White
        Me.Button50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button50.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button50.Location = New System.Drawing.Point(433, 487)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(106, 40)
        Me.Button50.TabIndex = 189
        Me.Button50.Tag = "0"
        Me.Button50.Text = "9"
        Me.Button50.UseVisualStyleBackColor = False
        '
        'Button49
        '
        Me.Button49.BackColor = System.Drawing.Color.White
        Me.Button49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button49.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button49.Location = New System.Drawing.Point(433, 443)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(106, 40)
        Me.Button49.TabIndex = 188
        Me.Button49.Tag = "0"
        Me.Button49.Text = "8"
        Me.Button49.UseVisualStyleBackColor = False
        '
        'Button48
        '
        Me.Button48.BackColor = System.Drawing.Color.White
        Me.Button48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button48.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button48.Location = New System.Drawing.Point(433, 399)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(106, 40)
        Me.Button48.TabIndex = 187
        Me.Button48.Tag = "0"
        Me.Button48.Text = "7"
        Me.Button48.UseVisualStyleBackColor = False
        '
        'Button47
        '
        Me.Button47.BackColor = System.Drawing.Color.White
        Me.Button47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button47.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button47.Location = New System.Drawing.Point(433, 355)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(106, 40)
        Me.Button47.TabIndex = 186
        Me.Button47.Tag = "0"
        Me.Button47.Text = "6"
        Me.Button47.UseVisualStyleBackColor = False
        '
        'Button46
        '
        Me.Button46.BackColor = System.Drawing.Color.White
        Me.Button46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button46.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button46.Location = New System.Drawing.Point(433, 311)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(106, 40)
        Me.Button46.TabIndex = 185
        Me.Button46.Tag = "0"
        Me.Button46.Text = "5"
        Me.Button46.UseVisualStyleBackColor = False
        '
        'Button45
        '
        Me.Button45.BackColor = System.Drawing.Color.White
        Me.Button45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button45.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button45.Location = New System.Drawing.Point(433, 267)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(106, 40)
        Me.Button45.TabIndex = 184
        Me.Button45.Tag = "0"
        Me.Button45.Text = "4"
        Me.Button45.UseVisualStyleBackColor = False
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.Color.White
        Me.Button44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button44.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button44.Location = New System.Drawing.Point(433, 223)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(106, 40)
        Me.Button44.TabIndex = 183
        Me.Button44.Tag = "0"
        Me.Button44.Text = "3"
        Me.Button44.UseVisualStyleBackColor = False
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.Color.White
        Me.Button43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button43.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button43.Location = New System.Drawing.Point(433, 179)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(106, 40)
        Me.Button43.TabIndex = 182
        Me.Button43.Tag = "0"
        Me.Button43.Text = "2"
        Me.Button43.UseVisualStyleBackColor = False
        '
        'Button41
        '
        Me.Button41.BackColor = System.Drawing.Color.White
        Me.Button41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button41.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button41.Location = New System.Drawing.Point(433, 135)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(106, 40)
        Me.Button41.TabIndex = 181
        Me.Button41.Tag = "0"
        Me.Button41.Text = "1"
        Me.Button41.UseVisualStyleBackColor = False
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.Color.White
        Me.Button28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button28.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button28.Location = New System.Drawing.Point(433, 531)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(106, 40)
        Me.Button28.TabIndex = 180
        Me.Button28.Tag = "0"
        Me.Button28.Text = "0"
        Me.Button28.UseVisualStyleBackColor = False
        '
        'PictureBox_Pfeillinks
        '
        Me.PictureBox_Pfeillinks.Image = My.Resources.Resources.Pfeil_links
        Me.PictureBox_Pfeillinks.Location = New System.Drawing.Point(443, 64)
        Me.PictureBox_Pfeillinks.Name = "PictureBox_Pfeillinks"
        Me.PictureBox_Pfeillinks.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox_Pfeillinks.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Pfeillinks.TabIndex = 179
        Me.PictureBox_Pfeillinks.TabStop = False
        '
        'btn_AufZielTischVerschieben
        '
        Me.btn_AufZielTischVerschieben.BackColor = System.Drawing.Color.White
        Me.btn_AufZielTischVerschieben.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_AufZielTischVerschieben.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_AufZielTischVerschieben.Image = My.Resources.Resources.TischDunkel16
        Me.btn_AufZielTischVerschieben.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_AufZielTischVerschieben.Location = New System.Drawing.Point(4, 651)
        Me.btn_AufZielTischVerschieben.Name = "btn_AufZielTischVerschieben"
        Me.btn_AufZielTischVerschieben.Size = New System.Drawing.Size(214, 73)
        Me.btn_AufZielTischVerschieben.TabIndex = 178
        Me.btn_AufZielTischVerschieben.Text = " auf Zieltisch verschieben"
        Me.btn_AufZielTischVerschieben.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_AufZielTischVerschieben.UseVisualStyleBackColor = False
        '
        'lbl_rechts
        '
        Me.lbl_rechts.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rechts.Location = New System.Drawing.Point(903, 40)
        Me.lbl_rechts.Name = "lbl_rechts"
        Me.lbl_rechts.Size = New System.Drawing.Size(57, 42)
        Me.lbl_rechts.TabIndex = 177
        Me.lbl_rechts.Text = "0"
        Me.lbl_rechts.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_links
        '
        Me.lbl_links.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_links.Location = New System.Drawing.Point(5, 40)
        Me.lbl_links.Name = "lbl_links"
        Me.lbl_links.Size = New System.Drawing.Size(57, 42)
        Me.lbl_links.TabIndex = 176
        Me.lbl_links.Text = "0"
        Me.lbl_links.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_TeilmengenAnzeigen
        '
        Me.btn_TeilmengenAnzeigen.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_TeilmengenAnzeigen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TeilmengenAnzeigen.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TeilmengenAnzeigen.ForeColor = System.Drawing.Color.Black
        Me.btn_TeilmengenAnzeigen.Location = New System.Drawing.Point(545, 531)
        Me.btn_TeilmengenAnzeigen.Name = "btn_TeilmengenAnzeigen"
        Me.btn_TeilmengenAnzeigen.Size = New System.Drawing.Size(273, 96)
        Me.btn_TeilmengenAnzeigen.TabIndex = 171
        Me.btn_TeilmengenAnzeigen.Text = "Schließen und Artikel von Platz 2 anzeigen"
        Me.btn_TeilmengenAnzeigen.UseVisualStyleBackColor = False
        '
        'lbl_ziel
        '
        Me.lbl_ziel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_ziel.Location = New System.Drawing.Point(540, 4)
        Me.lbl_ziel.Name = "lbl_ziel"
        Me.lbl_ziel.Size = New System.Drawing.Size(428, 28)
        Me.lbl_ziel.TabIndex = 170
        Me.lbl_ziel.Text = "Ziel Tisch X"
        Me.lbl_ziel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_quelle
        '
        Me.lbl_quelle.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_quelle.Location = New System.Drawing.Point(-1, 4)
        Me.lbl_quelle.Name = "lbl_quelle"
        Me.lbl_quelle.Size = New System.Drawing.Size(428, 28)
        Me.lbl_quelle.TabIndex = 169
        Me.lbl_quelle.Text = "Quelle Tisch X"
        Me.lbl_quelle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ListView_rechts
        '
        Me.ListView_rechts.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListView_rechts.Font = New System.Drawing.Font("Microsoft YaHei UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_rechts.FullRowSelect = True
        Me.ListView_rechts.GridLines = True
        Me.ListView_rechts.HideSelection = False
        Me.ListView_rechts.Location = New System.Drawing.Point(545, 135)
        Me.ListView_rechts.Name = "ListView_rechts"
        Me.ListView_rechts.Size = New System.Drawing.Size(423, 392)
        Me.ListView_rechts.TabIndex = 168
        Me.ListView_rechts.UseCompatibleStateImageBehavior = False
        Me.ListView_rechts.View = System.Windows.Forms.View.Details
        '
        'ListView_links
        '
        Me.ListView_links.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListView_links.Font = New System.Drawing.Font("Microsoft YaHei UI", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_links.FullRowSelect = True
        Me.ListView_links.GridLines = True
        Me.ListView_links.HideSelection = False
        Me.ListView_links.Location = New System.Drawing.Point(4, 135)
        Me.ListView_links.Name = "ListView_links"
        Me.ListView_links.Size = New System.Drawing.Size(423, 392)
        Me.ListView_links.TabIndex = 167
        Me.ListView_links.UseCompatibleStateImageBehavior = False
        Me.ListView_links.View = System.Windows.Forms.View.Details
        '
        'btnr_10
        '
        Me.btnr_10.BackColor = System.Drawing.Color.White
        Me.btnr_10.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnr_10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnr_10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnr_10.Location = New System.Drawing.Point(898, 85)
        Me.btnr_10.Name = "btnr_10"
        Me.btnr_10.Size = New System.Drawing.Size(70, 45)
        Me.btnr_10.TabIndex = 165
        Me.btnr_10.Tag = "10"
        Me.btnr_10.Text = "10"
        Me.btnr_10.UseVisualStyleBackColor = False
        '
        'btnr_9
        '
        Me.btnr_9.BackColor = System.Drawing.Color.White
        Me.btnr_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnr_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnr_9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnr_9.Location = New System.Drawing.Point(829, 85)
        Me.btnr_9.Name = "btnr_9"
        Me.btnr_9.Size = New System.Drawing.Size(70, 45)
        Me.btnr_9.TabIndex = 164
        Me.btnr_9.Tag = "9"
        Me.btnr_9.Text = "9"
        Me.btnr_9.UseVisualStyleBackColor = False
        '
        'btnr_8
        '
        Me.btnr_8.BackColor = System.Drawing.Color.White
        Me.btnr_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnr_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnr_8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnr_8.Location = New System.Drawing.Point(760, 85)
        Me.btnr_8.Name = "btnr_8"
        Me.btnr_8.Size = New System.Drawing.Size(70, 45)
        Me.btnr_8.TabIndex = 163
        Me.btnr_8.Tag = "8"
        Me.btnr_8.Text = "8"
        Me.btnr_8.UseVisualStyleBackColor = False
        '
        'btnr_7
        '
        Me.btnr_7.BackColor = System.Drawing.Color.White
        Me.btnr_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnr_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnr_7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnr_7.Location = New System.Drawing.Point(691, 85)
        Me.btnr_7.Name = "btnr_7"
        Me.btnr_7.Size = New System.Drawing.Size(70, 45)
        Me.btnr_7.TabIndex = 162
        Me.btnr_7.Tag = "7"
        Me.btnr_7.Text = "7"
        Me.btnr_7.UseVisualStyleBackColor = False
        '
        'btnr_1
        '
        Me.btnr_1.BackColor = System.Drawing.Color.White
        Me.btnr_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnr_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnr_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnr_1.Location = New System.Drawing.Point(622, 41)
        Me.btnr_1.Name = "btnr_1"
        Me.btnr_1.Size = New System.Drawing.Size(70, 45)
        Me.btnr_1.TabIndex = 156
        Me.btnr_1.Tag = "1"
        Me.btnr_1.Text = "1"
        Me.btnr_1.UseVisualStyleBackColor = False
        '
        'btnr_0
        '
        Me.btnr_0.BackColor = System.Drawing.Color.White
        Me.btnr_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnr_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnr_0.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnr_0.Location = New System.Drawing.Point(545, 41)
        Me.btnr_0.Name = "btnr_0"
        Me.btnr_0.Size = New System.Drawing.Size(78, 45)
        Me.btnr_0.TabIndex = 155
        Me.btnr_0.Tag = "0"
        Me.btnr_0.Text = "0"
        Me.btnr_0.UseVisualStyleBackColor = False
        '
        'btnr_6
        '
        Me.btnr_6.BackColor = System.Drawing.Color.White
        Me.btnr_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnr_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnr_6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnr_6.Location = New System.Drawing.Point(622, 85)
        Me.btnr_6.Name = "btnr_6"
        Me.btnr_6.Size = New System.Drawing.Size(70, 45)
        Me.btnr_6.TabIndex = 161
        Me.btnr_6.Tag = "6"
        Me.btnr_6.Text = "6"
        Me.btnr_6.UseVisualStyleBackColor = False
        '
        'btnr_5
        '
        Me.btnr_5.BackColor = System.Drawing.Color.White
        Me.btnr_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnr_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnr_5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnr_5.Location = New System.Drawing.Point(545, 85)
        Me.btnr_5.Name = "btnr_5"
        Me.btnr_5.Size = New System.Drawing.Size(78, 45)
        Me.btnr_5.TabIndex = 160
        Me.btnr_5.Tag = "5"
        Me.btnr_5.Text = "5"
        Me.btnr_5.UseVisualStyleBackColor = False
        '
        'btnr_4
        '
        Me.btnr_4.BackColor = System.Drawing.Color.White
        Me.btnr_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnr_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnr_4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnr_4.Location = New System.Drawing.Point(829, 41)
        Me.btnr_4.Name = "btnr_4"
        Me.btnr_4.Size = New System.Drawing.Size(70, 45)
        Me.btnr_4.TabIndex = 159
        Me.btnr_4.Tag = "4"
        Me.btnr_4.Text = "4"
        Me.btnr_4.UseVisualStyleBackColor = False
        '
        'btnr_3
        '
        Me.btnr_3.BackColor = System.Drawing.Color.White
        Me.btnr_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnr_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnr_3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnr_3.Location = New System.Drawing.Point(760, 41)
        Me.btnr_3.Name = "btnr_3"
        Me.btnr_3.Size = New System.Drawing.Size(70, 45)
        Me.btnr_3.TabIndex = 158
        Me.btnr_3.Tag = "3"
        Me.btnr_3.Text = "3"
        Me.btnr_3.UseVisualStyleBackColor = False
        '
        'btnr_2
        '
        Me.btnr_2.BackColor = System.Drawing.Color.White
        Me.btnr_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnr_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnr_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnr_2.Location = New System.Drawing.Point(691, 41)
        Me.btnr_2.Name = "btnr_2"
        Me.btnr_2.Size = New System.Drawing.Size(70, 45)
        Me.btnr_2.TabIndex = 157
        Me.btnr_2.Tag = "2"
        Me.btnr_2.Text = "2"
        Me.btnr_2.UseVisualStyleBackColor = False
        '
        'btnl_10
        '
        Me.btnl_10.BackColor = System.Drawing.Color.White
        Me.btnl_10.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnl_10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnl_10.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnl_10.Location = New System.Drawing.Point(357, 85)
        Me.btnl_10.Name = "btnl_10"
        Me.btnl_10.Size = New System.Drawing.Size(70, 45)
        Me.btnl_10.TabIndex = 153
        Me.btnl_10.Tag = "10"
        Me.btnl_10.Text = "10"
        Me.btnl_10.UseVisualStyleBackColor = False
        '
        'btnl_9
        '
        Me.btnl_9.BackColor = System.Drawing.Color.White
        Me.btnl_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnl_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnl_9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnl_9.Location = New System.Drawing.Point(288, 85)
        Me.btnl_9.Name = "btnl_9"
        Me.btnl_9.Size = New System.Drawing.Size(70, 45)
        Me.btnl_9.TabIndex = 152
        Me.btnl_9.Tag = "9"
        Me.btnl_9.Text = "9"
        Me.btnl_9.UseVisualStyleBackColor = False
        '
        'btnl_8
        '
        Me.btnl_8.BackColor = System.Drawing.Color.White
        Me.btnl_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnl_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnl_8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnl_8.Location = New System.Drawing.Point(219, 85)
        Me.btnl_8.Name = "btnl_8"
        Me.btnl_8.Size = New System.Drawing.Size(70, 45)
        Me.btnl_8.TabIndex = 151
        Me.btnl_8.Tag = "8"
        Me.btnl_8.Text = "8"
        Me.btnl_8.UseVisualStyleBackColor = False
        '
        'btnl_7
        '
        Me.btnl_7.BackColor = System.Drawing.Color.White
        Me.btnl_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnl_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnl_7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnl_7.Location = New System.Drawing.Point(150, 85)
        Me.btnl_7.Name = "btnl_7"
        Me.btnl_7.Size = New System.Drawing.Size(70, 45)
        Me.btnl_7.TabIndex = 150
        Me.btnl_7.Tag = "7"
        Me.btnl_7.Text = "7"
        Me.btnl_7.UseVisualStyleBackColor = False
        '
        'btnl_1
        '
        Me.btnl_1.BackColor = System.Drawing.Color.White
        Me.btnl_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnl_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnl_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnl_1.Location = New System.Drawing.Point(150, 41)
        Me.btnl_1.Name = "btnl_1"
        Me.btnl_1.Size = New System.Drawing.Size(70, 45)
        Me.btnl_1.TabIndex = 144
        Me.btnl_1.Tag = "1"
        Me.btnl_1.Text = "1"
        Me.btnl_1.UseVisualStyleBackColor = False
        '
        'btnl_0
        '
        Me.btnl_0.BackColor = System.Drawing.Color.White
        Me.btnl_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnl_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnl_0.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnl_0.Location = New System.Drawing.Point(81, 41)
        Me.btnl_0.Name = "btnl_0"
        Me.btnl_0.Size = New System.Drawing.Size(70, 45)
        Me.btnl_0.TabIndex = 143
        Me.btnl_0.Tag = "0"
        Me.btnl_0.Text = "0"
        Me.btnl_0.UseVisualStyleBackColor = False
        '
        'btnl_6
        '
        Me.btnl_6.BackColor = System.Drawing.Color.White
        Me.btnl_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnl_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnl_6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnl_6.Location = New System.Drawing.Point(81, 85)
        Me.btnl_6.Name = "btnl_6"
        Me.btnl_6.Size = New System.Drawing.Size(70, 45)
        Me.btnl_6.TabIndex = 149
        Me.btnl_6.Tag = "6"
        Me.btnl_6.Text = "6"
        Me.btnl_6.UseVisualStyleBackColor = False
        '
        'btnl_5
        '
        Me.btnl_5.BackColor = System.Drawing.Color.White
        Me.btnl_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnl_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnl_5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnl_5.Location = New System.Drawing.Point(4, 85)
        Me.btnl_5.Name = "btnl_5"
        Me.btnl_5.Size = New System.Drawing.Size(78, 45)
        Me.btnl_5.TabIndex = 148
        Me.btnl_5.Tag = "5"
        Me.btnl_5.Text = "5"
        Me.btnl_5.UseVisualStyleBackColor = False
        '
        'btnl_4
        '
        Me.btnl_4.BackColor = System.Drawing.Color.White
        Me.btnl_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnl_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnl_4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnl_4.Location = New System.Drawing.Point(357, 41)
        Me.btnl_4.Name = "btnl_4"
        Me.btnl_4.Size = New System.Drawing.Size(70, 45)
        Me.btnl_4.TabIndex = 147
        Me.btnl_4.Tag = "4"
        Me.btnl_4.Text = "4"
        Me.btnl_4.UseVisualStyleBackColor = False
        '
        'btnl_3
        '
        Me.btnl_3.BackColor = System.Drawing.Color.White
        Me.btnl_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnl_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnl_3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnl_3.Location = New System.Drawing.Point(288, 41)
        Me.btnl_3.Name = "btnl_3"
        Me.btnl_3.Size = New System.Drawing.Size(70, 45)
        Me.btnl_3.TabIndex = 146
        Me.btnl_3.Tag = "3"
        Me.btnl_3.Text = "3"
        Me.btnl_3.UseVisualStyleBackColor = False
        '
        'btnl_2
        '
        Me.btnl_2.BackColor = System.Drawing.Color.White
        Me.btnl_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnl_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnl_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btnl_2.Location = New System.Drawing.Point(219, 41)
        Me.btnl_2.Name = "btnl_2"
        Me.btnl_2.Size = New System.Drawing.Size(70, 45)
        Me.btnl_2.TabIndex = 145
        Me.btnl_2.Tag = "2"
        Me.btnl_2.Text = "2"
        Me.btnl_2.UseVisualStyleBackColor = False
        '
        'btn_SplittSchliessen
        '
        Me.btn_SplittSchliessen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_SplittSchliessen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SplittSchliessen.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SplittSchliessen.ForeColor = System.Drawing.Color.White
        Me.btn_SplittSchliessen.Location = New System.Drawing.Point(4, 531)
        Me.btn_SplittSchliessen.Name = "btn_SplittSchliessen"
        Me.btn_SplittSchliessen.Size = New System.Drawing.Size(423, 96)
        Me.btn_SplittSchliessen.TabIndex = 0
        Me.btn_SplittSchliessen.Text = "Schließen und Tisch kumuliert anzeigen"
        Me.btn_SplittSchliessen.UseVisualStyleBackColor = False
        '
        'PictureBox_PfeilRechts
        '
        Me.PictureBox_PfeilRechts.Image = My.Resources.Resources.Pfeil_rechts
        Me.PictureBox_PfeilRechts.Location = New System.Drawing.Point(489, 64)
        Me.PictureBox_PfeilRechts.Name = "PictureBox_PfeilRechts"
        Me.PictureBox_PfeilRechts.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox_PfeilRechts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_PfeilRechts.TabIndex = 175
        Me.PictureBox_PfeilRechts.TabStop = False
        '
        'Panel_Allergiker
        '
        Me.Panel_Allergiker.BackColor = System.Drawing.Color.White
        Me.Panel_Allergiker.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Allergiker.Controls.Add(Me.CheckBox_Allergikerleer)
        Me.Panel_Allergiker.Controls.Add(Me.btn_allergikerabbrechen)
        Me.Panel_Allergiker.Controls.Add(Me.btn_allergikerbuchen)
        Me.Panel_Allergiker.Controls.Add(Me.ListView_Allergiker)
        Me.Panel_Allergiker.Controls.Add(Me.lbl_Allergikersuche_Untertitel)
        Me.Panel_Allergiker.Controls.Add(Me.ComboBox_Allergen4)
        Me.Panel_Allergiker.Controls.Add(Me.ComboBox_Allergen3)
        Me.Panel_Allergiker.Controls.Add(Me.ComboBox_Allergen2)
        Me.Panel_Allergiker.Controls.Add(Me.ComboBox_Allergen1)
        Me.Panel_Allergiker.Controls.Add(Me.lbl_TitelAllergikersuche)
        Me.Panel_Allergiker.Location = New System.Drawing.Point(60, 792)
        Me.Panel_Allergiker.Name = "Panel_Allergiker"
        Me.Panel_Allergiker.Size = New System.Drawing.Size(905, 197)
        Me.Panel_Allergiker.TabIndex = 124
        Me.Panel_Allergiker.Visible = False
        '
        'CheckBox_Allergikerleer
        '
        Me.CheckBox_Allergikerleer.AutoSize = True
        Me.CheckBox_Allergikerleer.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.CheckBox_Allergikerleer.Location = New System.Drawing.Point(478, 41)
        Me.CheckBox_Allergikerleer.Name = "CheckBox_Allergikerleer"
        Me.CheckBox_Allergikerleer.Size = New System.Drawing.Size(265, 20)
        Me.CheckBox_Allergikerleer.TabIndex = 183
        Me.CheckBox_Allergikerleer.Text = "Artikel ohne Allergeninfo ausblenden"
        Me.CheckBox_Allergikerleer.UseVisualStyleBackColor = True
        '
        'btn_allergikerabbrechen
        '
        Me.btn_allergikerabbrechen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_allergikerabbrechen.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_allergikerabbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_allergikerabbrechen.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.btn_allergikerabbrechen.ForeColor = System.Drawing.Color.White
        Me.btn_allergikerabbrechen.Image = My.Resources.Resources.undo_roterhintergrund
        Me.btn_allergikerabbrechen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_allergikerabbrechen.Location = New System.Drawing.Point(478, 570)
        Me.btn_allergikerabbrechen.Name = "btn_allergikerabbrechen"
        Me.btn_allergikerabbrechen.Size = New System.Drawing.Size(408, 59)
        Me.btn_allergikerabbrechen.TabIndex = 182
        Me.btn_allergikerabbrechen.Tag = "3"
        Me.btn_allergikerabbrechen.Text = " abbrechen"
        Me.btn_allergikerabbrechen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_allergikerabbrechen.UseVisualStyleBackColor = False
        '
        'btn_allergikerbuchen
        '
        Me.btn_allergikerbuchen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_allergikerbuchen.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_allergikerbuchen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_allergikerbuchen.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.btn_allergikerbuchen.ForeColor = System.Drawing.Color.White
        Me.btn_allergikerbuchen.Location = New System.Drawing.Point(13, 570)
        Me.btn_allergikerbuchen.Name = "btn_allergikerbuchen"
        Me.btn_allergikerbuchen.Size = New System.Drawing.Size(447, 59)
        Me.btn_allergikerbuchen.TabIndex = 181
        Me.btn_allergikerbuchen.Tag = "3"
        Me.btn_allergikerbuchen.Text = "Artikel buchen"
        Me.btn_allergikerbuchen.UseVisualStyleBackColor = False
        '
        'ListView_Allergiker
        '
        Me.ListView_Allergiker.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListView_Allergiker.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.ListView_Allergiker.FullRowSelect = True
        Me.ListView_Allergiker.GridLines = True
        Me.ListView_Allergiker.HideSelection = False
        Me.ListView_Allergiker.Location = New System.Drawing.Point(13, 147)
        Me.ListView_Allergiker.Name = "ListView_Allergiker"
        Me.ListView_Allergiker.Size = New System.Drawing.Size(870, 412)
        Me.ListView_Allergiker.TabIndex = 176
        Me.ListView_Allergiker.UseCompatibleStateImageBehavior = False
        Me.ListView_Allergiker.View = System.Windows.Forms.View.Details
        '
        'lbl_Allergikersuche_Untertitel
        '
        Me.lbl_Allergikersuche_Untertitel.AutoSize = True
        Me.lbl_Allergikersuche_Untertitel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl_Allergikersuche_Untertitel.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.lbl_Allergikersuche_Untertitel.ForeColor = System.Drawing.Color.Black
        Me.lbl_Allergikersuche_Untertitel.Location = New System.Drawing.Point(10, 43)
        Me.lbl_Allergikersuche_Untertitel.Name = "lbl_Allergikersuche_Untertitel"
        Me.lbl_Allergikersuche_Untertitel.Size = New System.Drawing.Size(236, 16)
        Me.lbl_Allergikersuche_Untertitel.TabIndex = 175
        Me.lbl_Allergikersuche_Untertitel.Text = "Bitte wählen Sie bis zu 4 Allergene"
        '
        'ComboBox_Allergen4
        '
        Me.ComboBox_Allergen4.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.ComboBox_Allergen4.FormattingEnabled = True
        Me.ComboBox_Allergen4.Location = New System.Drawing.Point(478, 109)
        Me.ComboBox_Allergen4.Name = "ComboBox_Allergen4"
        Me.ComboBox_Allergen4.Size = New System.Drawing.Size(405, 31)
        Me.ComboBox_Allergen4.TabIndex = 174
        '
        'ComboBox_Allergen3
        '
        Me.ComboBox_Allergen3.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.ComboBox_Allergen3.FormattingEnabled = True
        Me.ComboBox_Allergen3.Location = New System.Drawing.Point(13, 109)
        Me.ComboBox_Allergen3.Name = "ComboBox_Allergen3"
        Me.ComboBox_Allergen3.Size = New System.Drawing.Size(447, 31)
        Me.ComboBox_Allergen3.TabIndex = 173
        '
        'ComboBox_Allergen2
        '
        Me.ComboBox_Allergen2.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.ComboBox_Allergen2.FormattingEnabled = True
        Me.ComboBox_Allergen2.Location = New System.Drawing.Point(478, 71)
        Me.ComboBox_Allergen2.Name = "ComboBox_Allergen2"
        Me.ComboBox_Allergen2.Size = New System.Drawing.Size(405, 31)
        Me.ComboBox_Allergen2.TabIndex = 172
        '
        'ComboBox_Allergen1
        '
        Me.ComboBox_Allergen1.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Allergen1.FormattingEnabled = True
        Me.ComboBox_Allergen1.Location = New System.Drawing.Point(13, 71)
        Me.ComboBox_Allergen1.Name = "ComboBox_Allergen1"
        Me.ComboBox_Allergen1.Size = New System.Drawing.Size(447, 31)
        Me.ComboBox_Allergen1.TabIndex = 171
        '
        'lbl_TitelAllergikersuche
        '
        Me.lbl_TitelAllergikersuche.AutoSize = True
        Me.lbl_TitelAllergikersuche.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_TitelAllergikersuche.Location = New System.Drawing.Point(8, 7)
        Me.lbl_TitelAllergikersuche.Name = "lbl_TitelAllergikersuche"
        Me.lbl_TitelAllergikersuche.Size = New System.Drawing.Size(253, 28)
        Me.lbl_TitelAllergikersuche.TabIndex = 170
        Me.lbl_TitelAllergikersuche.Text = "Allergiker Artikelsuche"
        '
        'RichTextBox_kundemmemo
        '
        Me.RichTextBox_kundemmemo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox_kundemmemo.Location = New System.Drawing.Point(2048, 159)
        Me.RichTextBox_kundemmemo.Name = "RichTextBox_kundemmemo"
        Me.RichTextBox_kundemmemo.Size = New System.Drawing.Size(35, 66)
        Me.RichTextBox_kundemmemo.TabIndex = 177
        Me.RichTextBox_kundemmemo.Text = ""
        Me.RichTextBox_kundemmemo.Visible = False
        '
        'Panel_TSESignierung
        '
        Me.Panel_TSESignierung.BackColor = System.Drawing.Color.White
        Me.Panel_TSESignierung.Controls.Add(Me.PictureBox_TSE)
        Me.Panel_TSESignierung.Location = New System.Drawing.Point(138, 57)
        Me.Panel_TSESignierung.Name = "Panel_TSESignierung"
        Me.Panel_TSESignierung.Size = New System.Drawing.Size(67, 41)
        Me.Panel_TSESignierung.TabIndex = 178
        Me.Panel_TSESignierung.Visible = False
        '
        'PictureBox_TSE
        '
        Me.PictureBox_TSE.Image = My.Resources.Resources.dnTSE
        Me.PictureBox_TSE.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox_TSE.Name = "PictureBox_TSE"
        Me.PictureBox_TSE.Size = New System.Drawing.Size(59, 33)
        Me.PictureBox_TSE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_TSE.TabIndex = 177
        Me.PictureBox_TSE.TabStop = False
        '
        'ContextMenuStrip_Buchen
        '
        Me.ContextMenuStrip_Buchen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuchungslisteGrößeToolStripMenuItem, Me.BuchungslisteHöheToolStripMenuItem, Me.ToolStripSeparator2, Me.BildschirmteilungToolStripMenuItem, Me.ToolStripMenuItem1, Me.AnsichtAufStandardwerteZurücksetzenToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolStripSeparator3, Me.ToolStripMenuItem5, Me.ToolStripSeparator1, Me.FunktionAbbrechnenToolStripMenuItem})
        Me.ContextMenuStrip_Buchen.Name = "ContextMenuStrip_Buchen"
        Me.ContextMenuStrip_Buchen.Size = New System.Drawing.Size(373, 198)
        '
        'BuchungslisteGrößeToolStripMenuItem
        '
        Me.BuchungslisteGrößeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KleinToolStripMenuItem, Me.MittelToolStripMenuItem, Me.GrossToolStripMenuItem})
        Me.BuchungslisteGrößeToolStripMenuItem.Name = "BuchungslisteGrößeToolStripMenuItem"
        Me.BuchungslisteGrößeToolStripMenuItem.Size = New System.Drawing.Size(372, 22)
        Me.BuchungslisteGrößeToolStripMenuItem.Text = "Buchungsliste Schriftgröße"
        '
        'KleinToolStripMenuItem
        '
        Me.KleinToolStripMenuItem.Name = "KleinToolStripMenuItem"
        Me.KleinToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.KleinToolStripMenuItem.Text = "klein"
        '
        'MittelToolStripMenuItem
        '
        Me.MittelToolStripMenuItem.Name = "MittelToolStripMenuItem"
        Me.MittelToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.MittelToolStripMenuItem.Text = "mittel"
        '
        'GrossToolStripMenuItem
        '
        Me.GrossToolStripMenuItem.Name = "GrossToolStripMenuItem"
        Me.GrossToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.GrossToolStripMenuItem.Text = "gross"
        '
        'BuchungslisteHöheToolStripMenuItem
        '
        Me.BuchungslisteHöheToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NiedrigToolStripMenuItem, Me.HochToolStripMenuItem})
        Me.BuchungslisteHöheToolStripMenuItem.Name = "BuchungslisteHöheToolStripMenuItem"
        Me.BuchungslisteHöheToolStripMenuItem.Size = New System.Drawing.Size(372, 22)
        Me.BuchungslisteHöheToolStripMenuItem.Text = "Buchungsliste Höhe"
        '
        'NiedrigToolStripMenuItem
        '
        Me.NiedrigToolStripMenuItem.Name = "NiedrigToolStripMenuItem"
        Me.NiedrigToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.NiedrigToolStripMenuItem.Text = "niedrig"
        '
        'HochToolStripMenuItem
        '
        Me.HochToolStripMenuItem.Name = "HochToolStripMenuItem"
        Me.HochToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.HochToolStripMenuItem.Text = "hoch"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(369, 6)
        '
        'BildschirmteilungToolStripMenuItem
        '
        Me.BildschirmteilungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KleinToolStripMenuItem1, Me.GrossToolStripMenuItem1})
        Me.BildschirmteilungToolStripMenuItem.Name = "BildschirmteilungToolStripMenuItem"
        Me.BildschirmteilungToolStripMenuItem.Size = New System.Drawing.Size(372, 22)
        Me.BildschirmteilungToolStripMenuItem.Text = "Bildschirmteilung links"
        '
        'KleinToolStripMenuItem1
        '
        Me.KleinToolStripMenuItem1.Name = "KleinToolStripMenuItem1"
        Me.KleinToolStripMenuItem1.Size = New System.Drawing.Size(102, 22)
        Me.KleinToolStripMenuItem1.Text = "klein"
        '
        'GrossToolStripMenuItem1
        '
        Me.GrossToolStripMenuItem1.Name = "GrossToolStripMenuItem1"
        Me.GrossToolStripMenuItem1.Size = New System.Drawing.Size(102, 22)
        Me.GrossToolStripMenuItem1.Text = "gross"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem4})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(372, 22)
        Me.ToolStripMenuItem1.Text = "Bildschirmteilung oben"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripMenuItem2.Text = "klein"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripMenuItem4.Text = "gross"
        '
        'AnsichtAufStandardwerteZurücksetzenToolStripMenuItem
        '
        Me.AnsichtAufStandardwerteZurücksetzenToolStripMenuItem.Name = "AnsichtAufStandardwerteZurücksetzenToolStripMenuItem"
        Me.AnsichtAufStandardwerteZurücksetzenToolStripMenuItem.Size = New System.Drawing.Size(372, 22)
        Me.AnsichtAufStandardwerteZurücksetzenToolStripMenuItem.Text = "Ansicht auf Standardwerte zurücksetzen"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(372, 22)
        Me.ToolStripMenuItem3.Text = "Sprungtasten, Zahltasten und Funktionstasten markieren"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(369, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(372, 22)
        Me.ToolStripMenuItem5.Text = "Buchungsdetails mit Zusatztexten zeigen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(369, 6)
        '
        'FunktionAbbrechnenToolStripMenuItem
        '
        Me.FunktionAbbrechnenToolStripMenuItem.Name = "FunktionAbbrechnenToolStripMenuItem"
        Me.FunktionAbbrechnenToolStripMenuItem.Size = New System.Drawing.Size(372, 22)
        Me.FunktionAbbrechnenToolStripMenuItem.Text = "Funktion ""Abbrechen"""
        '
        'Panel_Schnellauswahl
        '
        Me.Panel_Schnellauswahl.BackColor = System.Drawing.Color.White
        Me.Panel_Schnellauswahl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Schnellauswahl.Controls.Add(Me.PictureBox2)
        Me.Panel_Schnellauswahl.Controls.Add(Me.Label5)
        Me.Panel_Schnellauswahl.Controls.Add(Me.Button_Zahlartenausfuehren)
        Me.Panel_Schnellauswahl.Controls.Add(Me.ListView_Zahlarten)
        Me.Panel_Schnellauswahl.Controls.Add(Me.Label8)
        Me.Panel_Schnellauswahl.Controls.Add(Me.Button_SchnellauswahlAlleFunktionen)
        Me.Panel_Schnellauswahl.Controls.Add(Me.PictureBox1)
        Me.Panel_Schnellauswahl.Controls.Add(Me.Button_SchnellauswahlAbbrechen)
        Me.Panel_Schnellauswahl.Controls.Add(Me.Button_Schnellauswahl_Start)
        Me.Panel_Schnellauswahl.Controls.Add(Me.Button_SchnellauswahlRabatt)
        Me.Panel_Schnellauswahl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel_Schnellauswahl.Location = New System.Drawing.Point(259, 83)
        Me.Panel_Schnellauswahl.Name = "Panel_Schnellauswahl"
        Me.Panel_Schnellauswahl.Size = New System.Drawing.Size(868, 600)
        Me.Panel_Schnellauswahl.TabIndex = 183
        Me.Panel_Schnellauswahl.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.PictureBox2.Location = New System.Drawing.Point(360, 47)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 193
        Me.PictureBox2.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(14, 479)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(201, 28)
        Me.Label5.TabIndex = 192
        Me.Label5.Text = "Zusatzfunktionen"
        '
        'Button_Zahlartenausfuehren
        '
        Me.Button_Zahlartenausfuehren.BackColor = System.Drawing.Color.White
        Me.Button_Zahlartenausfuehren.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Zahlartenausfuehren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Zahlartenausfuehren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Zahlartenausfuehren.Image = My.Resources.Resources.Pfeil_rechts
        Me.Button_Zahlartenausfuehren.Location = New System.Drawing.Point(775, 68)
        Me.Button_Zahlartenausfuehren.Name = "Button_Zahlartenausfuehren"
        Me.Button_Zahlartenausfuehren.Size = New System.Drawing.Size(72, 394)
        Me.Button_Zahlartenausfuehren.TabIndex = 191
        Me.Button_Zahlartenausfuehren.Tag = "11"
        Me.Button_Zahlartenausfuehren.Text = "buchen"
        Me.Button_Zahlartenausfuehren.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Zahlartenausfuehren.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_Zahlartenausfuehren.UseVisualStyleBackColor = False
        '
        'ListView_Zahlarten
        '
        Me.ListView_Zahlarten.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListView_Zahlarten.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_Zahlarten.FullRowSelect = True
        Me.ListView_Zahlarten.GridLines = True
        Me.ListView_Zahlarten.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_Zahlarten.HideSelection = False
        Me.ListView_Zahlarten.Location = New System.Drawing.Point(19, 68)
        Me.ListView_Zahlarten.Name = "ListView_Zahlarten"
        Me.ListView_Zahlarten.Size = New System.Drawing.Size(757, 394)
        Me.ListView_Zahlarten.TabIndex = 186
        Me.ListView_Zahlarten.UseCompatibleStateImageBehavior = False
        Me.ListView_Zahlarten.View = System.Windows.Forms.View.Details
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(14, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 28)
        Me.Label8.TabIndex = 183
        Me.Label8.Text = "Zahlarten"
        '
        'Button_SchnellauswahlAlleFunktionen
        '
        Me.Button_SchnellauswahlAlleFunktionen.BackColor = System.Drawing.Color.White
        Me.Button_SchnellauswahlAlleFunktionen.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_SchnellauswahlAlleFunktionen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SchnellauswahlAlleFunktionen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SchnellauswahlAlleFunktionen.Image = My.Resources.Resources.zahnrad
        Me.Button_SchnellauswahlAlleFunktionen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SchnellauswahlAlleFunktionen.Location = New System.Drawing.Point(232, 516)
        Me.Button_SchnellauswahlAlleFunktionen.Name = "Button_SchnellauswahlAlleFunktionen"
        Me.Button_SchnellauswahlAlleFunktionen.Size = New System.Drawing.Size(167, 63)
        Me.Button_SchnellauswahlAlleFunktionen.TabIndex = 181
        Me.Button_SchnellauswahlAlleFunktionen.Tag = "11"
        Me.Button_SchnellauswahlAlleFunktionen.Text = " Alle Funktionen"
        Me.Button_SchnellauswahlAlleFunktionen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SchnellauswahlAlleFunktionen.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.quavotralogo
        Me.PictureBox1.Location = New System.Drawing.Point(609, 15)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(238, 35)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 180
        Me.PictureBox1.TabStop = False
        '
        'Button_SchnellauswahlAbbrechen
        '
        Me.Button_SchnellauswahlAbbrechen.BackColor = System.Drawing.Color.OrangeRed
        Me.Button_SchnellauswahlAbbrechen.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_SchnellauswahlAbbrechen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SchnellauswahlAbbrechen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SchnellauswahlAbbrechen.ForeColor = System.Drawing.Color.White
        Me.Button_SchnellauswahlAbbrechen.Image = My.Resources.Resources.undo_roterhintergrund
        Me.Button_SchnellauswahlAbbrechen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SchnellauswahlAbbrechen.Location = New System.Drawing.Point(642, 516)
        Me.Button_SchnellauswahlAbbrechen.Name = "Button_SchnellauswahlAbbrechen"
        Me.Button_SchnellauswahlAbbrechen.Size = New System.Drawing.Size(205, 63)
        Me.Button_SchnellauswahlAbbrechen.TabIndex = 126
        Me.Button_SchnellauswahlAbbrechen.Tag = "0"
        Me.Button_SchnellauswahlAbbrechen.Text = " abbrechen / schließen"
        Me.Button_SchnellauswahlAbbrechen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SchnellauswahlAbbrechen.UseVisualStyleBackColor = False
        '
        'Button_Schnellauswahl_Start
        '
        Me.Button_Schnellauswahl_Start.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_Schnellauswahl_Start.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Schnellauswahl_Start.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Schnellauswahl_Start.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Schnellauswahl_Start.ForeColor = System.Drawing.Color.White
        Me.Button_Schnellauswahl_Start.Image = My.Resources.Resources.aktualisieren
        Me.Button_Schnellauswahl_Start.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Schnellauswahl_Start.Location = New System.Drawing.Point(19, 516)
        Me.Button_Schnellauswahl_Start.Name = "Button_Schnellauswahl_Start"
        Me.Button_Schnellauswahl_Start.Size = New System.Drawing.Size(205, 63)
        Me.Button_Schnellauswahl_Start.TabIndex = 125
        Me.Button_Schnellauswahl_Start.Tag = "11"
        Me.Button_Schnellauswahl_Start.Text = " Touchtasten Startseite"
        Me.Button_Schnellauswahl_Start.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Schnellauswahl_Start.UseVisualStyleBackColor = False
        '
        'Button_SchnellauswahlRabatt
        '
        Me.Button_SchnellauswahlRabatt.BackColor = System.Drawing.Color.White
        Me.Button_SchnellauswahlRabatt.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_SchnellauswahlRabatt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SchnellauswahlRabatt.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SchnellauswahlRabatt.Image = My.Resources.Resources.Button_neuefunktionen
        Me.Button_SchnellauswahlRabatt.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_SchnellauswahlRabatt.Location = New System.Drawing.Point(405, 516)
        Me.Button_SchnellauswahlRabatt.Name = "Button_SchnellauswahlRabatt"
        Me.Button_SchnellauswahlRabatt.Size = New System.Drawing.Size(232, 63)
        Me.Button_SchnellauswahlRabatt.TabIndex = 124
        Me.Button_SchnellauswahlRabatt.Tag = "11"
        Me.Button_SchnellauswahlRabatt.Text = " Artikel rabattieren"
        Me.Button_SchnellauswahlRabatt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SchnellauswahlRabatt.UseVisualStyleBackColor = False
        '
        'Panel_HinterSplitt
        '
        Me.Panel_HinterSplitt.Location = New System.Drawing.Point(24, 66)
        Me.Panel_HinterSplitt.Name = "Panel_HinterSplitt"
        Me.Panel_HinterSplitt.Size = New System.Drawing.Size(51, 24)
        Me.Panel_HinterSplitt.TabIndex = 184
        '
        'PictureBox_Kundenkarte
        '
        Me.PictureBox_Kundenkarte.Image = My.Resources.Resources.kundenkarte_schwarz
        Me.PictureBox_Kundenkarte.Location = New System.Drawing.Point(274, 52)
        Me.PictureBox_Kundenkarte.Name = "PictureBox_Kundenkarte"
        Me.PictureBox_Kundenkarte.Size = New System.Drawing.Size(20, 18)
        Me.PictureBox_Kundenkarte.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Kundenkarte.TabIndex = 182
        Me.PictureBox_Kundenkarte.TabStop = False
        '
        'PictureBox_Stammgast
        '
        Me.PictureBox_Stammgast.Image = My.Resources.Resources.Stammgast16
        Me.PictureBox_Stammgast.Location = New System.Drawing.Point(276, 30)
        Me.PictureBox_Stammgast.Name = "PictureBox_Stammgast"
        Me.PictureBox_Stammgast.Size = New System.Drawing.Size(17, 16)
        Me.PictureBox_Stammgast.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Stammgast.TabIndex = 181
        Me.PictureBox_Stammgast.TabStop = False
        '
        'PictureBox_HappyHour
        '
        Me.PictureBox_HappyHour.Image = My.Resources.Resources.uhrschwarz12
        Me.PictureBox_HappyHour.Location = New System.Drawing.Point(279, 13)
        Me.PictureBox_HappyHour.Name = "PictureBox_HappyHour"
        Me.PictureBox_HappyHour.Size = New System.Drawing.Size(12, 12)
        Me.PictureBox_HappyHour.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_HappyHour.TabIndex = 180
        Me.PictureBox_HappyHour.TabStop = False
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(8, 12)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 179
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_vorschauschliessen
        '
        Me.btn_vorschauschliessen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_vorschauschliessen.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_vorschauschliessen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_vorschauschliessen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_vorschauschliessen.ForeColor = System.Drawing.Color.White
        Me.btn_vorschauschliessen.Image = My.Resources.Resources.foto
        Me.btn_vorschauschliessen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_vorschauschliessen.Location = New System.Drawing.Point(4, 669)
        Me.btn_vorschauschliessen.Name = "btn_vorschauschliessen"
        Me.btn_vorschauschliessen.Size = New System.Drawing.Size(284, 65)
        Me.btn_vorschauschliessen.TabIndex = 122
        Me.btn_vorschauschliessen.Tag = "2"
        Me.btn_vorschauschliessen.Text = " Vorschau schließen"
        Me.btn_vorschauschliessen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_vorschauschliessen.UseVisualStyleBackColor = False
        Me.btn_vorschauschliessen.Visible = False
        '
        'ListView_Buchungsdetails
        '
        Me.ListView_Buchungsdetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListView_Buchungsdetails.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_Buchungsdetails.FullRowSelect = True
        Me.ListView_Buchungsdetails.GridLines = True
        Me.ListView_Buchungsdetails.HideSelection = False
        Me.ListView_Buchungsdetails.Location = New System.Drawing.Point(90, 57)
        Me.ListView_Buchungsdetails.Name = "ListView_Buchungsdetails"
        Me.ListView_Buchungsdetails.Size = New System.Drawing.Size(66, 89)
        Me.ListView_Buchungsdetails.TabIndex = 185
        Me.ListView_Buchungsdetails.UseCompatibleStateImageBehavior = False
        Me.ListView_Buchungsdetails.View = System.Windows.Forms.View.Details
        Me.ListView_Buchungsdetails.Visible = False
        '
        'frm_buchen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(2681, 924)
        Me.ContextMenuStrip = Me.ContextMenuStrip_Buchen
        Me.ControlBox = False
        Me.Controls.Add(Me.ListView_Buchungsdetails)
        Me.Controls.Add(Me.Panel_Schnellauswahl)
        Me.Controls.Add(Me.Panel_HinterSplitt)
        Me.Controls.Add(Me.Panel_Splitt)
        Me.Controls.Add(Me.PictureBox_Kundenkarte)
        Me.Controls.Add(Me.PictureBox_Stammgast)
        Me.Controls.Add(Me.PictureBox_HappyHour)
        Me.Controls.Add(Me.pic_bonitflexX)
        Me.Controls.Add(Me.Panel_TSESignierung)
        Me.Controls.Add(Me.RichTextBox_kundemmemo)
        Me.Controls.Add(Me.Panel_Allergiker)
        Me.Controls.Add(Me.Panel_TischTeilung)
        Me.Controls.Add(Me.Panel_modifizieren)
        Me.Controls.Add(Me.btn_vorschauschliessen)
        Me.Controls.Add(Me.Panel_Ziffernblock)
        Me.Controls.Add(Me.Panel_Bereich2)
        Me.Controls.Add(Me.Panel_Bereich1)
        Me.Controls.Add(Me.Panel_Bereich0)
        Me.Controls.Add(Me.btn_focus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 768)
        Me.Name = "frm_buchen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX Buchung"
        Me.Panel_Bereich1.ResumeLayout(False)
        Me.Panel_Bereich1.PerformLayout()
        Me.Panel_TischTeilung.ResumeLayout(False)
        Me.Panel_TischTeilung.PerformLayout()
        CType(Me.pic_xXunten1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Ziffernblock.ResumeLayout(False)
        Me.Panel_modifizieren.ResumeLayout(False)
        Me.Panel_modifizieren.PerformLayout()
        Me.Panel_Splitt.ResumeLayout(False)
        Me.Panel_Splitt.PerformLayout()
        CType(Me.PictureBox_Pfeillinks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_PfeilRechts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Allergiker.ResumeLayout(False)
        Me.Panel_Allergiker.PerformLayout()
        Me.Panel_TSESignierung.ResumeLayout(False)
        CType(Me.PictureBox_TSE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Buchen.ResumeLayout(False)
        Me.Panel_Schnellauswahl.ResumeLayout(False)
        Me.Panel_Schnellauswahl.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Kundenkarte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Stammgast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_HappyHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
