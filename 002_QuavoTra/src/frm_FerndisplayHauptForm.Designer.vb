Partial Class frm_FerndisplayHauptForm
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FerndisplayHauptForm))
        Me.Panel_Bonansicht = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KonfigurationAufrufenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivansichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListenansichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BonansichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Mengenliste = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListView_Mengenliste = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelBon12 = New System.Windows.Forms.Panel()
        Me.ListView12 = New System.Windows.Forms.ListView()
        Me.PanelUnten12 = New System.Windows.Forms.Panel()
        Me.btn_Details12 = New System.Windows.Forms.Button()
        Me.btn_loeschen12 = New System.Windows.Forms.Button()
        Me.lbl_Minuten12 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten12 = New System.Windows.Forms.Label()
        Me.PanelOben12 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer12 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben12 = New System.Windows.Forms.Label()
        Me.PanelBon11 = New System.Windows.Forms.Panel()
        Me.ListView11 = New System.Windows.Forms.ListView()
        Me.PanelUnten11 = New System.Windows.Forms.Panel()
        Me.btn_Details11 = New System.Windows.Forms.Button()
        Me.btn_loeschen11 = New System.Windows.Forms.Button()
        Me.lbl_Minuten11 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten11 = New System.Windows.Forms.Label()
        Me.PanelOben11 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer11 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben11 = New System.Windows.Forms.Label()
        Me.PanelBon10 = New System.Windows.Forms.Panel()
        Me.ListView10 = New System.Windows.Forms.ListView()
        Me.PanelUnten10 = New System.Windows.Forms.Panel()
        Me.btn_Details10 = New System.Windows.Forms.Button()
        Me.btn_loeschen10 = New System.Windows.Forms.Button()
        Me.lbl_Minuten10 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten10 = New System.Windows.Forms.Label()
        Me.PanelOben10 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer10 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben10 = New System.Windows.Forms.Label()
        Me.PanelBon9 = New System.Windows.Forms.Panel()
        Me.ListView9 = New System.Windows.Forms.ListView()
        Me.PanelUnten9 = New System.Windows.Forms.Panel()
        Me.btn_Details9 = New System.Windows.Forms.Button()
        Me.btn_loeschen9 = New System.Windows.Forms.Button()
        Me.lbl_Minuten9 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten9 = New System.Windows.Forms.Label()
        Me.PanelOben9 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer9 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben9 = New System.Windows.Forms.Label()
        Me.PanelBon8 = New System.Windows.Forms.Panel()
        Me.ListView8 = New System.Windows.Forms.ListView()
        Me.PanelUnten8 = New System.Windows.Forms.Panel()
        Me.btn_Details8 = New System.Windows.Forms.Button()
        Me.btn_loeschen8 = New System.Windows.Forms.Button()
        Me.lbl_Minuten8 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten8 = New System.Windows.Forms.Label()
        Me.PanelOben8 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer8 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben8 = New System.Windows.Forms.Label()
        Me.PanelBon7 = New System.Windows.Forms.Panel()
        Me.ListView7 = New System.Windows.Forms.ListView()
        Me.PanelUnten7 = New System.Windows.Forms.Panel()
        Me.btn_Details7 = New System.Windows.Forms.Button()
        Me.btn_loeschen7 = New System.Windows.Forms.Button()
        Me.lbl_Minuten7 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten7 = New System.Windows.Forms.Label()
        Me.PanelOben7 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer7 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben7 = New System.Windows.Forms.Label()
        Me.PanelBon6 = New System.Windows.Forms.Panel()
        Me.ListView6 = New System.Windows.Forms.ListView()
        Me.PanelUnten6 = New System.Windows.Forms.Panel()
        Me.btn_Details6 = New System.Windows.Forms.Button()
        Me.btn_loeschen6 = New System.Windows.Forms.Button()
        Me.lbl_Minuten6 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten6 = New System.Windows.Forms.Label()
        Me.PanelOben6 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer6 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben6 = New System.Windows.Forms.Label()
        Me.PanelBon5 = New System.Windows.Forms.Panel()
        Me.ListView5 = New System.Windows.Forms.ListView()
        Me.PanelUnten5 = New System.Windows.Forms.Panel()
        Me.btn_Details5 = New System.Windows.Forms.Button()
        Me.btn_loeschen5 = New System.Windows.Forms.Button()
        Me.lbl_Minuten5 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten5 = New System.Windows.Forms.Label()
        Me.PanelOben5 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer5 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben5 = New System.Windows.Forms.Label()
        Me.PanelBon4 = New System.Windows.Forms.Panel()
        Me.ListView4 = New System.Windows.Forms.ListView()
        Me.PanelUnten4 = New System.Windows.Forms.Panel()
        Me.btn_Details4 = New System.Windows.Forms.Button()
        Me.btn_loeschen4 = New System.Windows.Forms.Button()
        Me.lbl_Minuten4 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten4 = New System.Windows.Forms.Label()
        Me.PanelOben4 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer4 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben4 = New System.Windows.Forms.Label()
        Me.PanelBon3 = New System.Windows.Forms.Panel()
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.PanelUnten3 = New System.Windows.Forms.Panel()
        Me.btn_Details3 = New System.Windows.Forms.Button()
        Me.btn_loeschen3 = New System.Windows.Forms.Button()
        Me.lbl_Minuten3 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten3 = New System.Windows.Forms.Label()
        Me.PanelOben3 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer3 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben3 = New System.Windows.Forms.Label()
        Me.PanelBon2 = New System.Windows.Forms.Panel()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.PanelUnten2 = New System.Windows.Forms.Panel()
        Me.btn_Details2 = New System.Windows.Forms.Button()
        Me.btn_loeschen2 = New System.Windows.Forms.Button()
        Me.lbl_Minuten2 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten2 = New System.Windows.Forms.Label()
        Me.PanelOben2 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer2 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben2 = New System.Windows.Forms.Label()
        Me.PanelBon1 = New System.Windows.Forms.Panel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.PanelUnten1 = New System.Windows.Forms.Panel()
        Me.btn_Details1 = New System.Windows.Forms.Button()
        Me.btn_loeschen1 = New System.Windows.Forms.Button()
        Me.lbl_Minuten1 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsunten1 = New System.Windows.Forms.Label()
        Me.PanelOben1 = New System.Windows.Forms.Panel()
        Me.lbl_Tischnummer1 = New System.Windows.Forms.Label()
        Me.lbl_Inforechtsoben1 = New System.Windows.Forms.Label()
        Me.Panel_Listenansicht = New System.Windows.Forms.Panel()
        Me.ListView_Listenansicht = New System.Windows.Forms.ListView()
        Me.Panel_weiss = New System.Windows.Forms.Panel()
        Me.Label_AnzahlBons = New System.Windows.Forms.Label()
        Me.btn_artikelansicht = New System.Windows.Forms.Button()
        Me.Label_Uhrzeit = New System.Windows.Forms.Label()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.btn_links = New System.Windows.Forms.Button()
        Me.btn_rechts = New System.Windows.Forms.Button()
        Me.btn_Rueckgaengig = New System.Windows.Forms.Button()
        Me.btn_loeschen = New System.Windows.Forms.Button()
        Me.btn_beenden = New System.Windows.Forms.Button()
        Me.lbl_seite = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox_Communication = New System.Windows.Forms.PictureBox()
        Me.Panel_Bonansicht.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel_Mengenliste.SuspendLayout()
        Me.PanelBon12.SuspendLayout()
        Me.PanelUnten12.SuspendLayout()
        Me.PanelOben12.SuspendLayout()
        Me.PanelBon11.SuspendLayout()
        Me.PanelUnten11.SuspendLayout()
        Me.PanelOben11.SuspendLayout()
        Me.PanelBon10.SuspendLayout()
        Me.PanelUnten10.SuspendLayout()
        Me.PanelOben10.SuspendLayout()
        Me.PanelBon9.SuspendLayout()
        Me.PanelUnten9.SuspendLayout()
        Me.PanelOben9.SuspendLayout()
        Me.PanelBon8.SuspendLayout()
        Me.PanelUnten8.SuspendLayout()
        Me.PanelOben8.SuspendLayout()
        Me.PanelBon7.SuspendLayout()
        Me.PanelUnten7.SuspendLayout()
        Me.PanelOben7.SuspendLayout()
        Me.PanelBon6.SuspendLayout()
        Me.PanelUnten6.SuspendLayout()
        Me.PanelOben6.SuspendLayout()
        Me.PanelBon5.SuspendLayout()
        Me.PanelUnten5.SuspendLayout()
        Me.PanelOben5.SuspendLayout()
        Me.PanelBon4.SuspendLayout()
        Me.PanelUnten4.SuspendLayout()
        Me.PanelOben4.SuspendLayout()
        Me.PanelBon3.SuspendLayout()
        Me.PanelUnten3.SuspendLayout()
        Me.PanelOben3.SuspendLayout()
        Me.PanelBon2.SuspendLayout()
        Me.PanelUnten2.SuspendLayout()
        Me.PanelOben2.SuspendLayout()
        Me.PanelBon1.SuspendLayout()
        Me.PanelUnten1.SuspendLayout()
        Me.PanelOben1.SuspendLayout()
        Me.Panel_Listenansicht.SuspendLayout()
        Me.Panel_weiss.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Communication, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Bonansicht
        '
        Me.Panel_Bonansicht.BackColor = System.Drawing.Color.White
        Me.Panel_Bonansicht.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Panel_Bonansicht.Controls.Add(Me.Panel_Mengenliste)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon12)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon11)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon10)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon9)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon8)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon7)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon6)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon5)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon4)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon3)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon2)
        Me.Panel_Bonansicht.Controls.Add(Me.PanelBon1)
        Me.Panel_Bonansicht.Location = New System.Drawing.Point(1, 80)
        Me.Panel_Bonansicht.Name = "Panel_Bonansicht"
        Me.Panel_Bonansicht.Size = New System.Drawing.Size(1750, 725)
        Me.Panel_Bonansicht.TabIndex = 3
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KonfigurationAufrufenToolStripMenuItem, Me.ArchivansichtToolStripMenuItem, Me.ToolStripSeparator1, Me.ListenansichtToolStripMenuItem, Me.BonansichtToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(196, 98)
        '
        'KonfigurationAufrufenToolStripMenuItem
        '
        Me.KonfigurationAufrufenToolStripMenuItem.Name = "KonfigurationAufrufenToolStripMenuItem"
        Me.KonfigurationAufrufenToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.KonfigurationAufrufenToolStripMenuItem.Text = "Konfiguration aufrufen"
        '
        'ArchivansichtToolStripMenuItem
        '
        Me.ArchivansichtToolStripMenuItem.Name = "ArchivansichtToolStripMenuItem"
        Me.ArchivansichtToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ArchivansichtToolStripMenuItem.Text = "Buchungsarchiv"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(192, 6)
        '
        'ListenansichtToolStripMenuItem
        '
        Me.ListenansichtToolStripMenuItem.Name = "ListenansichtToolStripMenuItem"
        Me.ListenansichtToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ListenansichtToolStripMenuItem.Text = "Listenansicht"
        '
        'BonansichtToolStripMenuItem
        '
        Me.BonansichtToolStripMenuItem.Name = "BonansichtToolStripMenuItem"
        Me.BonansichtToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.BonansichtToolStripMenuItem.Text = "Bonansicht"
        '
        'Panel_Mengenliste
        '
        Me.Panel_Mengenliste.BackColor = System.Drawing.Color.Black
        Me.Panel_Mengenliste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Mengenliste.Controls.Add(Me.Label2)
        Me.Panel_Mengenliste.Controls.Add(Me.ListView_Mengenliste)
        Me.Panel_Mengenliste.Controls.Add(Me.Label1)
        Me.Panel_Mengenliste.Location = New System.Drawing.Point(868, 52)
        Me.Panel_Mengenliste.Name = "Panel_Mengenliste"
        Me.Panel_Mengenliste.Size = New System.Drawing.Size(331, 279)
        Me.Panel_Mengenliste.TabIndex = 12
        Me.Panel_Mengenliste.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(194, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 17)
        Me.Label2.TabIndex = 98
        Me.Label2.Text = "ausblenden/reset: *"
        '
        'ListView_Mengenliste
        '
        Me.ListView_Mengenliste.BackColor = System.Drawing.Color.Yellow
        Me.ListView_Mengenliste.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_Mengenliste.FullRowSelect = True
        Me.ListView_Mengenliste.HideSelection = False
        Me.ListView_Mengenliste.Location = New System.Drawing.Point(27, 90)
        Me.ListView_Mengenliste.Name = "ListView_Mengenliste"
        Me.ListView_Mengenliste.Size = New System.Drawing.Size(207, 121)
        Me.ListView_Mengenliste.TabIndex = 97
        Me.ListView_Mengenliste.TabStop = False
        Me.ListView_Mengenliste.UseCompatibleStateImageBehavior = False
        Me.ListView_Mengenliste.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 28)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Artikelmengen"
        '
        'PanelBon12
        '
        Me.PanelBon12.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon12.Controls.Add(Me.ListView12)
        Me.PanelBon12.Controls.Add(Me.PanelUnten12)
        Me.PanelBon12.Controls.Add(Me.PanelOben12)
        Me.PanelBon12.Location = New System.Drawing.Point(1448, 362)
        Me.PanelBon12.Name = "PanelBon12"
        Me.PanelBon12.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon12.TabIndex = 11
        '
        'ListView12
        '
        Me.ListView12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView12.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView12.FullRowSelect = True
        Me.ListView12.HideSelection = False
        Me.ListView12.Location = New System.Drawing.Point(3, 35)
        Me.ListView12.Name = "ListView12"
        Me.ListView12.OwnerDraw = True
        Me.ListView12.Size = New System.Drawing.Size(274, 277)
        Me.ListView12.TabIndex = 98
        Me.ListView12.TabStop = False
        Me.ListView12.UseCompatibleStateImageBehavior = False
        Me.ListView12.View = System.Windows.Forms.View.Details
        '
        'PanelUnten12
        '
        Me.PanelUnten12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten12.BackColor = System.Drawing.Color.Black
        Me.PanelUnten12.Controls.Add(Me.btn_Details12)
        Me.PanelUnten12.Controls.Add(Me.btn_loeschen12)
        Me.PanelUnten12.Controls.Add(Me.lbl_Minuten12)
        Me.PanelUnten12.Controls.Add(Me.lbl_Inforechtsunten12)
        Me.PanelUnten12.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten12.Name = "PanelUnten12"
        Me.PanelUnten12.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten12.TabIndex = 1
        '
        'btn_Details12
        '
        Me.btn_Details12.BackColor = System.Drawing.Color.White
        Me.btn_Details12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details12.Image = CType(resources.GetObject("btn_Details12.Image"), System.Drawing.Image)
        Me.btn_Details12.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details12.Name = "btn_Details12"
        Me.btn_Details12.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details12.TabIndex = 6
        Me.btn_Details12.UseVisualStyleBackColor = False
        '
        'btn_loeschen12
        '
        Me.btn_loeschen12.BackColor = System.Drawing.Color.White
        Me.btn_loeschen12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen12.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen12.Image = CType(resources.GetObject("btn_loeschen12.Image"), System.Drawing.Image)
        Me.btn_loeschen12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen12.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen12.Name = "btn_loeschen12"
        Me.btn_loeschen12.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen12.TabIndex = 5
        Me.btn_loeschen12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen12.UseVisualStyleBackColor = False
        '
        'lbl_Minuten12
        '
        Me.lbl_Minuten12.AutoSize = True
        Me.lbl_Minuten12.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten12.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten12.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten12.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten12.Name = "lbl_Minuten12"
        Me.lbl_Minuten12.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten12.TabIndex = 1
        Me.lbl_Minuten12.Text = "00:00"
        '
        'lbl_Inforechtsunten12
        '
        Me.lbl_Inforechtsunten12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten12.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten12.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten12.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten12.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten12.Name = "lbl_Inforechtsunten12"
        Me.lbl_Inforechtsunten12.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten12.TabIndex = 2
        Me.lbl_Inforechtsunten12.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben12
        '
        Me.PanelOben12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben12.BackColor = System.Drawing.Color.Black
        Me.PanelOben12.Controls.Add(Me.lbl_Tischnummer12)
        Me.PanelOben12.Controls.Add(Me.lbl_Inforechtsoben12)
        Me.PanelOben12.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben12.Name = "PanelOben12"
        Me.PanelOben12.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben12.TabIndex = 0
        '
        'lbl_Tischnummer12
        '
        Me.lbl_Tischnummer12.AutoSize = True
        Me.lbl_Tischnummer12.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer12.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer12.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer12.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer12.Name = "lbl_Tischnummer12"
        Me.lbl_Tischnummer12.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer12.TabIndex = 1
        Me.lbl_Tischnummer12.Text = "T 0"
        '
        'lbl_Inforechtsoben12
        '
        Me.lbl_Inforechtsoben12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben12.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben12.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben12.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben12.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben12.Name = "lbl_Inforechtsoben12"
        Me.lbl_Inforechtsoben12.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben12.TabIndex = 2
        Me.lbl_Inforechtsoben12.Text = "Mitarbeitername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBon11
        '
        Me.PanelBon11.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon11.Controls.Add(Me.ListView11)
        Me.PanelBon11.Controls.Add(Me.PanelUnten11)
        Me.PanelBon11.Controls.Add(Me.PanelOben11)
        Me.PanelBon11.Location = New System.Drawing.Point(1160, 362)
        Me.PanelBon11.Name = "PanelBon11"
        Me.PanelBon11.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon11.TabIndex = 10
        '
        'ListView11
        '
        Me.ListView11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView11.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView11.FullRowSelect = True
        Me.ListView11.HideSelection = False
        Me.ListView11.Location = New System.Drawing.Point(3, 35)
        Me.ListView11.Name = "ListView11"
        Me.ListView11.OwnerDraw = True
        Me.ListView11.Size = New System.Drawing.Size(274, 278)
        Me.ListView11.TabIndex = 98
        Me.ListView11.TabStop = False
        Me.ListView11.UseCompatibleStateImageBehavior = False
        Me.ListView11.View = System.Windows.Forms.View.Details
        '
        'PanelUnten11
        '
        Me.PanelUnten11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten11.BackColor = System.Drawing.Color.Black
        Me.PanelUnten11.Controls.Add(Me.btn_Details11)
        Me.PanelUnten11.Controls.Add(Me.btn_loeschen11)
        Me.PanelUnten11.Controls.Add(Me.lbl_Minuten11)
        Me.PanelUnten11.Controls.Add(Me.lbl_Inforechtsunten11)
        Me.PanelUnten11.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten11.Name = "PanelUnten11"
        Me.PanelUnten11.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten11.TabIndex = 1
        '
        'btn_Details11
        '
        Me.btn_Details11.BackColor = System.Drawing.Color.White
        Me.btn_Details11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details11.Image = CType(resources.GetObject("btn_Details11.Image"), System.Drawing.Image)
        Me.btn_Details11.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details11.Name = "btn_Details11"
        Me.btn_Details11.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details11.TabIndex = 6
        Me.btn_Details11.UseVisualStyleBackColor = False
        '
        'btn_loeschen11
        '
        Me.btn_loeschen11.BackColor = System.Drawing.Color.White
        Me.btn_loeschen11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen11.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen11.Image = CType(resources.GetObject("btn_loeschen11.Image"), System.Drawing.Image)
        Me.btn_loeschen11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen11.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen11.Name = "btn_loeschen11"
        Me.btn_loeschen11.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen11.TabIndex = 5
        Me.btn_loeschen11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen11.UseVisualStyleBackColor = False
        '
        'lbl_Minuten11
        '
        Me.lbl_Minuten11.AutoSize = True
        Me.lbl_Minuten11.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten11.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten11.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten11.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten11.Name = "lbl_Minuten11"
        Me.lbl_Minuten11.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten11.TabIndex = 1
        Me.lbl_Minuten11.Text = "00:00"
        '
        'lbl_Inforechtsunten11
        '
        Me.lbl_Inforechtsunten11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten11.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten11.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten11.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten11.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten11.Name = "lbl_Inforechtsunten11"
        Me.lbl_Inforechtsunten11.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten11.TabIndex = 2
        Me.lbl_Inforechtsunten11.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben11
        '
        Me.PanelOben11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben11.BackColor = System.Drawing.Color.Black
        Me.PanelOben11.Controls.Add(Me.lbl_Tischnummer11)
        Me.PanelOben11.Controls.Add(Me.lbl_Inforechtsoben11)
        Me.PanelOben11.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben11.Name = "PanelOben11"
        Me.PanelOben11.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben11.TabIndex = 0
        '
        'lbl_Tischnummer11
        '
        Me.lbl_Tischnummer11.AutoSize = True
        Me.lbl_Tischnummer11.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer11.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer11.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer11.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer11.Name = "lbl_Tischnummer11"
        Me.lbl_Tischnummer11.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer11.TabIndex = 1
        Me.lbl_Tischnummer11.Text = "T 0"
        '
        'lbl_Inforechtsoben11
        '
        Me.lbl_Inforechtsoben11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben11.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben11.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben11.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben11.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben11.Name = "lbl_Inforechtsoben11"
        Me.lbl_Inforechtsoben11.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben11.TabIndex = 2
        Me.lbl_Inforechtsoben11.Text = "Mitarbeitername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBon10
        '
        Me.PanelBon10.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon10.Controls.Add(Me.ListView10)
        Me.PanelBon10.Controls.Add(Me.PanelUnten10)
        Me.PanelBon10.Controls.Add(Me.PanelOben10)
        Me.PanelBon10.Location = New System.Drawing.Point(872, 362)
        Me.PanelBon10.Name = "PanelBon10"
        Me.PanelBon10.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon10.TabIndex = 9
        '
        'ListView10
        '
        Me.ListView10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView10.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView10.FullRowSelect = True
        Me.ListView10.HideSelection = False
        Me.ListView10.Location = New System.Drawing.Point(3, 35)
        Me.ListView10.Name = "ListView10"
        Me.ListView10.OwnerDraw = True
        Me.ListView10.Size = New System.Drawing.Size(274, 278)
        Me.ListView10.TabIndex = 98
        Me.ListView10.TabStop = False
        Me.ListView10.UseCompatibleStateImageBehavior = False
        Me.ListView10.View = System.Windows.Forms.View.Details
        '
        'PanelUnten10
        '
        Me.PanelUnten10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten10.BackColor = System.Drawing.Color.Black
        Me.PanelUnten10.Controls.Add(Me.btn_Details10)
        Me.PanelUnten10.Controls.Add(Me.btn_loeschen10)
        Me.PanelUnten10.Controls.Add(Me.lbl_Minuten10)
        Me.PanelUnten10.Controls.Add(Me.lbl_Inforechtsunten10)
        Me.PanelUnten10.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten10.Name = "PanelUnten10"
        Me.PanelUnten10.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten10.TabIndex = 1
        '
        'btn_Details10
        '
        Me.btn_Details10.BackColor = System.Drawing.Color.White
        Me.btn_Details10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details10.Image = CType(resources.GetObject("btn_Details10.Image"), System.Drawing.Image)
        Me.btn_Details10.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details10.Name = "btn_Details10"
        Me.btn_Details10.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details10.TabIndex = 6
        Me.btn_Details10.UseVisualStyleBackColor = False
        '
        'btn_loeschen10
        '
        Me.btn_loeschen10.BackColor = System.Drawing.Color.White
        Me.btn_loeschen10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen10.Image = CType(resources.GetObject("btn_loeschen10.Image"), System.Drawing.Image)
        Me.btn_loeschen10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen10.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen10.Name = "btn_loeschen10"
        Me.btn_loeschen10.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen10.TabIndex = 5
        Me.btn_loeschen10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen10.UseVisualStyleBackColor = False
        '
        'lbl_Minuten10
        '
        Me.lbl_Minuten10.AutoSize = True
        Me.lbl_Minuten10.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten10.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten10.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten10.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten10.Name = "lbl_Minuten10"
        Me.lbl_Minuten10.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten10.TabIndex = 1
        Me.lbl_Minuten10.Text = "00:00"
        '
        'lbl_Inforechtsunten10
        '
        Me.lbl_Inforechtsunten10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten10.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten10.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten10.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten10.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten10.Name = "lbl_Inforechtsunten10"
        Me.lbl_Inforechtsunten10.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten10.TabIndex = 2
        Me.lbl_Inforechtsunten10.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben10
        '
        Me.PanelOben10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben10.BackColor = System.Drawing.Color.Black
        Me.PanelOben10.Controls.Add(Me.lbl_Tischnummer10)
        Me.PanelOben10.Controls.Add(Me.lbl_Inforechtsoben10)
        Me.PanelOben10.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben10.Name = "PanelOben10"
        Me.PanelOben10.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben10.TabIndex = 0
        '
        'lbl_Tischnummer10
        '
        Me.lbl_Tischnummer10.AutoSize = True
        Me.lbl_Tischnummer10.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer10.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer10.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer10.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer10.Name = "lbl_Tischnummer10"
        Me.lbl_Tischnummer10.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer10.TabIndex = 1
        Me.lbl_Tischnummer10.Text = "T 0"
        '
        'lbl_Inforechtsoben10
        '
        Me.lbl_Inforechtsoben10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben10.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben10.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben10.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben10.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben10.Name = "lbl_Inforechtsoben10"
        Me.lbl_Inforechtsoben10.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben10.TabIndex = 2
        Me.lbl_Inforechtsoben10.Text = "Bedienername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBon9
        '
        Me.PanelBon9.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon9.Controls.Add(Me.ListView9)
        Me.PanelBon9.Controls.Add(Me.PanelUnten9)
        Me.PanelBon9.Controls.Add(Me.PanelOben9)
        Me.PanelBon9.Location = New System.Drawing.Point(584, 362)
        Me.PanelBon9.Name = "PanelBon9"
        Me.PanelBon9.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon9.TabIndex = 8
        '
        'ListView9
        '
        Me.ListView9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView9.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView9.FullRowSelect = True
        Me.ListView9.HideSelection = False
        Me.ListView9.Location = New System.Drawing.Point(3, 35)
        Me.ListView9.Name = "ListView9"
        Me.ListView9.OwnerDraw = True
        Me.ListView9.Size = New System.Drawing.Size(274, 278)
        Me.ListView9.TabIndex = 98
        Me.ListView9.TabStop = False
        Me.ListView9.UseCompatibleStateImageBehavior = False
        Me.ListView9.View = System.Windows.Forms.View.Details
        '
        'PanelUnten9
        '
        Me.PanelUnten9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten9.BackColor = System.Drawing.Color.Black
        Me.PanelUnten9.Controls.Add(Me.btn_Details9)
        Me.PanelUnten9.Controls.Add(Me.btn_loeschen9)
        Me.PanelUnten9.Controls.Add(Me.lbl_Minuten9)
        Me.PanelUnten9.Controls.Add(Me.lbl_Inforechtsunten9)
        Me.PanelUnten9.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten9.Name = "PanelUnten9"
        Me.PanelUnten9.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten9.TabIndex = 1
        '
        'btn_Details9
        '
        Me.btn_Details9.BackColor = System.Drawing.Color.White
        Me.btn_Details9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details9.Image = CType(resources.GetObject("btn_Details9.Image"), System.Drawing.Image)
        Me.btn_Details9.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details9.Name = "btn_Details9"
        Me.btn_Details9.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details9.TabIndex = 6
        Me.btn_Details9.UseVisualStyleBackColor = False
        '
        'btn_loeschen9
        '
        Me.btn_loeschen9.BackColor = System.Drawing.Color.White
        Me.btn_loeschen9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen9.Image = CType(resources.GetObject("btn_loeschen9.Image"), System.Drawing.Image)
        Me.btn_loeschen9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen9.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen9.Name = "btn_loeschen9"
        Me.btn_loeschen9.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen9.TabIndex = 5
        Me.btn_loeschen9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen9.UseVisualStyleBackColor = False
        '
        'lbl_Minuten9
        '
        Me.lbl_Minuten9.AutoSize = True
        Me.lbl_Minuten9.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten9.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten9.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten9.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten9.Name = "lbl_Minuten9"
        Me.lbl_Minuten9.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten9.TabIndex = 1
        Me.lbl_Minuten9.Text = "00:00"
        '
        'lbl_Inforechtsunten9
        '
        Me.lbl_Inforechtsunten9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten9.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten9.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten9.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten9.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten9.Name = "lbl_Inforechtsunten9"
        Me.lbl_Inforechtsunten9.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten9.TabIndex = 2
        Me.lbl_Inforechtsunten9.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben9
        '
        Me.PanelOben9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben9.BackColor = System.Drawing.Color.Black
        Me.PanelOben9.Controls.Add(Me.lbl_Tischnummer9)
        Me.PanelOben9.Controls.Add(Me.lbl_Inforechtsoben9)
        Me.PanelOben9.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben9.Name = "PanelOben9"
        Me.PanelOben9.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben9.TabIndex = 0
        '
        'lbl_Tischnummer9
        '
        Me.lbl_Tischnummer9.AutoSize = True
        Me.lbl_Tischnummer9.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer9.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer9.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer9.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer9.Name = "lbl_Tischnummer9"
        Me.lbl_Tischnummer9.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer9.TabIndex = 1
        Me.lbl_Tischnummer9.Text = "T 0"
        '
        'lbl_Inforechtsoben9
        '
        Me.lbl_Inforechtsoben9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben9.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben9.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben9.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben9.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben9.Name = "lbl_Inforechtsoben9"
        Me.lbl_Inforechtsoben9.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben9.TabIndex = 2
        Me.lbl_Inforechtsoben9.Text = "Bedienername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBon8
        '
        Me.PanelBon8.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon8.Controls.Add(Me.ListView8)
        Me.PanelBon8.Controls.Add(Me.PanelUnten8)
        Me.PanelBon8.Controls.Add(Me.PanelOben8)
        Me.PanelBon8.Location = New System.Drawing.Point(298, 362)
        Me.PanelBon8.Name = "PanelBon8"
        Me.PanelBon8.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon8.TabIndex = 7
        '
        'ListView8
        '
        Me.ListView8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView8.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView8.FullRowSelect = True
        Me.ListView8.HideSelection = False
        Me.ListView8.Location = New System.Drawing.Point(3, 36)
        Me.ListView8.Name = "ListView8"
        Me.ListView8.OwnerDraw = True
        Me.ListView8.Size = New System.Drawing.Size(274, 277)
        Me.ListView8.TabIndex = 98
        Me.ListView8.TabStop = False
        Me.ListView8.UseCompatibleStateImageBehavior = False
        Me.ListView8.View = System.Windows.Forms.View.Details
        '
        'PanelUnten8
        '
        Me.PanelUnten8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten8.BackColor = System.Drawing.Color.Black
        Me.PanelUnten8.Controls.Add(Me.btn_Details8)
        Me.PanelUnten8.Controls.Add(Me.btn_loeschen8)
        Me.PanelUnten8.Controls.Add(Me.lbl_Minuten8)
        Me.PanelUnten8.Controls.Add(Me.lbl_Inforechtsunten8)
        Me.PanelUnten8.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten8.Name = "PanelUnten8"
        Me.PanelUnten8.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten8.TabIndex = 1
        '
        'btn_Details8
        '
        Me.btn_Details8.BackColor = System.Drawing.Color.White
        Me.btn_Details8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details8.Image = CType(resources.GetObject("btn_Details8.Image"), System.Drawing.Image)
        Me.btn_Details8.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details8.Name = "btn_Details8"
        Me.btn_Details8.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details8.TabIndex = 6
        Me.btn_Details8.UseVisualStyleBackColor = False
        '
        'btn_loeschen8
        '
        Me.btn_loeschen8.BackColor = System.Drawing.Color.White
        Me.btn_loeschen8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen8.Image = CType(resources.GetObject("btn_loeschen8.Image"), System.Drawing.Image)
        Me.btn_loeschen8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen8.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen8.Name = "btn_loeschen8"
        Me.btn_loeschen8.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen8.TabIndex = 5
        Me.btn_loeschen8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen8.UseVisualStyleBackColor = False
        '
        'lbl_Minuten8
        '
        Me.lbl_Minuten8.AutoSize = True
        Me.lbl_Minuten8.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten8.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten8.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten8.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten8.Name = "lbl_Minuten8"
        Me.lbl_Minuten8.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten8.TabIndex = 1
        Me.lbl_Minuten8.Text = "00:00"
        '
        'lbl_Inforechtsunten8
        '
        Me.lbl_Inforechtsunten8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten8.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten8.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten8.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten8.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten8.Name = "lbl_Inforechtsunten8"
        Me.lbl_Inforechtsunten8.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten8.TabIndex = 2
        Me.lbl_Inforechtsunten8.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben8
        '
        Me.PanelOben8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben8.BackColor = System.Drawing.Color.Black
        Me.PanelOben8.Controls.Add(Me.lbl_Tischnummer8)
        Me.PanelOben8.Controls.Add(Me.lbl_Inforechtsoben8)
        Me.PanelOben8.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben8.Name = "PanelOben8"
        Me.PanelOben8.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben8.TabIndex = 0
        '
        'lbl_Tischnummer8
        '
        Me.lbl_Tischnummer8.AutoSize = True
        Me.lbl_Tischnummer8.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer8.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer8.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer8.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer8.Name = "lbl_Tischnummer8"
        Me.lbl_Tischnummer8.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer8.TabIndex = 1
        Me.lbl_Tischnummer8.Text = "T 0"
        '
        'lbl_Inforechtsoben8
        '
        Me.lbl_Inforechtsoben8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben8.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben8.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben8.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben8.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben8.Name = "lbl_Inforechtsoben8"
        Me.lbl_Inforechtsoben8.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben8.TabIndex = 2
        Me.lbl_Inforechtsoben8.Text = "Bedienername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBon7
        '
        Me.PanelBon7.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon7.Controls.Add(Me.ListView7)
        Me.PanelBon7.Controls.Add(Me.PanelUnten7)
        Me.PanelBon7.Controls.Add(Me.PanelOben7)
        Me.PanelBon7.Location = New System.Drawing.Point(8, 362)
        Me.PanelBon7.Name = "PanelBon7"
        Me.PanelBon7.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon7.TabIndex = 6
        '
        'ListView7
        '
        Me.ListView7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView7.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView7.FullRowSelect = True
        Me.ListView7.HideSelection = False
        Me.ListView7.Location = New System.Drawing.Point(3, 35)
        Me.ListView7.Name = "ListView7"
        Me.ListView7.OwnerDraw = True
        Me.ListView7.Size = New System.Drawing.Size(274, 277)
        Me.ListView7.TabIndex = 98
        Me.ListView7.TabStop = False
        Me.ListView7.UseCompatibleStateImageBehavior = False
        Me.ListView7.View = System.Windows.Forms.View.Details
        '
        'PanelUnten7
        '
        Me.PanelUnten7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten7.BackColor = System.Drawing.Color.Black
        Me.PanelUnten7.Controls.Add(Me.btn_Details7)
        Me.PanelUnten7.Controls.Add(Me.btn_loeschen7)
        Me.PanelUnten7.Controls.Add(Me.lbl_Minuten7)
        Me.PanelUnten7.Controls.Add(Me.lbl_Inforechtsunten7)
        Me.PanelUnten7.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten7.Name = "PanelUnten7"
        Me.PanelUnten7.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten7.TabIndex = 1
        '
        'btn_Details7
        '
        Me.btn_Details7.BackColor = System.Drawing.Color.White
        Me.btn_Details7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details7.Image = CType(resources.GetObject("btn_Details7.Image"), System.Drawing.Image)
        Me.btn_Details7.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details7.Name = "btn_Details7"
        Me.btn_Details7.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details7.TabIndex = 6
        Me.btn_Details7.UseVisualStyleBackColor = False
        '
        'btn_loeschen7
        '
        Me.btn_loeschen7.BackColor = System.Drawing.Color.White
        Me.btn_loeschen7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen7.Image = CType(resources.GetObject("btn_loeschen7.Image"), System.Drawing.Image)
        Me.btn_loeschen7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen7.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen7.Name = "btn_loeschen7"
        Me.btn_loeschen7.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen7.TabIndex = 5
        Me.btn_loeschen7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen7.UseVisualStyleBackColor = False
        '
        'lbl_Minuten7
        '
        Me.lbl_Minuten7.AutoSize = True
        Me.lbl_Minuten7.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten7.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten7.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten7.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten7.Name = "lbl_Minuten7"
        Me.lbl_Minuten7.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten7.TabIndex = 1
        Me.lbl_Minuten7.Text = "00:00"
        '
        'lbl_Inforechtsunten7
        '
        Me.lbl_Inforechtsunten7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten7.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten7.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten7.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten7.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten7.Name = "lbl_Inforechtsunten7"
        Me.lbl_Inforechtsunten7.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten7.TabIndex = 2
        Me.lbl_Inforechtsunten7.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben7
        '
        Me.PanelOben7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben7.BackColor = System.Drawing.Color.Black
        Me.PanelOben7.Controls.Add(Me.lbl_Tischnummer7)
        Me.PanelOben7.Controls.Add(Me.lbl_Inforechtsoben7)
        Me.PanelOben7.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben7.Name = "PanelOben7"
        Me.PanelOben7.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben7.TabIndex = 0
        '
        'lbl_Tischnummer7
        '
        Me.lbl_Tischnummer7.AutoSize = True
        Me.lbl_Tischnummer7.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer7.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer7.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer7.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer7.Name = "lbl_Tischnummer7"
        Me.lbl_Tischnummer7.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer7.TabIndex = 1
        Me.lbl_Tischnummer7.Text = "T 0"
        '
        'lbl_Inforechtsoben7
        '
        Me.lbl_Inforechtsoben7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben7.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben7.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben7.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben7.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben7.Name = "lbl_Inforechtsoben7"
        Me.lbl_Inforechtsoben7.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben7.TabIndex = 2
        Me.lbl_Inforechtsoben7.Text = "Bedienername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBon6
        '
        Me.PanelBon6.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon6.Controls.Add(Me.ListView6)
        Me.PanelBon6.Controls.Add(Me.PanelUnten6)
        Me.PanelBon6.Controls.Add(Me.PanelOben6)
        Me.PanelBon6.Location = New System.Drawing.Point(1448, 6)
        Me.PanelBon6.Name = "PanelBon6"
        Me.PanelBon6.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon6.TabIndex = 5
        '
        'ListView6
        '
        Me.ListView6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView6.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView6.FullRowSelect = True
        Me.ListView6.HideSelection = False
        Me.ListView6.Location = New System.Drawing.Point(3, 35)
        Me.ListView6.Name = "ListView6"
        Me.ListView6.OwnerDraw = True
        Me.ListView6.Size = New System.Drawing.Size(274, 277)
        Me.ListView6.TabIndex = 98
        Me.ListView6.TabStop = False
        Me.ListView6.UseCompatibleStateImageBehavior = False
        Me.ListView6.View = System.Windows.Forms.View.Details
        '
        'PanelUnten6
        '
        Me.PanelUnten6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten6.BackColor = System.Drawing.Color.Black
        Me.PanelUnten6.Controls.Add(Me.btn_Details6)
        Me.PanelUnten6.Controls.Add(Me.btn_loeschen6)
        Me.PanelUnten6.Controls.Add(Me.lbl_Minuten6)
        Me.PanelUnten6.Controls.Add(Me.lbl_Inforechtsunten6)
        Me.PanelUnten6.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten6.Name = "PanelUnten6"
        Me.PanelUnten6.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten6.TabIndex = 1
        '
        'btn_Details6
        '
        Me.btn_Details6.BackColor = System.Drawing.Color.White
        Me.btn_Details6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details6.Image = CType(resources.GetObject("btn_Details6.Image"), System.Drawing.Image)
        Me.btn_Details6.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details6.Name = "btn_Details6"
        Me.btn_Details6.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details6.TabIndex = 6
        Me.btn_Details6.UseVisualStyleBackColor = False
        '
        'btn_loeschen6
        '
        Me.btn_loeschen6.BackColor = System.Drawing.Color.White
        Me.btn_loeschen6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen6.Image = CType(resources.GetObject("btn_loeschen6.Image"), System.Drawing.Image)
        Me.btn_loeschen6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen6.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen6.Name = "btn_loeschen6"
        Me.btn_loeschen6.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen6.TabIndex = 5
        Me.btn_loeschen6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen6.UseVisualStyleBackColor = False
        '
        'lbl_Minuten6
        '
        Me.lbl_Minuten6.AutoSize = True
        Me.lbl_Minuten6.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten6.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten6.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten6.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten6.Name = "lbl_Minuten6"
        Me.lbl_Minuten6.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten6.TabIndex = 1
        Me.lbl_Minuten6.Text = "00:00"
        '
        'lbl_Inforechtsunten6
        '
        Me.lbl_Inforechtsunten6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten6.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten6.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten6.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten6.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten6.Name = "lbl_Inforechtsunten6"
        Me.lbl_Inforechtsunten6.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten6.TabIndex = 2
        Me.lbl_Inforechtsunten6.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben6
        '
        Me.PanelOben6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben6.BackColor = System.Drawing.Color.Black
        Me.PanelOben6.Controls.Add(Me.lbl_Tischnummer6)
        Me.PanelOben6.Controls.Add(Me.lbl_Inforechtsoben6)
        Me.PanelOben6.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben6.Name = "PanelOben6"
        Me.PanelOben6.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben6.TabIndex = 0
        '
        'lbl_Tischnummer6
        '
        Me.lbl_Tischnummer6.AutoSize = True
        Me.lbl_Tischnummer6.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer6.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer6.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer6.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer6.Name = "lbl_Tischnummer6"
        Me.lbl_Tischnummer6.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer6.TabIndex = 1
        Me.lbl_Tischnummer6.Text = "T 0"
        '
        'lbl_Inforechtsoben6
        '
        Me.lbl_Inforechtsoben6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben6.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben6.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben6.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben6.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben6.Name = "lbl_Inforechtsoben6"
        Me.lbl_Inforechtsoben6.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben6.TabIndex = 2
        Me.lbl_Inforechtsoben6.Text = "Bedienername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBon5
        '
        Me.PanelBon5.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon5.Controls.Add(Me.ListView5)
        Me.PanelBon5.Controls.Add(Me.PanelUnten5)
        Me.PanelBon5.Controls.Add(Me.PanelOben5)
        Me.PanelBon5.Location = New System.Drawing.Point(1160, 6)
        Me.PanelBon5.Name = "PanelBon5"
        Me.PanelBon5.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon5.TabIndex = 4
        '
        'ListView5
        '
        Me.ListView5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView5.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView5.FullRowSelect = True
        Me.ListView5.HideSelection = False
        Me.ListView5.Location = New System.Drawing.Point(3, 35)
        Me.ListView5.Name = "ListView5"
        Me.ListView5.OwnerDraw = True
        Me.ListView5.Size = New System.Drawing.Size(274, 277)
        Me.ListView5.TabIndex = 98
        Me.ListView5.TabStop = False
        Me.ListView5.UseCompatibleStateImageBehavior = False
        Me.ListView5.View = System.Windows.Forms.View.Details
        '
        'PanelUnten5
        '
        Me.PanelUnten5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten5.BackColor = System.Drawing.Color.Black
        Me.PanelUnten5.Controls.Add(Me.btn_Details5)
        Me.PanelUnten5.Controls.Add(Me.btn_loeschen5)
        Me.PanelUnten5.Controls.Add(Me.lbl_Minuten5)
        Me.PanelUnten5.Controls.Add(Me.lbl_Inforechtsunten5)
        Me.PanelUnten5.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten5.Name = "PanelUnten5"
        Me.PanelUnten5.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten5.TabIndex = 1
        '
        'btn_Details5
        '
        Me.btn_Details5.BackColor = System.Drawing.Color.White
        Me.btn_Details5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details5.Image = CType(resources.GetObject("btn_Details5.Image"), System.Drawing.Image)
        Me.btn_Details5.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details5.Name = "btn_Details5"
        Me.btn_Details5.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details5.TabIndex = 6
        Me.btn_Details5.UseVisualStyleBackColor = False
        '
        'btn_loeschen5
        '
        Me.btn_loeschen5.BackColor = System.Drawing.Color.White
        Me.btn_loeschen5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen5.Image = CType(resources.GetObject("btn_loeschen5.Image"), System.Drawing.Image)
        Me.btn_loeschen5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen5.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen5.Name = "btn_loeschen5"
        Me.btn_loeschen5.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen5.TabIndex = 5
        Me.btn_loeschen5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen5.UseVisualStyleBackColor = False
        '
        'lbl_Minuten5
        '
        Me.lbl_Minuten5.AutoSize = True
        Me.lbl_Minuten5.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten5.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten5.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten5.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten5.Name = "lbl_Minuten5"
        Me.lbl_Minuten5.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten5.TabIndex = 1
        Me.lbl_Minuten5.Text = "00:00"
        '
        'lbl_Inforechtsunten5
        '
        Me.lbl_Inforechtsunten5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten5.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten5.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten5.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten5.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten5.Name = "lbl_Inforechtsunten5"
        Me.lbl_Inforechtsunten5.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten5.TabIndex = 2
        Me.lbl_Inforechtsunten5.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben5
        '
        Me.PanelOben5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben5.BackColor = System.Drawing.Color.Black
        Me.PanelOben5.Controls.Add(Me.lbl_Tischnummer5)
        Me.PanelOben5.Controls.Add(Me.lbl_Inforechtsoben5)
        Me.PanelOben5.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben5.Name = "PanelOben5"
        Me.PanelOben5.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben5.TabIndex = 0
        '
        'lbl_Tischnummer5
        '
        Me.lbl_Tischnummer5.AutoSize = True
        Me.lbl_Tischnummer5.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer5.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer5.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer5.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer5.Name = "lbl_Tischnummer5"
        Me.lbl_Tischnummer5.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer5.TabIndex = 1
        Me.lbl_Tischnummer5.Text = "T 0"
        '
        'lbl_Inforechtsoben5
        '
        Me.lbl_Inforechtsoben5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben5.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben5.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben5.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben5.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben5.Name = "lbl_Inforechtsoben5"
        Me.lbl_Inforechtsoben5.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben5.TabIndex = 2
        Me.lbl_Inforechtsoben5.Text = "Bedienername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBon4
        '
        Me.PanelBon4.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon4.Controls.Add(Me.ListView4)
        Me.PanelBon4.Controls.Add(Me.PanelUnten4)
        Me.PanelBon4.Controls.Add(Me.PanelOben4)
        Me.PanelBon4.Location = New System.Drawing.Point(872, 6)
        Me.PanelBon4.Name = "PanelBon4"
        Me.PanelBon4.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon4.TabIndex = 3
        '
        'ListView4
        '
        Me.ListView4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView4.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!)
        Me.ListView4.FullRowSelect = True
        Me.ListView4.HideSelection = False
        Me.ListView4.Location = New System.Drawing.Point(3, 35)
        Me.ListView4.Name = "ListView4"
        Me.ListView4.OwnerDraw = True
        Me.ListView4.Size = New System.Drawing.Size(274, 277)
        Me.ListView4.TabIndex = 98
        Me.ListView4.TabStop = False
        Me.ListView4.UseCompatibleStateImageBehavior = False
        Me.ListView4.View = System.Windows.Forms.View.Details
        '
        'PanelUnten4
        '
        Me.PanelUnten4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten4.BackColor = System.Drawing.Color.Black
        Me.PanelUnten4.Controls.Add(Me.btn_Details4)
        Me.PanelUnten4.Controls.Add(Me.btn_loeschen4)
        Me.PanelUnten4.Controls.Add(Me.lbl_Minuten4)
        Me.PanelUnten4.Controls.Add(Me.lbl_Inforechtsunten4)
        Me.PanelUnten4.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten4.Name = "PanelUnten4"
        Me.PanelUnten4.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten4.TabIndex = 1
        '
        'btn_Details4
        '
        Me.btn_Details4.BackColor = System.Drawing.Color.White
        Me.btn_Details4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details4.Image = CType(resources.GetObject("btn_Details4.Image"), System.Drawing.Image)
        Me.btn_Details4.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details4.Name = "btn_Details4"
        Me.btn_Details4.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details4.TabIndex = 6
        Me.btn_Details4.UseVisualStyleBackColor = False
        '
        'btn_loeschen4
        '
        Me.btn_loeschen4.BackColor = System.Drawing.Color.White
        Me.btn_loeschen4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen4.Image = CType(resources.GetObject("btn_loeschen4.Image"), System.Drawing.Image)
        Me.btn_loeschen4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen4.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen4.Name = "btn_loeschen4"
        Me.btn_loeschen4.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen4.TabIndex = 5
        Me.btn_loeschen4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen4.UseVisualStyleBackColor = False
        '
        'lbl_Minuten4
        '
        Me.lbl_Minuten4.AutoSize = True
        Me.lbl_Minuten4.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten4.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten4.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten4.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten4.Name = "lbl_Minuten4"
        Me.lbl_Minuten4.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten4.TabIndex = 1
        Me.lbl_Minuten4.Text = "00:00"
        '
        'lbl_Inforechtsunten4
        '
        Me.lbl_Inforechtsunten4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten4.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten4.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten4.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten4.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten4.Name = "lbl_Inforechtsunten4"
        Me.lbl_Inforechtsunten4.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten4.TabIndex = 2
        Me.lbl_Inforechtsunten4.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben4
        '
        Me.PanelOben4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben4.BackColor = System.Drawing.Color.Black
        Me.PanelOben4.Controls.Add(Me.lbl_Tischnummer4)
        Me.PanelOben4.Controls.Add(Me.lbl_Inforechtsoben4)
        Me.PanelOben4.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben4.Name = "PanelOben4"
        Me.PanelOben4.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben4.TabIndex = 0
        '
        'lbl_Tischnummer4
        '
        Me.lbl_Tischnummer4.AutoSize = True
        Me.lbl_Tischnummer4.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer4.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer4.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer4.Name = "lbl_Tischnummer4"
        Me.lbl_Tischnummer4.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer4.TabIndex = 1
        Me.lbl_Tischnummer4.Text = "T 0"
        '
        'lbl_Inforechtsoben4
        '
        Me.lbl_Inforechtsoben4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben4.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben4.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben4.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben4.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben4.Name = "lbl_Inforechtsoben4"
        Me.lbl_Inforechtsoben4.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben4.TabIndex = 2
        Me.lbl_Inforechtsoben4.Text = "Bedienername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBon3
        '
        Me.PanelBon3.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon3.Controls.Add(Me.ListView3)
        Me.PanelBon3.Controls.Add(Me.PanelUnten3)
        Me.PanelBon3.Controls.Add(Me.PanelOben3)
        Me.PanelBon3.Location = New System.Drawing.Point(584, 6)
        Me.PanelBon3.Name = "PanelBon3"
        Me.PanelBon3.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon3.TabIndex = 2
        '
        'ListView3
        '
        Me.ListView3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView3.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView3.FullRowSelect = True
        Me.ListView3.HideSelection = False
        Me.ListView3.Location = New System.Drawing.Point(3, 35)
        Me.ListView3.Name = "ListView3"
        Me.ListView3.OwnerDraw = True
        Me.ListView3.Size = New System.Drawing.Size(274, 278)
        Me.ListView3.TabIndex = 98
        Me.ListView3.TabStop = False
        Me.ListView3.UseCompatibleStateImageBehavior = False
        Me.ListView3.View = System.Windows.Forms.View.Details
        '
        'PanelUnten3
        '
        Me.PanelUnten3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten3.BackColor = System.Drawing.Color.Black
        Me.PanelUnten3.Controls.Add(Me.btn_Details3)
        Me.PanelUnten3.Controls.Add(Me.btn_loeschen3)
        Me.PanelUnten3.Controls.Add(Me.lbl_Minuten3)
        Me.PanelUnten3.Controls.Add(Me.lbl_Inforechtsunten3)
        Me.PanelUnten3.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten3.Name = "PanelUnten3"
        Me.PanelUnten3.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten3.TabIndex = 1
        '
        'btn_Details3
        '
        Me.btn_Details3.BackColor = System.Drawing.Color.White
        Me.btn_Details3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details3.Image = CType(resources.GetObject("btn_Details3.Image"), System.Drawing.Image)
        Me.btn_Details3.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details3.Name = "btn_Details3"
        Me.btn_Details3.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details3.TabIndex = 6
        Me.btn_Details3.UseVisualStyleBackColor = False
        '
        'btn_loeschen3
        '
        Me.btn_loeschen3.BackColor = System.Drawing.Color.White
        Me.btn_loeschen3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen3.Image = CType(resources.GetObject("btn_loeschen3.Image"), System.Drawing.Image)
        Me.btn_loeschen3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen3.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen3.Name = "btn_loeschen3"
        Me.btn_loeschen3.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen3.TabIndex = 5
        Me.btn_loeschen3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen3.UseVisualStyleBackColor = False
        '
        'lbl_Minuten3
        '
        Me.lbl_Minuten3.AutoSize = True
        Me.lbl_Minuten3.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten3.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten3.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten3.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten3.Name = "lbl_Minuten3"
        Me.lbl_Minuten3.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten3.TabIndex = 1
        Me.lbl_Minuten3.Text = "00:00"
        '
        'lbl_Inforechtsunten3
        '
        Me.lbl_Inforechtsunten3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten3.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten3.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten3.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten3.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten3.Name = "lbl_Inforechtsunten3"
        Me.lbl_Inforechtsunten3.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten3.TabIndex = 2
        Me.lbl_Inforechtsunten3.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben3
        '
        Me.PanelOben3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben3.BackColor = System.Drawing.Color.Black
        Me.PanelOben3.Controls.Add(Me.lbl_Tischnummer3)
        Me.PanelOben3.Controls.Add(Me.lbl_Inforechtsoben3)
        Me.PanelOben3.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben3.Name = "PanelOben3"
        Me.PanelOben3.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben3.TabIndex = 0
        '
        'lbl_Tischnummer3
        '
        Me.lbl_Tischnummer3.AutoSize = True
        Me.lbl_Tischnummer3.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer3.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer3.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer3.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer3.Name = "lbl_Tischnummer3"
        Me.lbl_Tischnummer3.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer3.TabIndex = 1
        Me.lbl_Tischnummer3.Text = "T 0"
        '
        'lbl_Inforechtsoben3
        '
        Me.lbl_Inforechtsoben3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben3.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben3.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben3.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben3.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben3.Name = "lbl_Inforechtsoben3"
        Me.lbl_Inforechtsoben3.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben3.TabIndex = 2
        Me.lbl_Inforechtsoben3.Text = "Bedienername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBon2
        '
        Me.PanelBon2.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon2.Controls.Add(Me.ListView2)
        Me.PanelBon2.Controls.Add(Me.PanelUnten2)
        Me.PanelBon2.Controls.Add(Me.PanelOben2)
        Me.PanelBon2.Location = New System.Drawing.Point(296, 6)
        Me.PanelBon2.Name = "PanelBon2"
        Me.PanelBon2.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon2.TabIndex = 1
        '
        'ListView2
        '
        Me.ListView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView2.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView2.FullRowSelect = True
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(3, 35)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.OwnerDraw = True
        Me.ListView2.Size = New System.Drawing.Size(274, 277)
        Me.ListView2.TabIndex = 98
        Me.ListView2.TabStop = False
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.Details
        '
        'PanelUnten2
        '
        Me.PanelUnten2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten2.BackColor = System.Drawing.Color.Black
        Me.PanelUnten2.Controls.Add(Me.btn_Details2)
        Me.PanelUnten2.Controls.Add(Me.btn_loeschen2)
        Me.PanelUnten2.Controls.Add(Me.lbl_Minuten2)
        Me.PanelUnten2.Controls.Add(Me.lbl_Inforechtsunten2)
        Me.PanelUnten2.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten2.Name = "PanelUnten2"
        Me.PanelUnten2.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten2.TabIndex = 1
        '
        'btn_Details2
        '
        Me.btn_Details2.BackColor = System.Drawing.Color.White
        Me.btn_Details2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details2.Image = CType(resources.GetObject("btn_Details2.Image"), System.Drawing.Image)
        Me.btn_Details2.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details2.Name = "btn_Details2"
        Me.btn_Details2.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details2.TabIndex = 6
        Me.btn_Details2.UseVisualStyleBackColor = False
        '
        'btn_loeschen2
        '
        Me.btn_loeschen2.BackColor = System.Drawing.Color.White
        Me.btn_loeschen2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen2.Image = CType(resources.GetObject("btn_loeschen2.Image"), System.Drawing.Image)
        Me.btn_loeschen2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen2.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen2.Name = "btn_loeschen2"
        Me.btn_loeschen2.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen2.TabIndex = 5
        Me.btn_loeschen2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen2.UseVisualStyleBackColor = False
        '
        'lbl_Minuten2
        '
        Me.lbl_Minuten2.AutoSize = True
        Me.lbl_Minuten2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten2.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten2.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten2.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten2.Name = "lbl_Minuten2"
        Me.lbl_Minuten2.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten2.TabIndex = 1
        Me.lbl_Minuten2.Text = "00:00"
        '
        'lbl_Inforechtsunten2
        '
        Me.lbl_Inforechtsunten2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten2.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten2.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten2.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten2.Name = "lbl_Inforechtsunten2"
        Me.lbl_Inforechtsunten2.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten2.TabIndex = 2
        Me.lbl_Inforechtsunten2.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben2
        '
        Me.PanelOben2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben2.BackColor = System.Drawing.Color.Black
        Me.PanelOben2.Controls.Add(Me.lbl_Tischnummer2)
        Me.PanelOben2.Controls.Add(Me.lbl_Inforechtsoben2)
        Me.PanelOben2.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben2.Name = "PanelOben2"
        Me.PanelOben2.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben2.TabIndex = 0
        '
        'lbl_Tischnummer2
        '
        Me.lbl_Tischnummer2.AutoSize = True
        Me.lbl_Tischnummer2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer2.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer2.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer2.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer2.Name = "lbl_Tischnummer2"
        Me.lbl_Tischnummer2.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer2.TabIndex = 1
        Me.lbl_Tischnummer2.Text = "T 0"
        '
        'lbl_Inforechtsoben2
        '
        Me.lbl_Inforechtsoben2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben2.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben2.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben2.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben2.Name = "lbl_Inforechtsoben2"
        Me.lbl_Inforechtsoben2.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben2.TabIndex = 2
        Me.lbl_Inforechtsoben2.Text = "Bedienername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelBon1
        '
        Me.PanelBon1.BackColor = System.Drawing.Color.YellowGreen
        Me.PanelBon1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBon1.Controls.Add(Me.ListView1)
        Me.PanelBon1.Controls.Add(Me.PanelUnten1)
        Me.PanelBon1.Controls.Add(Me.PanelOben1)
        Me.PanelBon1.Location = New System.Drawing.Point(8, 6)
        Me.PanelBon1.Name = "PanelBon1"
        Me.PanelBon1.Size = New System.Drawing.Size(282, 350)
        Me.PanelBon1.TabIndex = 0
        Me.PanelBon1.Visible = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(3, 36)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.OwnerDraw = True
        Me.ListView1.Size = New System.Drawing.Size(274, 276)
        Me.ListView1.TabIndex = 98
        Me.ListView1.TabStop = False
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'PanelUnten1
        '
        Me.PanelUnten1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelUnten1.BackColor = System.Drawing.Color.Black
        Me.PanelUnten1.Controls.Add(Me.btn_Details1)
        Me.PanelUnten1.Controls.Add(Me.btn_loeschen1)
        Me.PanelUnten1.Controls.Add(Me.lbl_Minuten1)
        Me.PanelUnten1.Controls.Add(Me.lbl_Inforechtsunten1)
        Me.PanelUnten1.Location = New System.Drawing.Point(3, 315)
        Me.PanelUnten1.Name = "PanelUnten1"
        Me.PanelUnten1.Size = New System.Drawing.Size(274, 30)
        Me.PanelUnten1.TabIndex = 1
        '
        'btn_Details1
        '
        Me.btn_Details1.BackColor = System.Drawing.Color.White
        Me.btn_Details1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Details1.Image = CType(resources.GetObject("btn_Details1.Image"), System.Drawing.Image)
        Me.btn_Details1.Location = New System.Drawing.Point(120, 1)
        Me.btn_Details1.Name = "btn_Details1"
        Me.btn_Details1.Size = New System.Drawing.Size(60, 28)
        Me.btn_Details1.TabIndex = 4
        Me.btn_Details1.UseVisualStyleBackColor = False
        '
        'btn_loeschen1
        '
        Me.btn_loeschen1.BackColor = System.Drawing.Color.White
        Me.btn_loeschen1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen1.Image = CType(resources.GetObject("btn_loeschen1.Image"), System.Drawing.Image)
        Me.btn_loeschen1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_loeschen1.Location = New System.Drawing.Point(74, 1)
        Me.btn_loeschen1.Name = "btn_loeschen1"
        Me.btn_loeschen1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_loeschen1.Size = New System.Drawing.Size(45, 28)
        Me.btn_loeschen1.TabIndex = 3
        Me.btn_loeschen1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_loeschen1.UseVisualStyleBackColor = False
        '
        'lbl_Minuten1
        '
        Me.lbl_Minuten1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lbl_Minuten1.AutoSize = True
        Me.lbl_Minuten1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Minuten1.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Minuten1.ForeColor = System.Drawing.Color.White
        Me.lbl_Minuten1.Location = New System.Drawing.Point(0, 1)
        Me.lbl_Minuten1.Name = "lbl_Minuten1"
        Me.lbl_Minuten1.Size = New System.Drawing.Size(61, 25)
        Me.lbl_Minuten1.TabIndex = 1
        Me.lbl_Minuten1.Text = "00:00"
        '
        'lbl_Inforechtsunten1
        '
        Me.lbl_Inforechtsunten1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsunten1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsunten1.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsunten1.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsunten1.Location = New System.Drawing.Point(122, 1)
        Me.lbl_Inforechtsunten1.Name = "lbl_Inforechtsunten1"
        Me.lbl_Inforechtsunten1.Size = New System.Drawing.Size(150, 30)
        Me.lbl_Inforechtsunten1.TabIndex = 2
        Me.lbl_Inforechtsunten1.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_Inforechtsunten1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelOben1
        '
        Me.PanelOben1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelOben1.BackColor = System.Drawing.Color.Black
        Me.PanelOben1.Controls.Add(Me.lbl_Tischnummer1)
        Me.PanelOben1.Controls.Add(Me.lbl_Inforechtsoben1)
        Me.PanelOben1.Location = New System.Drawing.Point(3, 3)
        Me.PanelOben1.Name = "PanelOben1"
        Me.PanelOben1.Size = New System.Drawing.Size(274, 30)
        Me.PanelOben1.TabIndex = 0
        '
        'lbl_Tischnummer1
        '
        Me.lbl_Tischnummer1.AutoSize = True
        Me.lbl_Tischnummer1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tischnummer1.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tischnummer1.ForeColor = System.Drawing.Color.White
        Me.lbl_Tischnummer1.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Tischnummer1.Name = "lbl_Tischnummer1"
        Me.lbl_Tischnummer1.Size = New System.Drawing.Size(44, 28)
        Me.lbl_Tischnummer1.TabIndex = 1
        Me.lbl_Tischnummer1.Text = "T 0"
        '
        'lbl_Inforechtsoben1
        '
        Me.lbl_Inforechtsoben1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Inforechtsoben1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Inforechtsoben1.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Inforechtsoben1.ForeColor = System.Drawing.Color.White
        Me.lbl_Inforechtsoben1.Location = New System.Drawing.Point(71, 0)
        Me.lbl_Inforechtsoben1.Name = "lbl_Inforechtsoben1"
        Me.lbl_Inforechtsoben1.Size = New System.Drawing.Size(200, 29)
        Me.lbl_Inforechtsoben1.TabIndex = 2
        Me.lbl_Inforechtsoben1.Text = "Bedienername" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "00:00"
        Me.lbl_Inforechtsoben1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel_Listenansicht
        '
        Me.Panel_Listenansicht.BackColor = System.Drawing.Color.Black
        Me.Panel_Listenansicht.Controls.Add(Me.ListView_Listenansicht)
        Me.Panel_Listenansicht.Location = New System.Drawing.Point(1068, 19)
        Me.Panel_Listenansicht.Name = "Panel_Listenansicht"
        Me.Panel_Listenansicht.Size = New System.Drawing.Size(432, 322)
        Me.Panel_Listenansicht.TabIndex = 4
        '
        'ListView_Listenansicht
        '
        Me.ListView_Listenansicht.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_Listenansicht.FullRowSelect = True
        Me.ListView_Listenansicht.GridLines = True
        Me.ListView_Listenansicht.HideSelection = False
        Me.ListView_Listenansicht.Location = New System.Drawing.Point(3, 9)
        Me.ListView_Listenansicht.Name = "ListView_Listenansicht"
        Me.ListView_Listenansicht.Size = New System.Drawing.Size(407, 310)
        Me.ListView_Listenansicht.TabIndex = 97
        Me.ListView_Listenansicht.TabStop = False
        Me.ListView_Listenansicht.UseCompatibleStateImageBehavior = False
        Me.ListView_Listenansicht.View = System.Windows.Forms.View.Details
        '
        'Panel_weiss
        '
        Me.Panel_weiss.BackColor = System.Drawing.Color.White
        Me.Panel_weiss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_weiss.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Panel_weiss.Controls.Add(Me.PictureBox_Communication)
        Me.Panel_weiss.Controls.Add(Me.Label_AnzahlBons)
        Me.Panel_weiss.Controls.Add(Me.btn_artikelansicht)
        Me.Panel_weiss.Controls.Add(Me.Label_Uhrzeit)
        Me.Panel_weiss.Controls.Add(Me.pic_bonitflexX)
        Me.Panel_weiss.Controls.Add(Me.btn_links)
        Me.Panel_weiss.Controls.Add(Me.btn_rechts)
        Me.Panel_weiss.Controls.Add(Me.btn_Rueckgaengig)
        Me.Panel_weiss.Controls.Add(Me.btn_loeschen)
        Me.Panel_weiss.Controls.Add(Me.btn_beenden)
        Me.Panel_weiss.Controls.Add(Me.lbl_seite)
        Me.Panel_weiss.Location = New System.Drawing.Point(-1, -1)
        Me.Panel_weiss.Name = "Panel_weiss"
        Me.Panel_weiss.Size = New System.Drawing.Size(1021, 81)
        Me.Panel_weiss.TabIndex = 94
        '
        'Label_AnzahlBons
        '
        Me.Label_AnzahlBons.AutoSize = True
        Me.Label_AnzahlBons.BackColor = System.Drawing.Color.Transparent
        Me.Label_AnzahlBons.Font = New System.Drawing.Font("Microsoft YaHei UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AnzahlBons.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label_AnzahlBons.Location = New System.Drawing.Point(177, 46)
        Me.Label_AnzahlBons.Name = "Label_AnzahlBons"
        Me.Label_AnzahlBons.Size = New System.Drawing.Size(222, 25)
        Me.Label_AnzahlBons.TabIndex = 187
        Me.Label_AnzahlBons.Text = "Offene Bestellungen: 0"
        '
        'btn_artikelansicht
        '
        Me.btn_artikelansicht.BackColor = System.Drawing.Color.Yellow
        Me.btn_artikelansicht.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_artikelansicht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_artikelansicht.ForeColor = System.Drawing.Color.Black
        Me.btn_artikelansicht.Location = New System.Drawing.Point(613, 12)
        Me.btn_artikelansicht.Name = "btn_artikelansicht"
        Me.btn_artikelansicht.Size = New System.Drawing.Size(86, 54)
        Me.btn_artikelansicht.TabIndex = 20
        Me.btn_artikelansicht.Text = "Artikel- mengen &*"
        Me.btn_artikelansicht.UseVisualStyleBackColor = False
        '
        'Label_Uhrzeit
        '
        Me.Label_Uhrzeit.AutoSize = True
        Me.Label_Uhrzeit.Font = New System.Drawing.Font("Microsoft YaHei UI", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Uhrzeit.Location = New System.Drawing.Point(-1, 33)
        Me.Label_Uhrzeit.Name = "Label_Uhrzeit"
        Me.Label_Uhrzeit.Size = New System.Drawing.Size(172, 46)
        Me.Label_Uhrzeit.TabIndex = 16
        Me.Label_Uhrzeit.Text = "00:00:00"
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(3, -1)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 186
        Me.pic_bonitflexX.TabStop = False
        '
        'btn_links
        '
        Me.btn_links.BackColor = System.Drawing.Color.White
        Me.btn_links.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_links.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_links.Image = My.Resources.Resources.Pfeil_links
        Me.btn_links.Location = New System.Drawing.Point(471, 12)
        Me.btn_links.Name = "btn_links"
        Me.btn_links.Size = New System.Drawing.Size(66, 54)
        Me.btn_links.TabIndex = 18
        Me.btn_links.Text = "&-"
        Me.btn_links.UseVisualStyleBackColor = False
        '
        'btn_rechts
        '
        Me.btn_rechts.BackColor = System.Drawing.Color.White
        Me.btn_rechts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_rechts.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_rechts.Image = My.Resources.Resources.Pfeil_rechts
        Me.btn_rechts.Location = New System.Drawing.Point(543, 12)
        Me.btn_rechts.Name = "btn_rechts"
        Me.btn_rechts.Size = New System.Drawing.Size(64, 54)
        Me.btn_rechts.TabIndex = 17
        Me.btn_rechts.Text = "&+"
        Me.btn_rechts.UseVisualStyleBackColor = False
        '
        'btn_Rueckgaengig
        '
        Me.btn_Rueckgaengig.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Rueckgaengig.Enabled = False
        Me.btn_Rueckgaengig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Rueckgaengig.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Rueckgaengig.ForeColor = System.Drawing.Color.White
        Me.btn_Rueckgaengig.Location = New System.Drawing.Point(705, 12)
        Me.btn_Rueckgaengig.Name = "btn_Rueckgaengig"
        Me.btn_Rueckgaengig.Size = New System.Drawing.Size(85, 54)
        Me.btn_Rueckgaengig.TabIndex = 15
        Me.btn_Rueckgaengig.Text = "löschen retour  &/"
        Me.btn_Rueckgaengig.UseVisualStyleBackColor = False
        '
        'btn_loeschen
        '
        Me.btn_loeschen.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_loeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loeschen.ForeColor = System.Drawing.Color.White
        Me.btn_loeschen.Location = New System.Drawing.Point(795, 12)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New System.Drawing.Size(138, 54)
        Me.btn_loeschen.TabIndex = 14
        Me.btn_loeschen.Text = "gestrichene entfernen"
        Me.btn_loeschen.UseVisualStyleBackColor = False
        '
        'btn_beenden
        '
        Me.btn_beenden.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_beenden.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_beenden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_beenden.ForeColor = System.Drawing.Color.White
        Me.btn_beenden.Image = My.Resources.Resources.undo_roterhintergrund
        Me.btn_beenden.Location = New System.Drawing.Point(937, 12)
        Me.btn_beenden.Name = "btn_beenden"
        Me.btn_beenden.Size = New System.Drawing.Size(42, 54)
        Me.btn_beenden.TabIndex = 0
        Me.btn_beenden.UseVisualStyleBackColor = False
        '
        'lbl_seite
        '
        Me.lbl_seite.AutoSize = True
        Me.lbl_seite.Font = New System.Drawing.Font("Microsoft YaHei UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_seite.Location = New System.Drawing.Point(524, 64)
        Me.lbl_seite.Name = "lbl_seite"
        Me.lbl_seite.Size = New System.Drawing.Size(42, 16)
        Me.lbl_seite.TabIndex = 19
        Me.lbl_seite.Text = "Seite 1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'PictureBox_Communication
        '
        Me.PictureBox_Communication.Image = My.Resources.Resources.aktualisieren
        Me.PictureBox_Communication.Location = New System.Drawing.Point(247, 15)
        Me.PictureBox_Communication.Name = "PictureBox_Communication"
        Me.PictureBox_Communication.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox_Communication.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Communication.TabIndex = 188
        Me.PictureBox_Communication.TabStop = False
        Me.PictureBox_Communication.Visible = False
        '
        'frm_FerndisplayHauptForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1755, 802)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Panel_weiss)
        Me.Controls.Add(Me.Panel_Bonansicht)
        Me.Controls.Add(Me.Panel_Listenansicht)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_FerndisplayHauptForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_FerndisplayHauptForm"
        Me.Panel_Bonansicht.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel_Mengenliste.ResumeLayout(False)
        Me.Panel_Mengenliste.PerformLayout()
        Me.PanelBon12.ResumeLayout(False)
        Me.PanelUnten12.ResumeLayout(False)
        Me.PanelUnten12.PerformLayout()
        Me.PanelOben12.ResumeLayout(False)
        Me.PanelOben12.PerformLayout()
        Me.PanelBon11.ResumeLayout(False)
        Me.PanelUnten11.ResumeLayout(False)
        Me.PanelUnten11.PerformLayout()
        Me.PanelOben11.ResumeLayout(False)
        Me.PanelOben11.PerformLayout()
        Me.PanelBon10.ResumeLayout(False)
        Me.PanelUnten10.ResumeLayout(False)
        Me.PanelUnten10.PerformLayout()
        Me.PanelOben10.ResumeLayout(False)
        Me.PanelOben10.PerformLayout()
        Me.PanelBon9.ResumeLayout(False)
        Me.PanelUnten9.ResumeLayout(False)
        Me.PanelUnten9.PerformLayout()
        Me.PanelOben9.ResumeLayout(False)
        Me.PanelOben9.PerformLayout()
        Me.PanelBon8.ResumeLayout(False)
        Me.PanelUnten8.ResumeLayout(False)
        Me.PanelUnten8.PerformLayout()
        Me.PanelOben8.ResumeLayout(False)
        Me.PanelOben8.PerformLayout()
        Me.PanelBon7.ResumeLayout(False)
        Me.PanelUnten7.ResumeLayout(False)
        Me.PanelUnten7.PerformLayout()
        Me.PanelOben7.ResumeLayout(False)
        Me.PanelOben7.PerformLayout()
        Me.PanelBon6.ResumeLayout(False)
        Me.PanelUnten6.ResumeLayout(False)
        Me.PanelUnten6.PerformLayout()
        Me.PanelOben6.ResumeLayout(False)
        Me.PanelOben6.PerformLayout()
        Me.PanelBon5.ResumeLayout(False)
        Me.PanelUnten5.ResumeLayout(False)
        Me.PanelUnten5.PerformLayout()
        Me.PanelOben5.ResumeLayout(False)
        Me.PanelOben5.PerformLayout()
        Me.PanelBon4.ResumeLayout(False)
        Me.PanelUnten4.ResumeLayout(False)
        Me.PanelUnten4.PerformLayout()
        Me.PanelOben4.ResumeLayout(False)
        Me.PanelOben4.PerformLayout()
        Me.PanelBon3.ResumeLayout(False)
        Me.PanelUnten3.ResumeLayout(False)
        Me.PanelUnten3.PerformLayout()
        Me.PanelOben3.ResumeLayout(False)
        Me.PanelOben3.PerformLayout()
        Me.PanelBon2.ResumeLayout(False)
        Me.PanelUnten2.ResumeLayout(False)
        Me.PanelUnten2.PerformLayout()
        Me.PanelOben2.ResumeLayout(False)
        Me.PanelOben2.PerformLayout()
        Me.PanelBon1.ResumeLayout(False)
        Me.PanelUnten1.ResumeLayout(False)
        Me.PanelUnten1.PerformLayout()
        Me.PanelOben1.ResumeLayout(False)
        Me.PanelOben1.PerformLayout()
        Me.Panel_Listenansicht.ResumeLayout(False)
        Me.Panel_weiss.ResumeLayout(False)
        Me.Panel_weiss.PerformLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Communication, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
