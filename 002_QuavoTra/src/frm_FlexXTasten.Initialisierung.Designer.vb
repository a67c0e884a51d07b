Partial Class frm_FlexXTasten
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FlexXTasten))
        Me.btn_Standardschriftart = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel0 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.listview_ebenen = New System.Windows.Forms.ListView()
        Me.ContextMenuEbene = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StandardStartebenenZurücksetzenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DieseEbeneAlsStartebeneFürDenBereich1FestlegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeAlsCSVSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox_NameEbene = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Artikelnummer = New System.Windows.Forms.TextBox()
        Me.ComboBox_Funktionsauswahl = New System.Windows.Forms.ComboBox()
        Me.btn_ebeneloeschen = New System.Windows.Forms.Button()
        Me.btn_speichern = New System.Windows.Forms.Button()
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.btn_vorschau = New System.Windows.Forms.Button()
        Me.TextBox_menge = New System.Windows.Forms.TextBox()
        Me.lbl_menge = New System.Windows.Forms.Label()
        Me.ComboBox_Sprungebene = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Zielbereich = New System.Windows.Forms.ComboBox()
        Me.lbl_sprungebene = New System.Windows.Forms.Label()
        Me.CheckBox_NurSonderberechtigung2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_nurManager = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox_Tastenart = New System.Windows.Forms.ComboBox()
        Me.CheckBox_sichtbar = New System.Windows.Forms.CheckBox()
        Me.CheckBox_aktiv = New System.Windows.Forms.CheckBox()
        Me.ComboBox_ArtikelAuswahl = New System.Windows.Forms.ComboBox()
        Me.lbl_beschriftung = New System.Windows.Forms.Label()
        Me.TextBox_Beschriftung = New System.Windows.Forms.TextBox()
        Me.lbl_artikel = New System.Windows.Forms.Label()
        Me.btn_icon = New System.Windows.Forms.Button()
        Me.btn_Schriftart = New System.Windows.Forms.Button()
        Me.btn_Tastenfarbe = New System.Windows.Forms.Button()
        Me.Panel_Touchtasten = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip_CopyPaste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TasteKopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TasteEinfügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TasteLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_ebenenid = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox_hoehe = New System.Windows.Forms.ComboBox()
        Me.ComboBox_breite = New System.Windows.Forms.ComboBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel_Farben = New System.Windows.Forms.Panel()
        Me.Farbpanel9 = New System.Windows.Forms.Panel()
        Me.Farbpanel7 = New System.Windows.Forms.Panel()
        Me.Farbpanel8 = New System.Windows.Forms.Panel()
        Me.Farbpanel4 = New System.Windows.Forms.Panel()
        Me.Farbpanel6 = New System.Windows.Forms.Panel()
        Me.PictureBox_ArtNrDuplizieren = New System.Windows.Forms.PictureBox()
        Me.Farbpanel5 = New System.Windows.Forms.Panel()
        Me.Farbpanel3 = New System.Windows.Forms.Panel()
        Me.Farbpanel2 = New System.Windows.Forms.Panel()
        Me.Farbpanel1 = New System.Windows.Forms.Panel()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.btn_ResetSchriftarten = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btn_AlleTastenLoeschen = New System.Windows.Forms.Button()
        Me.PictureBox_Preview = New System.Windows.Forms.PictureBox()
        Me.Panel_TempFarbPanel = New System.Windows.Forms.Panel()
        Me.btn_automatischbefuellen = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label_TasteBearbeiten = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label_EbeneInBearbeitung = New System.Windows.Forms.Label()
        Me.lbl_Bereich = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel_BildEinfuegen = New System.Windows.Forms.Panel()
        Me.Label_BildAbmessungen = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Button_BildVerwerfen = New System.Windows.Forms.Button()
        Me.Button_NeuesBildvonDatei = New System.Windows.Forms.Button()
        Me.Button_StandardArtikelbild = New System.Windows.Forms.Button()
        Me.Button_BildUebernehmen = New System.Windows.Forms.Button()
        Me.PictureBox_Touchtaste = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox_Original = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel_weiss = New System.Windows.Forms.Panel()
        Me.TasteAusschneidenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DieTasteZuerstMitLinksklickAktivierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel0.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuEbene.SuspendLayout()
        Me.ContextMenuStrip_CopyPaste.SuspendLayout()
        Me.Panel_Farben.SuspendLayout()
        Me.Farbpanel6.SuspendLayout()
        CType(Me.PictureBox_ArtNrDuplizieren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Preview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_BildEinfuegen.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Touchtaste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Original, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Standardschriftart
        '
        Me.btn_Standardschriftart.BackColor = System.Drawing.Color.White
        Me.btn_Standardschriftart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Standardschriftart.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Standardschriftart.Image = Global.QuavoTra.My.Resources.Resources.pencil
        Me.btn_Standardschriftart.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Standardschriftart.Location = New System.Drawing.Point(140, 682)
        Me.btn_Standardschriftart.Name = "btn_Standardschriftart"
        Me.btn_Standardschriftart.Size = New System.Drawing.Size(324, 35)
        Me.btn_Standardschriftart.TabIndex = 81
        Me.btn_Standardschriftart.Text = " Standard Schriftart"
        Me.btn_Standardschriftart.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Standardschriftart.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button2.Location = New System.Drawing.Point(811, 682)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(182, 35)
        Me.Button2.TabIndex = 28
        Me.Button2.Text = "speichern / verlassen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel0
        '
        Me.Panel0.BackColor = System.Drawing.Color.White
        Me.Panel0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel0.Controls.Add(Me.Label4)
        Me.Panel0.Location = New System.Drawing.Point(464, 68)
        Me.Panel0.Name = "Panel0"
        Me.Panel0.Size = New System.Drawing.Size(114, 58)
        Me.Panel0.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(49, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 21)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "0"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(464, 41)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(114, 25)
        Me.Panel2.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(49, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 21)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "2"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(431, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(31, 85)
        Me.Panel1.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 21)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "1"
        '
        'listview_ebenen
        '
        Me.listview_ebenen.ContextMenuStrip = Me.ContextMenuEbene
        Me.listview_ebenen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.listview_ebenen.FullRowSelect = True
        Me.listview_ebenen.GridLines = True
        Me.listview_ebenen.HideSelection = False
        Me.listview_ebenen.Location = New System.Drawing.Point(12, 41)
        Me.listview_ebenen.Name = "listview_ebenen"
        Me.listview_ebenen.Size = New System.Drawing.Size(400, 158)
        Me.listview_ebenen.TabIndex = 25
        Me.listview_ebenen.UseCompatibleStateImageBehavior = False
        Me.listview_ebenen.View = System.Windows.Forms.View.Details
        '
        'ContextMenuEbene
        '
        Me.ContextMenuEbene.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StandardStartebenenZurücksetzenToolStripMenuItem, Me.DieseEbeneAlsStartebeneFürDenBereich1FestlegenToolStripMenuItem, Me.ListeDruckenToolStripMenuItem, Me.ListeAlsCSVSpeichernToolStripMenuItem})
        Me.ContextMenuEbene.Name = "ContextMenuEbene"
        Me.ContextMenuEbene.Size = New System.Drawing.Size(357, 92)
        '
        'StandardStartebenenZurücksetzenToolStripMenuItem
        '
        Me.StandardStartebenenZurücksetzenToolStripMenuItem.Name = "StandardStartebenenZurücksetzenToolStripMenuItem"
        Me.StandardStartebenenZurücksetzenToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.StandardStartebenenZurücksetzenToolStripMenuItem.Text = "Standard Startebenen wiederherstellen"
        '
        'DieseEbeneAlsStartebeneFürDenBereich1FestlegenToolStripMenuItem
        '
        Me.DieseEbeneAlsStartebeneFürDenBereich1FestlegenToolStripMenuItem.Name = "DieseEbeneAlsStartebeneFürDenBereich1FestlegenToolStripMenuItem"
        Me.DieseEbeneAlsStartebeneFürDenBereich1FestlegenToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.DieseEbeneAlsStartebeneFürDenBereich1FestlegenToolStripMenuItem.Text = "Diese Ebene als Startebene für den Bereich 0 festlegen"
        '
        'ListeDruckenToolStripMenuItem
        '
        Me.ListeDruckenToolStripMenuItem.Name = "ListeDruckenToolStripMenuItem"
        Me.ListeDruckenToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.ListeDruckenToolStripMenuItem.Text = "Ansicht drucken"
        '
        'ListeAlsCSVSpeichernToolStripMenuItem
        '
        Me.ListeAlsCSVSpeichernToolStripMenuItem.Name = "ListeAlsCSVSpeichernToolStripMenuItem"
        Me.ListeAlsCSVSpeichernToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.ListeAlsCSVSpeichernToolStripMenuItem.Text = "Ansicht als CSV speichern"
        '
        'TextBox_NameEbene
        '
        Me.TextBox_NameEbene.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_NameEbene.Location = New System.Drawing.Point(55, 211)
        Me.TextBox_NameEbene.Name = "TextBox_NameEbene"
        Me.TextBox_NameEbene.Size = New System.Drawing.Size(178, 24)
        Me.TextBox_NameEbene.TabIndex = 70
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(892, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 19)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "Ziel:"
        '
        'TextBox_Artikelnummer
        '
        Me.TextBox_Artikelnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Artikelnummer.Location = New System.Drawing.Point(713, 71)
        Me.TextBox_Artikelnummer.Name = "TextBox_Artikelnummer"
        Me.TextBox_Artikelnummer.Size = New System.Drawing.Size(58, 24)
        Me.TextBox_Artikelnummer.TabIndex = 96
        '
        'ComboBox_Funktionsauswahl
        '
        Me.ComboBox_Funktionsauswahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Funktionsauswahl.FormattingEnabled = True
        Me.ComboBox_Funktionsauswahl.Items.AddRange(New Object() {"Schnitzel", "Cola", "Kaffee"})
        Me.ComboBox_Funktionsauswahl.Location = New System.Drawing.Point(833, 40)
        Me.ComboBox_Funktionsauswahl.Name = "ComboBox_Funktionsauswahl"
        Me.ComboBox_Funktionsauswahl.Size = New System.Drawing.Size(160, 27)
        Me.ComboBox_Funktionsauswahl.TabIndex = 95
        Me.ComboBox_Funktionsauswahl.Visible = False
        '
        'btn_ebeneloeschen
        '
        Me.btn_ebeneloeschen.BackColor = System.Drawing.Color.White
        Me.btn_ebeneloeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ebeneloeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ebeneloeschen.Image = Global.QuavoTra.My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_ebeneloeschen.Location = New System.Drawing.Point(866, 127)
        Me.btn_ebeneloeschen.Name = "btn_ebeneloeschen"
        Me.btn_ebeneloeschen.Size = New System.Drawing.Size(21, 27)
        Me.btn_ebeneloeschen.TabIndex = 94
        Me.btn_ebeneloeschen.UseVisualStyleBackColor = False
        '
        'btn_speichern
        '
        Me.btn_speichern.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_speichern.Enabled = False
        Me.btn_speichern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_speichern.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_speichern.Image = Global.QuavoTra.My.Resources.Resources.floppyicon16
        Me.btn_speichern.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_speichern.Location = New System.Drawing.Point(811, 164)
        Me.btn_speichern.Name = "btn_speichern"
        Me.btn_speichern.Size = New System.Drawing.Size(182, 37)
        Me.btn_speichern.TabIndex = 93
        Me.btn_speichern.Text = " Taste speichern"
        Me.btn_speichern.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_speichern.UseVisualStyleBackColor = False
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
        Me.btn_loeschen.Location = New System.Drawing.Point(811, 208)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(182, 37)
        Me.btn_loeschen.TabIndex = 92
        Me.btn_loeschen.Text = " Taste löschen"
        Me.btn_loeschen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_loeschen.UseVisualStyleBackColor = False
        '
        'btn_vorschau
        '
        Me.btn_vorschau.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_vorschau.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_vorschau.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_vorschau.ForeColor = System.Drawing.Color.White
        Me.btn_vorschau.Image = Global.QuavoTra.My.Resources.Resources.foto
        Me.btn_vorschau.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_vorschau.Location = New System.Drawing.Point(12, 681)
        Me.btn_vorschau.Name = "btn_vorschau"
        Me.btn_vorschau.Size = New System.Drawing.Size(122, 37)
        Me.btn_vorschau.TabIndex = 91
        Me.btn_vorschau.Text = " Vorschau"
        Me.btn_vorschau.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_vorschau.UseVisualStyleBackColor = False
        '
        'TextBox_menge
        '
        Me.TextBox_menge.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_menge.Location = New System.Drawing.Point(950, 99)
        Me.TextBox_menge.Name = "TextBox_menge"
        Me.TextBox_menge.Size = New System.Drawing.Size(43, 24)
        Me.TextBox_menge.TabIndex = 90
        Me.TextBox_menge.Text = "1"
        Me.TextBox_menge.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_menge
        '
        Me.lbl_menge.AutoSize = True
        Me.lbl_menge.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_menge.Location = New System.Drawing.Point(891, 102)
        Me.lbl_menge.Name = "lbl_menge"
        Me.lbl_menge.Size = New System.Drawing.Size(55, 19)
        Me.lbl_menge.TabIndex = 89
        Me.lbl_menge.Text = "Menge:"
        '
        'ComboBox_Sprungebene
        '
        Me.ComboBox_Sprungebene.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Sprungebene.FormattingEnabled = True
        Me.ComboBox_Sprungebene.Items.AddRange(New Object() {"Schnitzel", "Cola", "Kaffee"})
        Me.ComboBox_Sprungebene.Location = New System.Drawing.Point(713, 127)
        Me.ComboBox_Sprungebene.Name = "ComboBox_Sprungebene"
        Me.ComboBox_Sprungebene.Size = New System.Drawing.Size(152, 27)
        Me.ComboBox_Sprungebene.TabIndex = 88
        '
        'ComboBox_Zielbereich
        '
        Me.ComboBox_Zielbereich.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Zielbereich.FormattingEnabled = True
        Me.ComboBox_Zielbereich.Items.AddRange(New Object() {"0", "1", "2"})
        Me.ComboBox_Zielbereich.Location = New System.Drawing.Point(950, 125)
        Me.ComboBox_Zielbereich.Name = "ComboBox_Zielbereich"
        Me.ComboBox_Zielbereich.Size = New System.Drawing.Size(43, 27)
        Me.ComboBox_Zielbereich.TabIndex = 87
        '
        'lbl_sprungebene
        '
        Me.lbl_sprungebene.AutoSize = True
        Me.lbl_sprungebene.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_sprungebene.Location = New System.Drawing.Point(596, 130)
        Me.lbl_sprungebene.Name = "lbl_sprungebene"
        Me.lbl_sprungebene.Size = New System.Drawing.Size(70, 19)
        Me.lbl_sprungebene.TabIndex = 86
        Me.lbl_sprungebene.Text = "Zielebene:"
        '
        'CheckBox_NurSonderberechtigung2
        '
        Me.CheckBox_NurSonderberechtigung2.AutoSize = True
        Me.CheckBox_NurSonderberechtigung2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_NurSonderberechtigung2.Location = New System.Drawing.Point(600, 222)
        Me.CheckBox_NurSonderberechtigung2.Name = "CheckBox_NurSonderberechtigung2"
        Me.CheckBox_NurSonderberechtigung2.Size = New System.Drawing.Size(191, 23)
        Me.CheckBox_NurSonderberechtigung2.TabIndex = 84
        Me.CheckBox_NurSonderberechtigung2.Text = "nur Sonderberechtigung 2"
        Me.CheckBox_NurSonderberechtigung2.UseVisualStyleBackColor = True
        '
        'CheckBox_nurManager
        '
        Me.CheckBox_nurManager.AutoSize = True
        Me.CheckBox_nurManager.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_nurManager.Location = New System.Drawing.Point(600, 178)
        Me.CheckBox_nurManager.Name = "CheckBox_nurManager"
        Me.CheckBox_nurManager.Size = New System.Drawing.Size(108, 23)
        Me.CheckBox_nurManager.TabIndex = 83
        Me.CheckBox_nurManager.Text = "nur Manager"
        Me.CheckBox_nurManager.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New System.Drawing.Point(596, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 19)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "Tastenart:"
        '
        'ComboBox_Tastenart
        '
        Me.ComboBox_Tastenart.Enabled = False
        Me.ComboBox_Tastenart.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Tastenart.FormattingEnabled = True
        Me.ComboBox_Tastenart.Items.AddRange(New Object() {"Artikeltaste", "Sprungtaste", "Funktionstaste", "Zahlart"})
        Me.ComboBox_Tastenart.Location = New System.Drawing.Point(713, 40)
        Me.ComboBox_Tastenart.Name = "ComboBox_Tastenart"
        Me.ComboBox_Tastenart.Size = New System.Drawing.Size(114, 27)
        Me.ComboBox_Tastenart.TabIndex = 81
        Me.ComboBox_Tastenart.Text = "Taste wählen"
        '
        'CheckBox_sichtbar
        '
        Me.CheckBox_sichtbar.AutoSize = True
        Me.CheckBox_sichtbar.Checked = True
        Me.CheckBox_sichtbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_sichtbar.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_sichtbar.Location = New System.Drawing.Point(600, 201)
        Me.CheckBox_sichtbar.Name = "CheckBox_sichtbar"
        Me.CheckBox_sichtbar.Size = New System.Drawing.Size(77, 23)
        Me.CheckBox_sichtbar.TabIndex = 78
        Me.CheckBox_sichtbar.Text = "sichtbar"
        Me.CheckBox_sichtbar.UseVisualStyleBackColor = True
        '
        'CheckBox_aktiv
        '
        Me.CheckBox_aktiv.AutoSize = True
        Me.CheckBox_aktiv.Checked = True
        Me.CheckBox_aktiv.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_aktiv.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_aktiv.Location = New System.Drawing.Point(683, 201)
        Me.CheckBox_aktiv.Name = "CheckBox_aktiv"
        Me.CheckBox_aktiv.Size = New System.Drawing.Size(57, 23)
        Me.CheckBox_aktiv.TabIndex = 77
        Me.CheckBox_aktiv.Text = "aktiv"
        Me.CheckBox_aktiv.UseVisualStyleBackColor = True
        '
        'ComboBox_ArtikelAuswahl
        '
        Me.ComboBox_ArtikelAuswahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_ArtikelAuswahl.FormattingEnabled = True
        Me.ComboBox_ArtikelAuswahl.Items.AddRange(New Object() {"Schnitzel", "Cola", "Kaffee"})
        Me.ComboBox_ArtikelAuswahl.Location = New System.Drawing.Point(777, 70)
        Me.ComboBox_ArtikelAuswahl.Name = "ComboBox_ArtikelAuswahl"
        Me.ComboBox_ArtikelAuswahl.Size = New System.Drawing.Size(216, 27)
        Me.ComboBox_ArtikelAuswahl.TabIndex = 75
        '
        'lbl_beschriftung
        '
        Me.lbl_beschriftung.AutoSize = True
        Me.lbl_beschriftung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_beschriftung.Location = New System.Drawing.Point(596, 102)
        Me.lbl_beschriftung.Name = "lbl_beschriftung"
        Me.lbl_beschriftung.Size = New System.Drawing.Size(76, 19)
        Me.lbl_beschriftung.TabIndex = 74
        Me.lbl_beschriftung.Text = "Tastentext:"
        '
        'TextBox_Beschriftung
        '
        Me.TextBox_Beschriftung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Beschriftung.Location = New System.Drawing.Point(713, 100)
        Me.TextBox_Beschriftung.Name = "TextBox_Beschriftung"
        Me.TextBox_Beschriftung.Size = New System.Drawing.Size(174, 24)
        Me.TextBox_Beschriftung.TabIndex = 71
        '
        'lbl_artikel
        '
        Me.lbl_artikel.AutoSize = True
        Me.lbl_artikel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_artikel.Location = New System.Drawing.Point(596, 72)
        Me.lbl_artikel.Name = "lbl_artikel"
        Me.lbl_artikel.Size = New System.Drawing.Size(98, 19)
        Me.lbl_artikel.TabIndex = 74
        Me.lbl_artikel.Text = "Artikel wählen:"
        '
        'btn_icon
        '
        Me.btn_icon.BackColor = System.Drawing.Color.White
        Me.btn_icon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_icon.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_icon.Image = Global.QuavoTra.My.Resources.Resources.foto
        Me.btn_icon.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_icon.Location = New System.Drawing.Point(811, 554)
        Me.btn_icon.Name = "btn_icon"
        Me.btn_icon.Size = New System.Drawing.Size(182, 35)
        Me.btn_icon.TabIndex = 85
        Me.btn_icon.Text = " Bild einfügen"
        Me.btn_icon.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_icon.UseVisualStyleBackColor = False
        '
        'btn_Schriftart
        '
        Me.btn_Schriftart.BackColor = System.Drawing.Color.White
        Me.btn_Schriftart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Schriftart.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Schriftart.Image = Global.QuavoTra.My.Resources.Resources.pencil
        Me.btn_Schriftart.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Schriftart.Location = New System.Drawing.Point(811, 513)
        Me.btn_Schriftart.Name = "btn_Schriftart"
        Me.btn_Schriftart.Size = New System.Drawing.Size(182, 35)
        Me.btn_Schriftart.TabIndex = 80
        Me.btn_Schriftart.Text = " Schriftart ändern"
        Me.btn_Schriftart.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Schriftart.UseVisualStyleBackColor = False
        '
        'btn_Tastenfarbe
        '
        Me.btn_Tastenfarbe.BackColor = System.Drawing.Color.White
        Me.btn_Tastenfarbe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Tastenfarbe.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_Tastenfarbe.Image = Global.QuavoTra.My.Resources.Resources.Button_neuefunktionen
        Me.btn_Tastenfarbe.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Tastenfarbe.Location = New System.Drawing.Point(3, 178)
        Me.btn_Tastenfarbe.Name = "btn_Tastenfarbe"
        Me.btn_Tastenfarbe.Size = New System.Drawing.Size(174, 35)
        Me.btn_Tastenfarbe.TabIndex = 79
        Me.btn_Tastenfarbe.Text = " Tastenfarbe ändern"
        Me.btn_Tastenfarbe.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_Tastenfarbe.UseVisualStyleBackColor = False
        '
        'Panel_Touchtasten
        '
        Me.Panel_Touchtasten.BackColor = System.Drawing.Color.White
        Me.Panel_Touchtasten.ContextMenuStrip = Me.ContextMenuStrip_CopyPaste
        Me.Panel_Touchtasten.Location = New System.Drawing.Point(12, 288)
        Me.Panel_Touchtasten.Name = "Panel_Touchtasten"
        Me.Panel_Touchtasten.Size = New System.Drawing.Size(788, 387)
        Me.Panel_Touchtasten.TabIndex = 71
        '
        'ContextMenuStrip_CopyPaste
        '
        Me.ContextMenuStrip_CopyPaste.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ContextMenuStrip_CopyPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DieTasteZuerstMitLinksklickAktivierenToolStripMenuItem, Me.ToolStripSeparator1, Me.TasteKopierenToolStripMenuItem, Me.TasteEinfügenToolStripMenuItem, Me.TasteLöschenToolStripMenuItem, Me.TasteAusschneidenToolStripMenuItem})
        Me.ContextMenuStrip_CopyPaste.Name = "ContextMenuStrip_CopyPaste"
        Me.ContextMenuStrip_CopyPaste.Size = New System.Drawing.Size(329, 152)
        '
        'TasteKopierenToolStripMenuItem
        '
        Me.TasteKopierenToolStripMenuItem.Enabled = False
        Me.TasteKopierenToolStripMenuItem.Name = "TasteKopierenToolStripMenuItem"
        Me.TasteKopierenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.TasteKopierenToolStripMenuItem.Size = New System.Drawing.Size(328, 24)
        Me.TasteKopierenToolStripMenuItem.Text = "Taste kopieren"
        '
        'TasteEinfügenToolStripMenuItem
        '
        Me.TasteEinfügenToolStripMenuItem.Enabled = False
        Me.TasteEinfügenToolStripMenuItem.Name = "TasteEinfügenToolStripMenuItem"
        Me.TasteEinfügenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.TasteEinfügenToolStripMenuItem.Size = New System.Drawing.Size(328, 24)
        Me.TasteEinfügenToolStripMenuItem.Text = "Taste einfügen"
        '
        'TasteLöschenToolStripMenuItem
        '
        Me.TasteLöschenToolStripMenuItem.Enabled = False
        Me.TasteLöschenToolStripMenuItem.Name = "TasteLöschenToolStripMenuItem"
        Me.TasteLöschenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.TasteLöschenToolStripMenuItem.Size = New System.Drawing.Size(328, 24)
        Me.TasteLöschenToolStripMenuItem.Text = "Taste löschen"
        '
        'lbl_ebenenid
        '
        Me.lbl_ebenenid.AutoSize = True
        Me.lbl_ebenenid.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_ebenenid.Location = New System.Drawing.Point(12, 214)
        Me.lbl_ebenenid.Name = "lbl_ebenenid"
        Me.lbl_ebenenid.Size = New System.Drawing.Size(17, 19)
        Me.lbl_ebenenid.TabIndex = 71
        Me.lbl_ebenenid.Text = "3"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New System.Drawing.Point(430, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 19)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "Buttonzahl Y:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(430, 190)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 19)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "Buttonzahl X:"
        '
        'ComboBox_hoehe
        '
        Me.ComboBox_hoehe.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_hoehe.FormattingEnabled = True
        Me.ComboBox_hoehe.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.ComboBox_hoehe.Location = New System.Drawing.Point(535, 213)
        Me.ComboBox_hoehe.Name = "ComboBox_hoehe"
        Me.ComboBox_hoehe.Size = New System.Drawing.Size(42, 27)
        Me.ComboBox_hoehe.TabIndex = 75
        Me.ComboBox_hoehe.Text = "2"
        '
        'ComboBox_breite
        '
        Me.ComboBox_breite.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_breite.FormattingEnabled = True
        Me.ComboBox_breite.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.ComboBox_breite.Location = New System.Drawing.Point(535, 187)
        Me.ComboBox_breite.Name = "ComboBox_breite"
        Me.ComboBox_breite.Size = New System.Drawing.Size(42, 27)
        Me.ComboBox_breite.TabIndex = 74
        Me.ComboBox_breite.Text = "5"
        '
        'Panel_Farben
        '
        Me.Panel_Farben.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Farben.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Farben.Controls.Add(Me.Farbpanel9)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel7)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel8)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel4)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel6)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel5)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel3)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel2)
        Me.Panel_Farben.Controls.Add(Me.Farbpanel1)
        Me.Panel_Farben.Controls.Add(Me.btn_Tastenfarbe)
        Me.Panel_Farben.Location = New System.Drawing.Point(811, 288)
        Me.Panel_Farben.Name = "Panel_Farben"
        Me.Panel_Farben.Size = New System.Drawing.Size(182, 219)
        Me.Panel_Farben.TabIndex = 86
        '
        'Farbpanel9
        '
        Me.Farbpanel9.BackColor = System.Drawing.Color.GreenYellow
        Me.Farbpanel9.Location = New System.Drawing.Point(123, 58)
        Me.Farbpanel9.Name = "Farbpanel9"
        Me.Farbpanel9.Size = New System.Drawing.Size(53, 52)
        Me.Farbpanel9.TabIndex = 82
        '
        'Farbpanel7
        '
        Me.Farbpanel7.BackColor = System.Drawing.Color.OrangeRed
        Me.Farbpanel7.Location = New System.Drawing.Point(3, 114)
        Me.Farbpanel7.Name = "Farbpanel7"
        Me.Farbpanel7.Size = New System.Drawing.Size(57, 52)
        Me.Farbpanel7.TabIndex = 80
        '
        'Farbpanel8
        '
        Me.Farbpanel8.BackColor = System.Drawing.Color.White
        Me.Farbpanel8.Location = New System.Drawing.Point(64, 114)
        Me.Farbpanel8.Name = "Farbpanel8"
        Me.Farbpanel8.Size = New System.Drawing.Size(55, 52)
        Me.Farbpanel8.TabIndex = 81
        '
        'Farbpanel4
        '
        Me.Farbpanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Farbpanel4.Location = New System.Drawing.Point(3, 58)
        Me.Farbpanel4.Name = "Farbpanel4"
        Me.Farbpanel4.Size = New System.Drawing.Size(57, 52)
        Me.Farbpanel4.TabIndex = 3
        '
        'Farbpanel6
        '
        Me.Farbpanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Farbpanel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Farbpanel6.Controls.Add(Me.PictureBox_ArtNrDuplizieren)
        Me.Farbpanel6.Location = New System.Drawing.Point(123, 114)
        Me.Farbpanel6.Name = "Farbpanel6"
        Me.Farbpanel6.Size = New System.Drawing.Size(53, 52)
        Me.Farbpanel6.TabIndex = 5
        '
        'PictureBox_ArtNrDuplizieren
        '
        Me.PictureBox_ArtNrDuplizieren.Image = Global.QuavoTra.My.Resources.Resources.Button_neuefunktionen
        Me.PictureBox_ArtNrDuplizieren.Location = New System.Drawing.Point(36, 1)
        Me.PictureBox_ArtNrDuplizieren.Name = "PictureBox_ArtNrDuplizieren"
        Me.PictureBox_ArtNrDuplizieren.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_ArtNrDuplizieren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_ArtNrDuplizieren.TabIndex = 186
        Me.PictureBox_ArtNrDuplizieren.TabStop = False
        '
        'Farbpanel5
        '
        Me.Farbpanel5.BackColor = System.Drawing.Color.White
        Me.Farbpanel5.Location = New System.Drawing.Point(64, 58)
        Me.Farbpanel5.Name = "Farbpanel5"
        Me.Farbpanel5.Size = New System.Drawing.Size(55, 52)
        Me.Farbpanel5.TabIndex = 4
        '
        'Farbpanel3
        '
        Me.Farbpanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Farbpanel3.Location = New System.Drawing.Point(123, 3)
        Me.Farbpanel3.Name = "Farbpanel3"
        Me.Farbpanel3.Size = New System.Drawing.Size(53, 52)
        Me.Farbpanel3.TabIndex = 2
        '
        'Farbpanel2
        '
        Me.Farbpanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Farbpanel2.Location = New System.Drawing.Point(64, 3)
        Me.Farbpanel2.Name = "Farbpanel2"
        Me.Farbpanel2.Size = New System.Drawing.Size(55, 52)
        Me.Farbpanel2.TabIndex = 1
        '
        'Farbpanel1
        '
        Me.Farbpanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Farbpanel1.Location = New System.Drawing.Point(3, 3)
        Me.Farbpanel1.Name = "Farbpanel1"
        Me.Farbpanel1.Size = New System.Drawing.Size(57, 52)
        Me.Farbpanel1.TabIndex = 0
        '
        'btn_ResetSchriftarten
        '
        Me.btn_ResetSchriftarten.BackColor = System.Drawing.Color.White
        Me.btn_ResetSchriftarten.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ResetSchriftarten.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_ResetSchriftarten.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.btn_ResetSchriftarten.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ResetSchriftarten.Location = New System.Drawing.Point(470, 682)
        Me.btn_ResetSchriftarten.Name = "btn_ResetSchriftarten"
        Me.btn_ResetSchriftarten.Size = New System.Drawing.Size(96, 35)
        Me.btn_ResetSchriftarten.TabIndex = 87
        Me.btn_ResetSchriftarten.Text = " Reset"
        Me.btn_ResetSchriftarten.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_ResetSchriftarten.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Grafikdateien (*.bmp, *.jpg, *.gif, *.ico, *.png)|*.bmp;*.jpg;*.gif;*.ico;*.png"
        '
        'btn_AlleTastenLoeschen
        '
        Me.btn_AlleTastenLoeschen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_AlleTastenLoeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_AlleTastenLoeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_AlleTastenLoeschen.ForeColor = System.Drawing.Color.White
        Me.btn_AlleTastenLoeschen.Image = Global.QuavoTra.My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_AlleTastenLoeschen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_AlleTastenLoeschen.Location = New System.Drawing.Point(239, 205)
        Me.btn_AlleTastenLoeschen.Name = "btn_AlleTastenLoeschen"
        Me.btn_AlleTastenLoeschen.Size = New System.Drawing.Size(173, 37)
        Me.btn_AlleTastenLoeschen.TabIndex = 72
        Me.btn_AlleTastenLoeschen.Text = " alle Tasten löschen"
        Me.btn_AlleTastenLoeschen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_AlleTastenLoeschen.UseVisualStyleBackColor = False
        '
        'PictureBox_Preview
        '
        Me.PictureBox_Preview.Location = New System.Drawing.Point(811, 595)
        Me.PictureBox_Preview.Name = "PictureBox_Preview"
        Me.PictureBox_Preview.Size = New System.Drawing.Size(182, 81)
        Me.PictureBox_Preview.TabIndex = 89
        Me.PictureBox_Preview.TabStop = False
        '
        'Panel_TempFarbPanel
        '
        Me.Panel_TempFarbPanel.Location = New System.Drawing.Point(674, 132)
        Me.Panel_TempFarbPanel.Name = "Panel_TempFarbPanel"
        Me.Panel_TempFarbPanel.Size = New System.Drawing.Size(12, 40)
        Me.Panel_TempFarbPanel.TabIndex = 90
        Me.Panel_TempFarbPanel.Visible = False
        '
        'btn_automatischbefuellen
        '
        Me.btn_automatischbefuellen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_automatischbefuellen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_automatischbefuellen.Image = Global.QuavoTra.My.Resources.Resources.aktualisieren
        Me.btn_automatischbefuellen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_automatischbefuellen.Location = New System.Drawing.Point(572, 682)
        Me.btn_automatischbefuellen.Name = "btn_automatischbefuellen"
        Me.btn_automatischbefuellen.Size = New System.Drawing.Size(228, 35)
        Me.btn_automatischbefuellen.TabIndex = 73
        Me.btn_automatischbefuellen.Text = " Tasten automatisch befüllen"
        Me.btn_automatischbefuellen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_automatischbefuellen.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(11, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(311, 28)
        Me.Label8.TabIndex = 184
        Me.Label8.Text = "Ebenen (Speisekartenseiten)"
        '
        'Label_TasteBearbeiten
        '
        Me.Label_TasteBearbeiten.AutoSize = True
        Me.Label_TasteBearbeiten.BackColor = System.Drawing.Color.Transparent
        Me.Label_TasteBearbeiten.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_TasteBearbeiten.Location = New System.Drawing.Point(595, 6)
        Me.Label_TasteBearbeiten.Name = "Label_TasteBearbeiten"
        Me.Label_TasteBearbeiten.Size = New System.Drawing.Size(295, 28)
        Me.Label_TasteBearbeiten.TabIndex = 186
        Me.Label_TasteBearbeiten.Text = "Taste Funktion und Artikel"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(422, 41)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 201)
        Me.Panel3.TabIndex = 187
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(588, 41)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 201)
        Me.Panel4.TabIndex = 188
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(429, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(128, 28)
        Me.Label17.TabIndex = 185
        Me.Label17.Text = "Zielbereich"
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(422, 41)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1, 201)
        Me.Panel8.TabIndex = 187
        '
        'Label_EbeneInBearbeitung
        '
        Me.Label_EbeneInBearbeitung.AutoSize = True
        Me.Label_EbeneInBearbeitung.BackColor = System.Drawing.Color.Transparent
        Me.Label_EbeneInBearbeitung.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EbeneInBearbeitung.Location = New System.Drawing.Point(11, 255)
        Me.Label_EbeneInBearbeitung.Name = "Label_EbeneInBearbeitung"
        Me.Label_EbeneInBearbeitung.Size = New System.Drawing.Size(499, 28)
        Me.Label_EbeneInBearbeitung.TabIndex = 190
        Me.Label_EbeneInBearbeitung.Text = "Tasten der Ebene xx (Zielbereich x) bearbeiten"
        '
        'lbl_Bereich
        '
        Me.lbl_Bereich.AutoSize = True
        Me.lbl_Bereich.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_Bereich.Location = New System.Drawing.Point(430, 163)
        Me.lbl_Bereich.Name = "lbl_Bereich"
        Me.lbl_Bereich.Size = New System.Drawing.Size(149, 19)
        Me.lbl_Bereich.TabIndex = 73
        Me.lbl_Bereich.Text = "Tastengröße Bereich 0:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(810, 255)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(172, 28)
        Me.Label9.TabIndex = 191
        Me.Label9.Text = "Taste gestalten"
        '
        'Panel_BildEinfuegen
        '
        Me.Panel_BildEinfuegen.BackColor = System.Drawing.Color.White
        Me.Panel_BildEinfuegen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_BildEinfuegen.Controls.Add(Me.Label_BildAbmessungen)
        Me.Panel_BildEinfuegen.Controls.Add(Me.pic_bonitflexX)
        Me.Panel_BildEinfuegen.Controls.Add(Me.Button_BildVerwerfen)
        Me.Panel_BildEinfuegen.Controls.Add(Me.Button_NeuesBildvonDatei)
        Me.Panel_BildEinfuegen.Controls.Add(Me.Button_StandardArtikelbild)
        Me.Panel_BildEinfuegen.Controls.Add(Me.Button_BildUebernehmen)
        Me.Panel_BildEinfuegen.Controls.Add(Me.PictureBox_Touchtaste)
        Me.Panel_BildEinfuegen.Controls.Add(Me.Label12)
        Me.Panel_BildEinfuegen.Controls.Add(Me.Label11)
        Me.Panel_BildEinfuegen.Controls.Add(Me.PictureBox_Original)
        Me.Panel_BildEinfuegen.Controls.Add(Me.Label10)
        Me.Panel_BildEinfuegen.Location = New System.Drawing.Point(1039, 40)
        Me.Panel_BildEinfuegen.Name = "Panel_BildEinfuegen"
        Me.Panel_BildEinfuegen.Size = New System.Drawing.Size(624, 443)
        Me.Panel_BildEinfuegen.TabIndex = 192
        '
        'Label_BildAbmessungen
        '
        Me.Label_BildAbmessungen.AutoSize = True
        Me.Label_BildAbmessungen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_BildAbmessungen.Location = New System.Drawing.Point(361, 306)
        Me.Label_BildAbmessungen.Name = "Label_BildAbmessungen"
        Me.Label_BildAbmessungen.Size = New System.Drawing.Size(119, 57)
        Me.Label_BildAbmessungen.TabIndex = 202
        Me.Label_BildAbmessungen.Text = "Bildabmessungen:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Original:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Taste:"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = Global.QuavoTra.My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(365, 17)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 201
        Me.pic_bonitflexX.TabStop = False
        '
        'Button_BildVerwerfen
        '
        Me.Button_BildVerwerfen.BackColor = System.Drawing.Color.OrangeRed
        Me.Button_BildVerwerfen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_BildVerwerfen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_BildVerwerfen.ForeColor = System.Drawing.Color.White
        Me.Button_BildVerwerfen.Image = Global.QuavoTra.My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.Button_BildVerwerfen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_BildVerwerfen.Location = New System.Drawing.Point(19, 386)
        Me.Button_BildVerwerfen.Name = "Button_BildVerwerfen"
        Me.Button_BildVerwerfen.Size = New System.Drawing.Size(231, 37)
        Me.Button_BildVerwerfen.TabIndex = 200
        Me.Button_BildVerwerfen.Text = " kein Bild verwenden"
        Me.Button_BildVerwerfen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_BildVerwerfen.UseVisualStyleBackColor = False
        '
        'Button_NeuesBildvonDatei
        '
        Me.Button_NeuesBildvonDatei.BackColor = System.Drawing.Color.White
        Me.Button_NeuesBildvonDatei.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_NeuesBildvonDatei.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_NeuesBildvonDatei.Image = Global.QuavoTra.My.Resources.Resources.lupegross
        Me.Button_NeuesBildvonDatei.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_NeuesBildvonDatei.Location = New System.Drawing.Point(19, 99)
        Me.Button_NeuesBildvonDatei.Name = "Button_NeuesBildvonDatei"
        Me.Button_NeuesBildvonDatei.Size = New System.Drawing.Size(326, 35)
        Me.Button_NeuesBildvonDatei.TabIndex = 199
        Me.Button_NeuesBildvonDatei.Text = " Neues Bild von Datei laden ..."
        Me.Button_NeuesBildvonDatei.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_NeuesBildvonDatei.UseVisualStyleBackColor = False
        '
        'Button_StandardArtikelbild
        '
        Me.Button_StandardArtikelbild.BackColor = System.Drawing.Color.White
        Me.Button_StandardArtikelbild.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_StandardArtikelbild.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_StandardArtikelbild.Image = Global.QuavoTra.My.Resources.Resources.Button_neuefunktionen
        Me.Button_StandardArtikelbild.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_StandardArtikelbild.Location = New System.Drawing.Point(19, 58)
        Me.Button_StandardArtikelbild.Name = "Button_StandardArtikelbild"
        Me.Button_StandardArtikelbild.Size = New System.Drawing.Size(326, 35)
        Me.Button_StandardArtikelbild.TabIndex = 198
        Me.Button_StandardArtikelbild.Text = " Standard Bild vom Artikel verwenden"
        Me.Button_StandardArtikelbild.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_StandardArtikelbild.UseVisualStyleBackColor = False
        '
        'Button_BildUebernehmen
        '
        Me.Button_BildUebernehmen.BackColor = System.Drawing.Color.GreenYellow
        Me.Button_BildUebernehmen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_BildUebernehmen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_BildUebernehmen.Image = Global.QuavoTra.My.Resources.Resources.foto
        Me.Button_BildUebernehmen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_BildUebernehmen.Location = New System.Drawing.Point(256, 386)
        Me.Button_BildUebernehmen.Name = "Button_BildUebernehmen"
        Me.Button_BildUebernehmen.Size = New System.Drawing.Size(347, 37)
        Me.Button_BildUebernehmen.TabIndex = 197
        Me.Button_BildUebernehmen.Text = " Bild auf Taste übernehmen"
        Me.Button_BildUebernehmen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_BildUebernehmen.UseVisualStyleBackColor = False
        '
        'PictureBox_Touchtaste
        '
        Me.PictureBox_Touchtaste.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox_Touchtaste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Touchtaste.Location = New System.Drawing.Point(365, 170)
        Me.PictureBox_Touchtaste.Name = "PictureBox_Touchtaste"
        Me.PictureBox_Touchtaste.Size = New System.Drawing.Size(238, 117)
        Me.PictureBox_Touchtaste.TabIndex = 196
        Me.PictureBox_Touchtaste.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label12.Location = New System.Drawing.Point(361, 148)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(172, 19)
        Me.Label12.TabIndex = 195
        Me.Label12.Text = "Voransicht für Touchtaste:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label11.Location = New System.Drawing.Point(15, 148)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 19)
        Me.Label11.TabIndex = 194
        Me.Label11.Text = "Originalbild:"
        '
        'PictureBox_Original
        '
        Me.PictureBox_Original.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Original.Location = New System.Drawing.Point(19, 170)
        Me.PictureBox_Original.Name = "PictureBox_Original"
        Me.PictureBox_Original.Size = New System.Drawing.Size(326, 204)
        Me.PictureBox_Original.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Original.TabIndex = 193
        Me.PictureBox_Original.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(14, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(241, 28)
        Me.Label10.TabIndex = 191
        Me.Label10.Text = "Bild in Taste einfügen"
        '
        'Panel_weiss
        '
        Me.Panel_weiss.BackColor = System.Drawing.Color.White
        Me.Panel_weiss.Location = New System.Drawing.Point(1156, 529)
        Me.Panel_weiss.Name = "Panel_weiss"
        Me.Panel_weiss.Size = New System.Drawing.Size(319, 45)
        Me.Panel_weiss.TabIndex = 193
        '
        'TasteAusschneidenToolStripMenuItem
        '
        Me.TasteAusschneidenToolStripMenuItem.Enabled = False
        Me.TasteAusschneidenToolStripMenuItem.Name = "TasteAusschneidenToolStripMenuItem"
        Me.TasteAusschneidenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.TasteAusschneidenToolStripMenuItem.Size = New System.Drawing.Size(328, 24)
        Me.TasteAusschneidenToolStripMenuItem.Text = "Taste ausschneiden"
        '
        'DieTasteZuerstMitLinksklickAktivierenToolStripMenuItem
        '
        Me.DieTasteZuerstMitLinksklickAktivierenToolStripMenuItem.Name = "DieTasteZuerstMitLinksklickAktivierenToolStripMenuItem"
        Me.DieTasteZuerstMitLinksklickAktivierenToolStripMenuItem.Size = New System.Drawing.Size(328, 24)
        Me.DieTasteZuerstMitLinksklickAktivierenToolStripMenuItem.Text = "Die Taste zuerst mit Linksklick aktivieren!"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(325, 6)
        '
        'frm_FlexXTasten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.ContextMenuStrip = Me.ContextMenuStrip_CopyPaste
        Me.Controls.Add(Me.Panel_weiss)
        Me.Controls.Add(Me.Panel_BildEinfuegen)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PictureBox_Preview)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ComboBox_Funktionsauswahl)
        Me.Controls.Add(Me.Label_EbeneInBearbeitung)
        Me.Controls.Add(Me.btn_vorschau)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.CheckBox_NurSonderberechtigung2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TextBox_Artikelnummer)
        Me.Controls.Add(Me.Panel0)
        Me.Controls.Add(Me.btn_ebeneloeschen)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btn_speichern)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btn_loeschen)
        Me.Controls.Add(Me.ComboBox_hoehe)
        Me.Controls.Add(Me.btn_AlleTastenLoeschen)
        Me.Controls.Add(Me.TextBox_menge)
        Me.Controls.Add(Me.lbl_Bereich)
        Me.Controls.Add(Me.lbl_menge)
        Me.Controls.Add(Me.btn_Standardschriftart)
        Me.Controls.Add(Me.ComboBox_Sprungebene)
        Me.Controls.Add(Me.ComboBox_breite)
        Me.Controls.Add(Me.ComboBox_Zielbereich)
        Me.Controls.Add(Me.lbl_ebenenid)
        Me.Controls.Add(Me.lbl_sprungebene)
        Me.Controls.Add(Me.TextBox_NameEbene)
        Me.Controls.Add(Me.listview_ebenen)
        Me.Controls.Add(Me.CheckBox_nurManager)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboBox_Tastenart)
        Me.Controls.Add(Me.CheckBox_sichtbar)
        Me.Controls.Add(Me.btn_automatischbefuellen)
        Me.Controls.Add(Me.CheckBox_aktiv)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ComboBox_ArtikelAuswahl)
        Me.Controls.Add(Me.Panel_TempFarbPanel)
        Me.Controls.Add(Me.lbl_beschriftung)
        Me.Controls.Add(Me.TextBox_Beschriftung)
        Me.Controls.Add(Me.btn_ResetSchriftarten)
        Me.Controls.Add(Me.lbl_artikel)
        Me.Controls.Add(Me.Panel_Touchtasten)
        Me.Controls.Add(Me.Panel_Farben)
        Me.Controls.Add(Me.btn_Schriftart)
        Me.Controls.Add(Me.btn_icon)
        Me.Controls.Add(Me.Label_TasteBearbeiten)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_FlexXTasten"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX Touchscreen Tasten konfigurieren"
        Me.Panel0.ResumeLayout(False)
        Me.Panel0.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuEbene.ResumeLayout(False)
        Me.ContextMenuStrip_CopyPaste.ResumeLayout(False)
        Me.Panel_Farben.ResumeLayout(False)
        Me.Farbpanel6.ResumeLayout(False)
        Me.Farbpanel6.PerformLayout()
        CType(Me.PictureBox_ArtNrDuplizieren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Preview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_BildEinfuegen.ResumeLayout(False)
        Me.Panel_BildEinfuegen.PerformLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Touchtaste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Original, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
