Partial Class frm_hauptform
    Inherits System.Windows.Forms.Form

   
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_hauptform))
        Me.Button_Plan5 = New System.Windows.Forms.Button()
        Me.Button_Plan4 = New System.Windows.Forms.Button()
        Me.Button_Plan3 = New System.Windows.Forms.Button()
        Me.Button_Plan2 = New System.Windows.Forms.Button()
        Me.Button_Abmelden = New System.Windows.Forms.Button()
        Me.Button_Plan1 = New System.Windows.Forms.Button()
        Me.Button_offenetische = New System.Windows.Forms.Button()
        Me.lbl_status = New System.Windows.Forms.Label()
        Me.lbl_datum = New System.Windows.Forms.Label()
        Me.Panel_Tastenfeld = New System.Windows.Forms.Panel()
        Me.btn_benutzer8 = New System.Windows.Forms.Button()
        Me.btn_benutzer7 = New System.Windows.Forms.Button()
        Me.btn_benutzer6 = New System.Windows.Forms.Button()
        Me.btn_benutzer5 = New System.Windows.Forms.Button()
        Me.btn_benutzer4 = New System.Windows.Forms.Button()
        Me.btn_benutzer3 = New System.Windows.Forms.Button()
        Me.btn_benutzer2 = New System.Windows.Forms.Button()
        Me.btn_benutzer1 = New System.Windows.Forms.Button()
        Me.btn_Ok = New System.Windows.Forms.Button()
        Me.btn_0 = New System.Windows.Forms.Button()
        Me.btn_9 = New System.Windows.Forms.Button()
        Me.btn_8 = New System.Windows.Forms.Button()
        Me.btn_7 = New System.Windows.Forms.Button()
        Me.btn_6 = New System.Windows.Forms.Button()
        Me.btn_5 = New System.Windows.Forms.Button()
        Me.btn_4 = New System.Windows.Forms.Button()
        Me.btn_3 = New System.Windows.Forms.Button()
        Me.btn_2 = New System.Windows.Forms.Button()
        Me.btn_1 = New System.Windows.Forms.Button()
        Me.Timer_Uhrzeit = New System.Windows.Forms.Timer(Me.components)
        Me.btn_focus = New System.Windows.Forms.Button()
        Me.Panel_TischlisteManuell = New System.Windows.Forms.Panel()
        Me.Button_NurEigeneTischeAnzeigen = New System.Windows.Forms.Button()
        Me.Button_StammgaesteAnzeigen = New System.Windows.Forms.Button()
        Me.Label_Tischnummer = New System.Windows.Forms.Label()
        Me.btn_EingabeLoeschen = New System.Windows.Forms.Button()
        Me.btn_TischOeffnen = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel_Kundenkarte = New System.Windows.Forms.Panel()
        Me.btn_KundenkarteSofortverkauf = New System.Windows.Forms.Button()
        Me.lbl_KunuPunkte = New System.Windows.Forms.Label()
        Me.btn_KundenkarteSchliessen = New System.Windows.Forms.Button()
        Me.lbl_KunuSumme = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_KunuNummer = New System.Windows.Forms.Label()
        Me.lbl_KunuAdresse = New System.Windows.Forms.Label()
        Me.lbl_KunuName = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Panel_Oben = New System.Windows.Forms.Panel()
        Me.Panel_ObenMitte = New System.Windows.Forms.Panel()
        Me.Label_MergePortOrderAnzahl = New System.Windows.Forms.Label()
        Me.PictureBox_MergePort = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Fiskalmodul = New System.Windows.Forms.PictureBox()
        Me.Button_Funktionen = New System.Windows.Forms.Button()
        Me.Button_Berichte = New System.Windows.Forms.Button()
        Me.Picture_Fingerprint = New System.Windows.Forms.PictureBox()
        Me.Panel_Uhrzeit = New System.Windows.Forms.Panel()
        Me.pic_bonitflexX = New System.Windows.Forms.PictureBox()
        Me.Panel_Berichte = New System.Windows.Forms.Panel()
        Me.Button_Betriebsuebersicht = New System.Windows.Forms.Button()
        Me.Button_Berichte_Lagerzugang = New System.Windows.Forms.Button()
        Me.Button_Berichte_Lagerstandliste = New System.Windows.Forms.Button()
        Me.Button_Berichte_Mitarbeiterbericht = New System.Windows.Forms.Button()
        Me.Button_Berichte_Tagesbericht = New System.Windows.Forms.Button()
        Me.Panel_Funktionen = New System.Windows.Forms.Panel()
        Me.Button_MergePortMenue = New System.Windows.Forms.Button()
        Me.Button_Funktionen_Rechnung = New System.Windows.Forms.Button()
        Me.Button_Funktionen_Terminplaner = New System.Windows.Forms.Button()
        Me.Button_Funktionen_Beenden = New System.Windows.Forms.Button()
        Me.Button_Funktionen_Backoffice = New System.Windows.Forms.Button()
        Me.Button_Funktion_TischUmsetzen = New System.Windows.Forms.Button()
        Me.Button_Funktionen_Infobeleg = New System.Windows.Forms.Button()
        Me.Button_Funktionen_ArbeitszeitAbmelden = New System.Windows.Forms.Button()
        Me.Button_Funktionen_ArbeitszeiAnmelden = New System.Windows.Forms.Button()
        Me.Button_Funktionen_Nachdruck = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_Tischplan = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TischplanBearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TischeBearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TischbuttonGrößeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KleinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroßToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Unten_Mitte = New System.Windows.Forms.Panel()
        Me.Panel_Fiscal = New System.Windows.Forms.Panel()
        Me.Button_Kontrollbeleg = New System.Windows.Forms.Button()
        Me.Button_FiscalSchliessen = New System.Windows.Forms.Button()
        Me.PictureBox_Fiscal = New System.Windows.Forms.PictureBox()
        Me.Label_Fiscalzeile3 = New System.Windows.Forms.Label()
        Me.Label_Fiscalzeile2 = New System.Windows.Forms.Label()
        Me.Label_Fiscalzeile1 = New System.Windows.Forms.Label()
        Me.Label_FiscalTitel = New System.Windows.Forms.Label()
        Me.Panel_Mergeport = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip_MergePort = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZeigeRohdatenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_MergePortLieferPLUS = New System.Windows.Forms.Panel()
        Me.PictureBox_MPClosePrice = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_MergePortResetZeit = New System.Windows.Forms.Button()
        Me.Button_MergePortPLUS = New System.Windows.Forms.Button()
        Me.Button_MergePortMINUS = New System.Windows.Forms.Button()
        Me.Button_MergePortVerzoegert = New System.Windows.Forms.Button()
        Me.Button_MergePortBestellzettel2 = New System.Windows.Forms.Button()
        Me.Button_MergePortBestellzettel1 = New System.Windows.Forms.Button()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button_MergePortMehr = New System.Windows.Forms.Button()
        Me.Panel_Progressbar = New System.Windows.Forms.Panel()
        Me.Button_MergePort_HeuteOffen = New System.Windows.Forms.Button()
        Me.Button_MergePort_Archiv = New System.Windows.Forms.Button()
        Me.Button_MergePortAblehnen = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ListView_MergePort_Kunde = New System.Windows.Forms.ListView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_Devicer = New System.Windows.Forms.Panel()
        Me.ListView_MergePort_Bestellung = New System.Windows.Forms.ListView()
        Me.Label_MergePortBestellNummer = New System.Windows.Forms.Label()
        Me.ListView_MergePort_Bestelluebersicht = New System.Windows.Forms.ListView()
        Me.Button_MergePortRechnung_Karte = New System.Windows.Forms.Button()
        Me.Button_MergePortRechnung_Plattform = New System.Windows.Forms.Button()
        Me.Button_MergePortArchivieren = New System.Windows.Forms.Button()
        Me.Button_MergePortRechnung_Bar = New System.Windows.Forms.Button()
        Me.Button_MergePortBestellzettel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListView_MergePort_Offen = New System.Windows.Forms.ListView()
        Me.Button_MergePortBeenden = New System.Windows.Forms.Button()
        Me.Label_ArtDerMergePortBestellungen = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Timer_Mergeport = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_Tastenfeld.SuspendLayout()
        Me.Panel_TischlisteManuell.SuspendLayout()
        Me.Panel_Kundenkarte.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Oben.SuspendLayout()
        Me.Panel_ObenMitte.SuspendLayout()
        CType(Me.PictureBox_MergePort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Fiskalmodul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture_Fingerprint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Uhrzeit.SuspendLayout()
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Berichte.SuspendLayout()
        Me.Panel_Funktionen.SuspendLayout()
        Me.ContextMenuStrip_Tischplan.SuspendLayout()
        Me.Panel_Unten_Mitte.SuspendLayout()
        Me.Panel_Fiscal.SuspendLayout()
        CType(Me.PictureBox_Fiscal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Mergeport.SuspendLayout()
        Me.ContextMenuStrip_MergePort.SuspendLayout()
        Me.Panel_MergePortLieferPLUS.SuspendLayout()
        CType(Me.PictureBox_MPClosePrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_Plan5
        '
        Me.Button_Plan5.BackColor = System.Drawing.Color.White
        Me.Button_Plan5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button_Plan5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button_Plan5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Plan5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Plan5.Location = New System.Drawing.Point(705, 0)
        Me.Button_Plan5.Name = "Button_Plan5"
        Me.Button_Plan5.Size = New System.Drawing.Size(142, 70)
        Me.Button_Plan5.TabIndex = 17
        Me.Button_Plan5.Text = "Stammgast"
        Me.Button_Plan5.UseVisualStyleBackColor = False
        '
        'Button_Plan4
        '
        Me.Button_Plan4.BackColor = System.Drawing.Color.White
        Me.Button_Plan4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button_Plan4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button_Plan4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Plan4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Plan4.Location = New System.Drawing.Point(564, 0)
        Me.Button_Plan4.Name = "Button_Plan4"
        Me.Button_Plan4.Size = New System.Drawing.Size(142, 70)
        Me.Button_Plan4.TabIndex = 15
        Me.Button_Plan4.Text = "Lobby"
        Me.Button_Plan4.UseVisualStyleBackColor = False
        '
        'Button_Plan3
        '
        Me.Button_Plan3.BackColor = System.Drawing.Color.White
        Me.Button_Plan3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button_Plan3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button_Plan3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Plan3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Plan3.Location = New System.Drawing.Point(423, 0)
        Me.Button_Plan3.Name = "Button_Plan3"
        Me.Button_Plan3.Size = New System.Drawing.Size(142, 70)
        Me.Button_Plan3.TabIndex = 14
        Me.Button_Plan3.Text = "Bar"
        Me.Button_Plan3.UseVisualStyleBackColor = False
        '
        'Button_Plan2
        '
        Me.Button_Plan2.BackColor = System.Drawing.Color.White
        Me.Button_Plan2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button_Plan2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button_Plan2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Plan2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Plan2.Location = New System.Drawing.Point(282, 0)
        Me.Button_Plan2.Name = "Button_Plan2"
        Me.Button_Plan2.Size = New System.Drawing.Size(142, 70)
        Me.Button_Plan2.TabIndex = 13
        Me.Button_Plan2.Text = "Cafe"
        Me.Button_Plan2.UseVisualStyleBackColor = False
        '
        'Button_Abmelden
        '
        Me.Button_Abmelden.BackColor = System.Drawing.Color.LightGray
        Me.Button_Abmelden.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Button_Abmelden.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button_Abmelden.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button_Abmelden.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Abmelden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Abmelden.ForeColor = System.Drawing.Color.White
        Me.Button_Abmelden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Abmelden.Location = New System.Drawing.Point(846, 0)
        Me.Button_Abmelden.Name = "Button_Abmelden"
        Me.Button_Abmelden.Size = New System.Drawing.Size(178, 70)
        Me.Button_Abmelden.TabIndex = 6
        Me.Button_Abmelden.Text = "bitte anmelden"
        Me.Button_Abmelden.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Abmelden.UseVisualStyleBackColor = False
        '
        'Button_Plan1
        '
        Me.Button_Plan1.BackColor = System.Drawing.Color.White
        Me.Button_Plan1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button_Plan1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button_Plan1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Plan1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Plan1.Location = New System.Drawing.Point(141, 0)
        Me.Button_Plan1.Name = "Button_Plan1"
        Me.Button_Plan1.Size = New System.Drawing.Size(142, 70)
        Me.Button_Plan1.TabIndex = 12
        Me.Button_Plan1.Text = "Restaurant"
        Me.Button_Plan1.UseVisualStyleBackColor = False
        '
        'Button_offenetische
        '
        Me.Button_offenetische.BackColor = System.Drawing.Color.White
        Me.Button_offenetische.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button_offenetische.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button_offenetische.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_offenetische.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_offenetische.Location = New System.Drawing.Point(0, 0)
        Me.Button_offenetische.Name = "Button_offenetische"
        Me.Button_offenetische.Size = New System.Drawing.Size(142, 70)
        Me.Button_offenetische.TabIndex = 10
        Me.Button_offenetische.Text = "Alle Tische"
        Me.Button_offenetische.UseVisualStyleBackColor = False
        '
        'lbl_status
        '
        Me.lbl_status.BackColor = System.Drawing.Color.White
        Me.lbl_status.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_status.ForeColor = System.Drawing.Color.Black
        Me.lbl_status.Location = New System.Drawing.Point(7, 1)
        Me.lbl_status.Name = "lbl_status"
        Me.lbl_status.Size = New System.Drawing.Size(316, 19)
        Me.lbl_status.TabIndex = 21
        Me.lbl_status.Text = "Benutzeranmeldung erforderlich"
        Me.lbl_status.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_datum
        '
        Me.lbl_datum.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_datum.Location = New System.Drawing.Point(11, 19)
        Me.lbl_datum.Name = "lbl_datum"
        Me.lbl_datum.Size = New System.Drawing.Size(312, 20)
        Me.lbl_datum.TabIndex = 19
        Me.lbl_datum.Text = "Donnerstag, 14. Dezember 2013"
        Me.lbl_datum.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel_Tastenfeld
        '
        Me.Panel_Tastenfeld.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_benutzer8)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_benutzer7)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_benutzer6)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_benutzer5)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_benutzer4)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_benutzer3)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_benutzer2)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_benutzer1)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_Ok)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_0)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_9)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_8)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_7)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_6)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_5)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_4)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_3)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_2)
        Me.Panel_Tastenfeld.Controls.Add(Me.btn_1)
        Me.Panel_Tastenfeld.Location = New System.Drawing.Point(1427, 51)
        Me.Panel_Tastenfeld.Name = "Panel_Tastenfeld"
        Me.Panel_Tastenfeld.Size = New System.Drawing.Size(848, 348)
        Me.Panel_Tastenfeld.TabIndex = 16
        '
        'btn_benutzer8
        '
        Me.btn_benutzer8.BackColor = System.Drawing.Color.White
        Me.btn_benutzer8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_benutzer8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_benutzer8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_benutzer8.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_benutzer8.Location = New System.Drawing.Point(600, 255)
        Me.btn_benutzer8.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_benutzer8.Name = "btn_benutzer8"
        Me.btn_benutzer8.Size = New System.Drawing.Size(237, 80)
        Me.btn_benutzer8.TabIndex = 30
        Me.btn_benutzer8.Text = "Hr. Lindner"
        Me.btn_benutzer8.UseVisualStyleBackColor = False
        Me.btn_benutzer8.Visible = False
        '
        'btn_benutzer7
        '
        Me.btn_benutzer7.BackColor = System.Drawing.Color.White
        Me.btn_benutzer7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_benutzer7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_benutzer7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_benutzer7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_benutzer7.Location = New System.Drawing.Point(600, 173)
        Me.btn_benutzer7.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_benutzer7.Name = "btn_benutzer7"
        Me.btn_benutzer7.Size = New System.Drawing.Size(237, 80)
        Me.btn_benutzer7.TabIndex = 29
        Me.btn_benutzer7.Text = "Fr. Sommer"
        Me.btn_benutzer7.UseVisualStyleBackColor = False
        Me.btn_benutzer7.Visible = False
        '
        'btn_benutzer6
        '
        Me.btn_benutzer6.BackColor = System.Drawing.Color.White
        Me.btn_benutzer6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_benutzer6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_benutzer6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_benutzer6.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_benutzer6.Location = New System.Drawing.Point(600, 91)
        Me.btn_benutzer6.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_benutzer6.Name = "btn_benutzer6"
        Me.btn_benutzer6.Size = New System.Drawing.Size(237, 80)
        Me.btn_benutzer6.TabIndex = 28
        Me.btn_benutzer6.Text = "Karl-Heinz"
        Me.btn_benutzer6.UseVisualStyleBackColor = False
        Me.btn_benutzer6.Visible = False
        '
        'btn_benutzer5
        '
        Me.btn_benutzer5.BackColor = System.Drawing.Color.White
        Me.btn_benutzer5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_benutzer5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_benutzer5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_benutzer5.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_benutzer5.Location = New System.Drawing.Point(600, 9)
        Me.btn_benutzer5.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_benutzer5.Name = "btn_benutzer5"
        Me.btn_benutzer5.Size = New System.Drawing.Size(237, 80)
        Me.btn_benutzer5.TabIndex = 27
        Me.btn_benutzer5.Text = "Markus"
        Me.btn_benutzer5.UseVisualStyleBackColor = False
        Me.btn_benutzer5.Visible = False
        '
        'btn_benutzer4
        '
        Me.btn_benutzer4.BackColor = System.Drawing.Color.White
        Me.btn_benutzer4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_benutzer4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_benutzer4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_benutzer4.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_benutzer4.Location = New System.Drawing.Point(361, 255)
        Me.btn_benutzer4.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_benutzer4.Name = "btn_benutzer4"
        Me.btn_benutzer4.Size = New System.Drawing.Size(237, 80)
        Me.btn_benutzer4.TabIndex = 26
        Me.btn_benutzer4.Text = "Petra"
        Me.btn_benutzer4.UseVisualStyleBackColor = False
        Me.btn_benutzer4.Visible = False
        '
        'btn_benutzer3
        '
        Me.btn_benutzer3.BackColor = System.Drawing.Color.White
        Me.btn_benutzer3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_benutzer3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_benutzer3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_benutzer3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_benutzer3.Location = New System.Drawing.Point(361, 173)
        Me.btn_benutzer3.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_benutzer3.Name = "btn_benutzer3"
        Me.btn_benutzer3.Size = New System.Drawing.Size(237, 80)
        Me.btn_benutzer3.TabIndex = 25
        Me.btn_benutzer3.Text = "Monika"
        Me.btn_benutzer3.UseVisualStyleBackColor = False
        Me.btn_benutzer3.Visible = False
        '
        'btn_benutzer2
        '
        Me.btn_benutzer2.BackColor = System.Drawing.Color.White
        Me.btn_benutzer2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_benutzer2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_benutzer2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_benutzer2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_benutzer2.Location = New System.Drawing.Point(361, 91)
        Me.btn_benutzer2.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_benutzer2.Name = "btn_benutzer2"
        Me.btn_benutzer2.Size = New System.Drawing.Size(237, 80)
        Me.btn_benutzer2.TabIndex = 24
        Me.btn_benutzer2.Tag = "2"
        Me.btn_benutzer2.Text = "Gabi"
        Me.btn_benutzer2.UseVisualStyleBackColor = False
        Me.btn_benutzer2.Visible = False
        '
        'btn_benutzer1
        '
        Me.btn_benutzer1.BackColor = System.Drawing.Color.White
        Me.btn_benutzer1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_benutzer1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_benutzer1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_benutzer1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_benutzer1.Location = New System.Drawing.Point(361, 9)
        Me.btn_benutzer1.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_benutzer1.Name = "btn_benutzer1"
        Me.btn_benutzer1.Size = New System.Drawing.Size(237, 80)
        Me.btn_benutzer1.TabIndex = 23
        Me.btn_benutzer1.Tag = "1"
        Me.btn_benutzer1.Text = "Georg"
        Me.btn_benutzer1.UseVisualStyleBackColor = False
        Me.btn_benutzer1.Visible = False
        '
        'btn_Ok
        '
        Me.btn_Ok.BackColor = System.Drawing.Color.White
        Me.btn_Ok.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_Ok.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_Ok.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_Ok.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Ok.Location = New System.Drawing.Point(114, 255)
        Me.btn_Ok.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_Ok.Name = "btn_Ok"
        Me.btn_Ok.Size = New System.Drawing.Size(202, 80)
        Me.btn_Ok.TabIndex = 21
        Me.btn_Ok.Text = "Benutzer Anmelden"
        Me.btn_Ok.UseVisualStyleBackColor = False
        '
        'btn_0
        '
        Me.btn_0.BackColor = System.Drawing.Color.White
        Me.btn_0.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_0.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_0.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_0.Location = New System.Drawing.Point(12, 255)
        Me.btn_0.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_0.Name = "btn_0"
        Me.btn_0.Size = New System.Drawing.Size(100, 80)
        Me.btn_0.TabIndex = 20
        Me.btn_0.Text = "0"
        Me.btn_0.UseVisualStyleBackColor = False
        '
        'btn_9
        '
        Me.btn_9.BackColor = System.Drawing.Color.White
        Me.btn_9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_9.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_9.Location = New System.Drawing.Point(216, 9)
        Me.btn_9.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Size = New System.Drawing.Size(100, 80)
        Me.btn_9.TabIndex = 19
        Me.btn_9.Text = "9"
        Me.btn_9.UseVisualStyleBackColor = False
        '
        'btn_8
        '
        Me.btn_8.BackColor = System.Drawing.Color.White
        Me.btn_8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_8.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_8.Location = New System.Drawing.Point(114, 9)
        Me.btn_8.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Size = New System.Drawing.Size(100, 80)
        Me.btn_8.TabIndex = 18
        Me.btn_8.Text = "8"
        Me.btn_8.UseVisualStyleBackColor = False
        '
        'btn_7
        '
        Me.btn_7.BackColor = System.Drawing.Color.White
        Me.btn_7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_7.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_7.Location = New System.Drawing.Point(12, 9)
        Me.btn_7.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Size = New System.Drawing.Size(100, 80)
        Me.btn_7.TabIndex = 17
        Me.btn_7.Text = "7"
        Me.btn_7.UseVisualStyleBackColor = False
        '
        'btn_6
        '
        Me.btn_6.BackColor = System.Drawing.Color.White
        Me.btn_6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_6.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_6.Location = New System.Drawing.Point(216, 91)
        Me.btn_6.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Size = New System.Drawing.Size(100, 80)
        Me.btn_6.TabIndex = 16
        Me.btn_6.Text = "6"
        Me.btn_6.UseVisualStyleBackColor = False
        '
        'btn_5
        '
        Me.btn_5.BackColor = System.Drawing.Color.White
        Me.btn_5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_5.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_5.Location = New System.Drawing.Point(114, 91)
        Me.btn_5.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(100, 80)
        Me.btn_5.TabIndex = 15
        Me.btn_5.Text = "5"
        Me.btn_5.UseVisualStyleBackColor = False
        '
        'btn_4
        '
        Me.btn_4.BackColor = System.Drawing.Color.White
        Me.btn_4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_4.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_4.Location = New System.Drawing.Point(12, 91)
        Me.btn_4.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(100, 80)
        Me.btn_4.TabIndex = 14
        Me.btn_4.Text = "4"
        Me.btn_4.UseVisualStyleBackColor = False
        '
        'btn_3
        '
        Me.btn_3.BackColor = System.Drawing.Color.White
        Me.btn_3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_3.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_3.Location = New System.Drawing.Point(216, 173)
        Me.btn_3.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(100, 80)
        Me.btn_3.TabIndex = 13
        Me.btn_3.Text = "3"
        Me.btn_3.UseVisualStyleBackColor = False
        '
        'btn_2
        '
        Me.btn_2.BackColor = System.Drawing.Color.White
        Me.btn_2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_2.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_2.Location = New System.Drawing.Point(114, 173)
        Me.btn_2.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(100, 80)
        Me.btn_2.TabIndex = 12
        Me.btn_2.Text = "2"
        Me.btn_2.UseVisualStyleBackColor = False
        '
        'btn_1
        '
        Me.btn_1.BackColor = System.Drawing.Color.White
        Me.btn_1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_1.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_1.Location = New System.Drawing.Point(12, 173)
        Me.btn_1.Margin = New System.Windows.Forms.Padding(1)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(100, 80)
        Me.btn_1.TabIndex = 11
        Me.btn_1.Text = "1"
        Me.btn_1.UseVisualStyleBackColor = False
        '
        'Timer_Uhrzeit
        '
        Me.Timer_Uhrzeit.Enabled = True
        Me.Timer_Uhrzeit.Interval = 1000
        '
        'btn_focus
        '
        Me.btn_focus.Location = New System.Drawing.Point(-26, 83)
        Me.btn_focus.Name = "btn_focus"
        Me.btn_focus.Size = New System.Drawing.Size(18, 30)
        Me.btn_focus.TabIndex = 0
        Me.btn_focus.Text = "Focus"
        Me.btn_focus.UseVisualStyleBackColor = True
        '
        'Panel_TischlisteManuell
        '
        Me.Panel_TischlisteManuell.BackColor = System.Drawing.Color.White
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button_NurEigeneTischeAnzeigen)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button_StammgaesteAnzeigen)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Label_Tischnummer)
        Me.Panel_TischlisteManuell.Controls.Add(Me.btn_EingabeLoeschen)
        Me.Panel_TischlisteManuell.Controls.Add(Me.btn_TischOeffnen)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button16)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button15)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button14)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button13)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button12)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button11)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button10)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button9)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button7)
        Me.Panel_TischlisteManuell.Controls.Add(Me.Button1)
        Me.Panel_TischlisteManuell.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Panel_TischlisteManuell.Location = New System.Drawing.Point(10, 84)
        Me.Panel_TischlisteManuell.Name = "Panel_TischlisteManuell"
        Me.Panel_TischlisteManuell.Size = New System.Drawing.Size(324, 606)
        Me.Panel_TischlisteManuell.TabIndex = 21
        Me.Panel_TischlisteManuell.Visible = False
        '
        'Button_NurEigeneTischeAnzeigen
        '
        Me.Button_NurEigeneTischeAnzeigen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_NurEigeneTischeAnzeigen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_NurEigeneTischeAnzeigen.Image = My.Resources.Resources.TischDunkel16
        Me.Button_NurEigeneTischeAnzeigen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_NurEigeneTischeAnzeigen.Location = New System.Drawing.Point(12, 446)
        Me.Button_NurEigeneTischeAnzeigen.Name = "Button_NurEigeneTischeAnzeigen"
        Me.Button_NurEigeneTischeAnzeigen.Size = New System.Drawing.Size(304, 50)
        Me.Button_NurEigeneTischeAnzeigen.TabIndex = 64
        Me.Button_NurEigeneTischeAnzeigen.Text = " belegte Tische von xxx"
        Me.Button_NurEigeneTischeAnzeigen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_NurEigeneTischeAnzeigen.UseVisualStyleBackColor = True
        '
        'Button_StammgaesteAnzeigen
        '
        Me.Button_StammgaesteAnzeigen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_StammgaesteAnzeigen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_StammgaesteAnzeigen.Image = My.Resources.Resources.Stammgast16
        Me.Button_StammgaesteAnzeigen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_StammgaesteAnzeigen.Location = New System.Drawing.Point(12, 393)
        Me.Button_StammgaesteAnzeigen.Name = "Button_StammgaesteAnzeigen"
        Me.Button_StammgaesteAnzeigen.Size = New System.Drawing.Size(304, 50)
        Me.Button_StammgaesteAnzeigen.TabIndex = 62
        Me.Button_StammgaesteAnzeigen.Text = " Stammgäste anzeigen"
        Me.Button_StammgaesteAnzeigen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_StammgaesteAnzeigen.UseVisualStyleBackColor = True
        '
        'Label_Tischnummer
        '
        Me.Label_Tischnummer.BackColor = System.Drawing.Color.White
        Me.Label_Tischnummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Tischnummer.Location = New System.Drawing.Point(15, 340)
        Me.Label_Tischnummer.Name = "Label_Tischnummer"
        Me.Label_Tischnummer.Size = New System.Drawing.Size(301, 50)
        Me.Label_Tischnummer.TabIndex = 24
        Me.Label_Tischnummer.Text = "Label1"
        Me.Label_Tischnummer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_EingabeLoeschen
        '
        Me.btn_EingabeLoeschen.BackColor = System.Drawing.Color.White
        Me.btn_EingabeLoeschen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_EingabeLoeschen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_EingabeLoeschen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EingabeLoeschen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_EingabeLoeschen.Image = My.Resources.Resources.papierkorbschwarz16hoch
        Me.btn_EingabeLoeschen.Location = New System.Drawing.Point(114, 257)
        Me.btn_EingabeLoeschen.Name = "btn_EingabeLoeschen"
        Me.btn_EingabeLoeschen.Size = New System.Drawing.Size(100, 80)
        Me.btn_EingabeLoeschen.TabIndex = 21
        Me.btn_EingabeLoeschen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_EingabeLoeschen.UseVisualStyleBackColor = False
        '
        'btn_TischOeffnen
        '
        Me.btn_TischOeffnen.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_TischOeffnen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_TischOeffnen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_TischOeffnen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_TischOeffnen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TischOeffnen.ForeColor = System.Drawing.Color.White
        Me.btn_TischOeffnen.Location = New System.Drawing.Point(216, 257)
        Me.btn_TischOeffnen.Name = "btn_TischOeffnen"
        Me.btn_TischOeffnen.Size = New System.Drawing.Size(100, 80)
        Me.btn_TischOeffnen.TabIndex = 20
        Me.btn_TischOeffnen.Text = "Tisch öffnen"
        Me.btn_TischOeffnen.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.White
        Me.Button16.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button16.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(12, 257)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(100, 80)
        Me.Button16.TabIndex = 19
        Me.Button16.Text = "0"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.White
        Me.Button15.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button15.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(216, 175)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(100, 80)
        Me.Button15.TabIndex = 18
        Me.Button15.Text = "3"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.White
        Me.Button14.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button14.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(114, 175)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(100, 80)
        Me.Button14.TabIndex = 17
        Me.Button14.Text = "2"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.White
        Me.Button13.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button13.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(12, 175)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(100, 80)
        Me.Button13.TabIndex = 16
        Me.Button13.Text = "1"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.White
        Me.Button12.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button12.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(216, 93)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(100, 80)
        Me.Button12.TabIndex = 15
        Me.Button12.Text = "6"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.White
        Me.Button11.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button11.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(114, 93)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(100, 80)
        Me.Button11.TabIndex = 14
        Me.Button11.Text = "5"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.White
        Me.Button10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(12, 93)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(100, 80)
        Me.Button10.TabIndex = 13
        Me.Button10.Text = "4"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.White
        Me.Button9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(216, 11)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(100, 80)
        Me.Button9.TabIndex = 12
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(114, 11)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(100, 80)
        Me.Button7.TabIndex = 11
        Me.Button7.Text = "8"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(12, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 80)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "7"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel_Kundenkarte
        '
        Me.Panel_Kundenkarte.BackColor = System.Drawing.Color.White
        Me.Panel_Kundenkarte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Kundenkarte.Controls.Add(Me.btn_KundenkarteSofortverkauf)
        Me.Panel_Kundenkarte.Controls.Add(Me.lbl_KunuPunkte)
        Me.Panel_Kundenkarte.Controls.Add(Me.btn_KundenkarteSchliessen)
        Me.Panel_Kundenkarte.Controls.Add(Me.lbl_KunuSumme)
        Me.Panel_Kundenkarte.Controls.Add(Me.PictureBox1)
        Me.Panel_Kundenkarte.Controls.Add(Me.lbl_KunuNummer)
        Me.Panel_Kundenkarte.Controls.Add(Me.lbl_KunuAdresse)
        Me.Panel_Kundenkarte.Controls.Add(Me.lbl_KunuName)
        Me.Panel_Kundenkarte.Controls.Add(Me.Label4)
        Me.Panel_Kundenkarte.Location = New System.Drawing.Point(1334, 558)
        Me.Panel_Kundenkarte.Name = "Panel_Kundenkarte"
        Me.Panel_Kundenkarte.Size = New System.Drawing.Size(550, 258)
        Me.Panel_Kundenkarte.TabIndex = 23
        Me.Panel_Kundenkarte.Visible = False
        '
        'btn_KundenkarteSofortverkauf
        '
        Me.btn_KundenkarteSofortverkauf.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_KundenkarteSofortverkauf.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_KundenkarteSofortverkauf.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_KundenkarteSofortverkauf.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_KundenkarteSofortverkauf.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_KundenkarteSofortverkauf.ForeColor = System.Drawing.Color.White
        Me.btn_KundenkarteSofortverkauf.Image = My.Resources.Resources.Kreditkarten
        Me.btn_KundenkarteSofortverkauf.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_KundenkarteSofortverkauf.Location = New System.Drawing.Point(20, 177)
        Me.btn_KundenkarteSofortverkauf.Name = "btn_KundenkarteSofortverkauf"
        Me.btn_KundenkarteSofortverkauf.Size = New System.Drawing.Size(347, 67)
        Me.btn_KundenkarteSofortverkauf.TabIndex = 32
        Me.btn_KundenkarteSofortverkauf.Text = " Sofortverkauf mit Kundenkarte"
        Me.btn_KundenkarteSofortverkauf.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_KundenkarteSofortverkauf.UseVisualStyleBackColor = False
        '
        'lbl_KunuPunkte
        '
        Me.lbl_KunuPunkte.AutoSize = True
        Me.lbl_KunuPunkte.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_KunuPunkte.Location = New System.Drawing.Point(17, 145)
        Me.lbl_KunuPunkte.Name = "lbl_KunuPunkte"
        Me.lbl_KunuPunkte.Size = New System.Drawing.Size(164, 19)
        Me.lbl_KunuPunkte.TabIndex = 31
        Me.lbl_KunuPunkte.Text = "Punktestand: 123 Punkte"
        '
        'btn_KundenkarteSchliessen
        '
        Me.btn_KundenkarteSchliessen.BackColor = System.Drawing.Color.White
        Me.btn_KundenkarteSchliessen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btn_KundenkarteSchliessen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btn_KundenkarteSchliessen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_KundenkarteSchliessen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.btn_KundenkarteSchliessen.Location = New System.Drawing.Point(373, 177)
        Me.btn_KundenkarteSchliessen.Name = "btn_KundenkarteSchliessen"
        Me.btn_KundenkarteSchliessen.Size = New System.Drawing.Size(155, 67)
        Me.btn_KundenkarteSchliessen.TabIndex = 30
        Me.btn_KundenkarteSchliessen.Text = "schließen"
        Me.btn_KundenkarteSchliessen.UseVisualStyleBackColor = False
        '
        'lbl_KunuSumme
        '
        Me.lbl_KunuSumme.AutoSize = True
        Me.lbl_KunuSumme.BackColor = System.Drawing.Color.Transparent
        Me.lbl_KunuSumme.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_KunuSumme.ForeColor = System.Drawing.Color.Red
        Me.lbl_KunuSumme.Location = New System.Drawing.Point(16, 118)
        Me.lbl_KunuSumme.Name = "lbl_KunuSumme"
        Me.lbl_KunuSumme.Size = New System.Drawing.Size(158, 22)
        Me.lbl_KunuSumme.TabIndex = 29
        Me.lbl_KunuSumme.Text = "Guthaben: € 89,10"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = My.Resources.Resources.kundenkarte_schwarz
        Me.PictureBox1.Location = New System.Drawing.Point(444, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(84, 67)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 28
        Me.PictureBox1.TabStop = False
        '
        'lbl_KunuNummer
        '
        Me.lbl_KunuNummer.AutoSize = True
        Me.lbl_KunuNummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_KunuNummer.Location = New System.Drawing.Point(17, 91)
        Me.lbl_KunuNummer.Name = "lbl_KunuNummer"
        Me.lbl_KunuNummer.Size = New System.Drawing.Size(367, 19)
        Me.lbl_KunuNummer.TabIndex = 27
        Me.lbl_KunuNummer.Text = "Kundennummer 5349867 | Kartennnummer: 1458798546"
        '
        'lbl_KunuAdresse
        '
        Me.lbl_KunuAdresse.AutoSize = True
        Me.lbl_KunuAdresse.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_KunuAdresse.Location = New System.Drawing.Point(17, 71)
        Me.lbl_KunuAdresse.Name = "lbl_KunuAdresse"
        Me.lbl_KunuAdresse.Size = New System.Drawing.Size(270, 19)
        Me.lbl_KunuAdresse.TabIndex = 26
        Me.lbl_KunuAdresse.Text = "Irgendwo-Huber-Straße 123, 12334 Berlin"
        '
        'lbl_KunuName
        '
        Me.lbl_KunuName.AutoSize = True
        Me.lbl_KunuName.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_KunuName.Location = New System.Drawing.Point(17, 50)
        Me.lbl_KunuName.Name = "lbl_KunuName"
        Me.lbl_KunuName.Size = New System.Drawing.Size(111, 19)
        Me.lbl_KunuName.TabIndex = 25
        Me.lbl_KunuName.Text = "Erika Lindner"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(299, 28)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Kundenkarten Information"
        '
        'SerialPort1
        '
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.PortName = "COM4"
        Me.SerialPort1.ReadBufferSize = 2048
        '
        'Panel_Oben
        '
        Me.Panel_Oben.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Oben.Controls.Add(Me.Panel_ObenMitte)
        Me.Panel_Oben.Controls.Add(Me.Panel_Uhrzeit)
        Me.Panel_Oben.Controls.Add(Me.pic_bonitflexX)
        Me.Panel_Oben.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Oben.Name = "Panel_Oben"
        Me.Panel_Oben.Size = New System.Drawing.Size(1292, 45)
        Me.Panel_Oben.TabIndex = 25
        '
        'Panel_ObenMitte
        '
        Me.Panel_ObenMitte.BackColor = System.Drawing.Color.White
        Me.Panel_ObenMitte.Controls.Add(Me.Label_MergePortOrderAnzahl)
        Me.Panel_ObenMitte.Controls.Add(Me.PictureBox_MergePort)
        Me.Panel_ObenMitte.Controls.Add(Me.PictureBox_Fiskalmodul)
        Me.Panel_ObenMitte.Controls.Add(Me.Button_Funktionen)
        Me.Panel_ObenMitte.Controls.Add(Me.Button_Berichte)
        Me.Panel_ObenMitte.Controls.Add(Me.Picture_Fingerprint)
        Me.Panel_ObenMitte.Location = New System.Drawing.Point(311, 3)
        Me.Panel_ObenMitte.Name = "Panel_ObenMitte"
        Me.Panel_ObenMitte.Size = New System.Drawing.Size(382, 40)
        Me.Panel_ObenMitte.TabIndex = 61
        '
        'Label_MergePortOrderAnzahl
        '
        Me.Label_MergePortOrderAnzahl.BackColor = System.Drawing.Color.OrangeRed
        Me.Label_MergePortOrderAnzahl.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MergePortOrderAnzahl.ForeColor = System.Drawing.Color.White
        Me.Label_MergePortOrderAnzahl.Location = New System.Drawing.Point(430, 10)
        Me.Label_MergePortOrderAnzahl.Name = "Label_MergePortOrderAnzahl"
        Me.Label_MergePortOrderAnzahl.Size = New System.Drawing.Size(26, 19)
        Me.Label_MergePortOrderAnzahl.TabIndex = 62
        Me.Label_MergePortOrderAnzahl.Text = "99"
        Me.Label_MergePortOrderAnzahl.Visible = False
        '
        'PictureBox_MergePort
        '
        Me.PictureBox_MergePort.BackColor = System.Drawing.Color.White
        Me.PictureBox_MergePort.Image = My.Resources.Resources.Lieferdienste_Icon
        Me.PictureBox_MergePort.Location = New System.Drawing.Point(385, 7)
        Me.PictureBox_MergePort.Name = "PictureBox_MergePort"
        Me.PictureBox_MergePort.Size = New System.Drawing.Size(44, 24)
        Me.PictureBox_MergePort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_MergePort.TabIndex = 61
        Me.PictureBox_MergePort.TabStop = False
        '
        'PictureBox_Fiskalmodul
        '
        Me.PictureBox_Fiskalmodul.Image = My.Resources.Resources.SmartCard25
        Me.PictureBox_Fiskalmodul.Location = New System.Drawing.Point(354, 8)
        Me.PictureBox_Fiskalmodul.Name = "PictureBox_Fiskalmodul"
        Me.PictureBox_Fiskalmodul.Size = New System.Drawing.Size(25, 23)
        Me.PictureBox_Fiskalmodul.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Fiskalmodul.TabIndex = 31
        Me.PictureBox_Fiskalmodul.TabStop = False
        '
        'Button_Funktionen
        '
        Me.Button_Funktionen.Enabled = False
        Me.Button_Funktionen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Funktionen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Funktionen.Image = My.Resources.Resources.zahnrad
        Me.Button_Funktionen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Funktionen.Location = New System.Drawing.Point(197, 4)
        Me.Button_Funktionen.Name = "Button_Funktionen"
        Me.Button_Funktionen.Size = New System.Drawing.Size(152, 30)
        Me.Button_Funktionen.TabIndex = 60
        Me.Button_Funktionen.Text = " Funktionen"
        Me.Button_Funktionen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Funktionen.UseVisualStyleBackColor = True
        '
        'Button_Berichte
        '
        Me.Button_Berichte.Enabled = False
        Me.Button_Berichte.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Berichte.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Berichte.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.Button_Berichte.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Berichte.Location = New System.Drawing.Point(39, 4)
        Me.Button_Berichte.Name = "Button_Berichte"
        Me.Button_Berichte.Size = New System.Drawing.Size(152, 30)
        Me.Button_Berichte.TabIndex = 59
        Me.Button_Berichte.Text = " Berichte"
        Me.Button_Berichte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Berichte.UseVisualStyleBackColor = True
        '
        'Picture_Fingerprint
        '
        Me.Picture_Fingerprint.Image = My.Resources.Resources.fpoff
        Me.Picture_Fingerprint.Location = New System.Drawing.Point(2, 1)
        Me.Picture_Fingerprint.Name = "Picture_Fingerprint"
        Me.Picture_Fingerprint.Size = New System.Drawing.Size(31, 36)
        Me.Picture_Fingerprint.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture_Fingerprint.TabIndex = 16
        Me.Picture_Fingerprint.TabStop = False
        Me.Picture_Fingerprint.Visible = False
        '
        'Panel_Uhrzeit
        '
        Me.Panel_Uhrzeit.Controls.Add(Me.lbl_datum)
        Me.Panel_Uhrzeit.Controls.Add(Me.lbl_status)
        Me.Panel_Uhrzeit.Location = New System.Drawing.Point(961, -1)
        Me.Panel_Uhrzeit.Name = "Panel_Uhrzeit"
        Me.Panel_Uhrzeit.Size = New System.Drawing.Size(327, 40)
        Me.Panel_Uhrzeit.TabIndex = 26
        '
        'pic_bonitflexX
        '
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New System.Drawing.Point(8, 2)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New System.Drawing.Size(238, 35)
        Me.pic_bonitflexX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 26
        Me.pic_bonitflexX.TabStop = False
        '
        'Panel_Berichte
        '
        Me.Panel_Berichte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Berichte.Controls.Add(Me.Button_Betriebsuebersicht)
        Me.Panel_Berichte.Controls.Add(Me.Button_Berichte_Lagerzugang)
        Me.Panel_Berichte.Controls.Add(Me.Button_Berichte_Lagerstandliste)
        Me.Panel_Berichte.Controls.Add(Me.Button_Berichte_Mitarbeiterbericht)
        Me.Panel_Berichte.Controls.Add(Me.Button_Berichte_Tagesbericht)
        Me.Panel_Berichte.Enabled = False
        Me.Panel_Berichte.Location = New System.Drawing.Point(2151, 428)
        Me.Panel_Berichte.Name = "Panel_Berichte"
        Me.Panel_Berichte.Size = New System.Drawing.Size(192, 281)
        Me.Panel_Berichte.TabIndex = 26
        Me.Panel_Berichte.Visible = False
        '
        'Button_Betriebsuebersicht
        '
        Me.Button_Betriebsuebersicht.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Betriebsuebersicht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Betriebsuebersicht.Image = My.Resources.Resources.fragezeichen
        Me.Button_Betriebsuebersicht.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Betriebsuebersicht.Location = New System.Drawing.Point(5, 223)
        Me.Button_Betriebsuebersicht.Name = "Button_Betriebsuebersicht"
        Me.Button_Betriebsuebersicht.Size = New System.Drawing.Size(180, 50)
        Me.Button_Betriebsuebersicht.TabIndex = 65
        Me.Button_Betriebsuebersicht.Text = " Betriebsübersicht"
        Me.Button_Betriebsuebersicht.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Betriebsuebersicht.UseVisualStyleBackColor = True
        '
        'Button_Berichte_Lagerzugang
        '
        Me.Button_Berichte_Lagerzugang.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Berichte_Lagerzugang.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Berichte_Lagerzugang.Image = My.Resources.Resources.sendenempfangen
        Me.Button_Berichte_Lagerzugang.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Berichte_Lagerzugang.Location = New System.Drawing.Point(5, 168)
        Me.Button_Berichte_Lagerzugang.Name = "Button_Berichte_Lagerzugang"
        Me.Button_Berichte_Lagerzugang.Size = New System.Drawing.Size(180, 50)
        Me.Button_Berichte_Lagerzugang.TabIndex = 64
        Me.Button_Berichte_Lagerzugang.Text = " Lagerzugang"
        Me.Button_Berichte_Lagerzugang.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Berichte_Lagerzugang.UseVisualStyleBackColor = True
        '
        'Button_Berichte_Lagerstandliste
        '
        Me.Button_Berichte_Lagerstandliste.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Berichte_Lagerstandliste.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Berichte_Lagerstandliste.Image = CType(resources.GetObject("Button_Berichte_Lagerstandliste.Image"), System.Drawing.Image)
        Me.Button_Berichte_Lagerstandliste.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Berichte_Lagerstandliste.Location = New System.Drawing.Point(5, 114)
        Me.Button_Berichte_Lagerstandliste.Name = "Button_Berichte_Lagerstandliste"
        Me.Button_Berichte_Lagerstandliste.Size = New System.Drawing.Size(180, 50)
        Me.Button_Berichte_Lagerstandliste.TabIndex = 63
        Me.Button_Berichte_Lagerstandliste.Text = " Lagerstandliste"
        Me.Button_Berichte_Lagerstandliste.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Berichte_Lagerstandliste.UseVisualStyleBackColor = True
        '
        'Button_Berichte_Mitarbeiterbericht
        '
        Me.Button_Berichte_Mitarbeiterbericht.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Berichte_Mitarbeiterbericht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Berichte_Mitarbeiterbericht.Image = CType(resources.GetObject("Button_Berichte_Mitarbeiterbericht.Image"), System.Drawing.Image)
        Me.Button_Berichte_Mitarbeiterbericht.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Berichte_Mitarbeiterbericht.Location = New System.Drawing.Point(5, 60)
        Me.Button_Berichte_Mitarbeiterbericht.Name = "Button_Berichte_Mitarbeiterbericht"
        Me.Button_Berichte_Mitarbeiterbericht.Size = New System.Drawing.Size(180, 50)
        Me.Button_Berichte_Mitarbeiterbericht.TabIndex = 62
        Me.Button_Berichte_Mitarbeiterbericht.Text = " Mitarbeiterbericht"
        Me.Button_Berichte_Mitarbeiterbericht.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Berichte_Mitarbeiterbericht.UseVisualStyleBackColor = True
        '
        'Button_Berichte_Tagesbericht
        '
        Me.Button_Berichte_Tagesbericht.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Berichte_Tagesbericht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Berichte_Tagesbericht.Image = CType(resources.GetObject("Button_Berichte_Tagesbericht.Image"), System.Drawing.Image)
        Me.Button_Berichte_Tagesbericht.Location = New System.Drawing.Point(5, 6)
        Me.Button_Berichte_Tagesbericht.Name = "Button_Berichte_Tagesbericht"
        Me.Button_Berichte_Tagesbericht.Size = New System.Drawing.Size(180, 50)
        Me.Button_Berichte_Tagesbericht.TabIndex = 60
        Me.Button_Berichte_Tagesbericht.Text = " Tagesbericht"
        Me.Button_Berichte_Tagesbericht.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Berichte_Tagesbericht.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Berichte_Tagesbericht.UseVisualStyleBackColor = True
        '
        'Panel_Funktionen
        '
        Me.Panel_Funktionen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Funktionen.Controls.Add(Me.Button_MergePortMenue)
        Me.Panel_Funktionen.Controls.Add(Me.Button_Funktionen_Rechnung)
        Me.Panel_Funktionen.Controls.Add(Me.Button_Funktionen_Terminplaner)
        Me.Panel_Funktionen.Controls.Add(Me.Button_Funktionen_Beenden)
        Me.Panel_Funktionen.Controls.Add(Me.Button_Funktionen_Backoffice)
        Me.Panel_Funktionen.Controls.Add(Me.Button_Funktion_TischUmsetzen)
        Me.Panel_Funktionen.Controls.Add(Me.Button_Funktionen_Infobeleg)
        Me.Panel_Funktionen.Controls.Add(Me.Button_Funktionen_ArbeitszeitAbmelden)
        Me.Panel_Funktionen.Controls.Add(Me.Button_Funktionen_ArbeitszeiAnmelden)
        Me.Panel_Funktionen.Controls.Add(Me.Button_Funktionen_Nachdruck)
        Me.Panel_Funktionen.Enabled = False
        Me.Panel_Funktionen.Location = New System.Drawing.Point(340, 243)
        Me.Panel_Funktionen.Name = "Panel_Funktionen"
        Me.Panel_Funktionen.Size = New System.Drawing.Size(193, 550)
        Me.Panel_Funktionen.TabIndex = 28
        Me.Panel_Funktionen.Visible = False
        '
        'Button_MergePortMenue
        '
        Me.Button_MergePortMenue.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortMenue.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortMenue.Image = My.Resources.Resources.Lieferdienste_Icon
        Me.Button_MergePortMenue.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePortMenue.Location = New System.Drawing.Point(5, 330)
        Me.Button_MergePortMenue.Name = "Button_MergePortMenue"
        Me.Button_MergePortMenue.Size = New System.Drawing.Size(180, 50)
        Me.Button_MergePortMenue.TabIndex = 71
        Me.Button_MergePortMenue.Text = " Lieferservices"
        Me.Button_MergePortMenue.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePortMenue.UseVisualStyleBackColor = True
        '
        'Button_Funktionen_Rechnung
        '
        Me.Button_Funktionen_Rechnung.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Funktionen_Rechnung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Funktionen_Rechnung.Image = CType(resources.GetObject("Button_Funktionen_Rechnung.Image"), System.Drawing.Image)
        Me.Button_Funktionen_Rechnung.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Funktionen_Rechnung.Location = New System.Drawing.Point(5, 114)
        Me.Button_Funktionen_Rechnung.Name = "Button_Funktionen_Rechnung"
        Me.Button_Funktionen_Rechnung.Size = New System.Drawing.Size(180, 50)
        Me.Button_Funktionen_Rechnung.TabIndex = 70
        Me.Button_Funktionen_Rechnung.Text = " Rechnung"
        Me.Button_Funktionen_Rechnung.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Funktionen_Rechnung.UseVisualStyleBackColor = True
        '
        'Button_Funktionen_Terminplaner
        '
        Me.Button_Funktionen_Terminplaner.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Funktionen_Terminplaner.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Funktionen_Terminplaner.Image = My.Resources.Resources.kalendersymbol
        Me.Button_Funktionen_Terminplaner.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Funktionen_Terminplaner.Location = New System.Drawing.Point(5, 437)
        Me.Button_Funktionen_Terminplaner.Name = "Button_Funktionen_Terminplaner"
        Me.Button_Funktionen_Terminplaner.Size = New System.Drawing.Size(180, 50)
        Me.Button_Funktionen_Terminplaner.TabIndex = 68
        Me.Button_Funktionen_Terminplaner.Text = "   Terminplaner"
        Me.Button_Funktionen_Terminplaner.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Funktionen_Terminplaner.UseVisualStyleBackColor = True
        '
        'Button_Funktionen_Beenden
        '
        Me.Button_Funktionen_Beenden.BackColor = System.Drawing.Color.OrangeRed
        Me.Button_Funktionen_Beenden.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Funktionen_Beenden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Funktionen_Beenden.ForeColor = System.Drawing.Color.White
        Me.Button_Funktionen_Beenden.Image = My.Resources.Resources.undo_roterhintergrund
        Me.Button_Funktionen_Beenden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Funktionen_Beenden.Location = New System.Drawing.Point(5, 491)
        Me.Button_Funktionen_Beenden.Name = "Button_Funktionen_Beenden"
        Me.Button_Funktionen_Beenden.Size = New System.Drawing.Size(180, 50)
        Me.Button_Funktionen_Beenden.TabIndex = 67
        Me.Button_Funktionen_Beenden.Text = "beenden"
        Me.Button_Funktionen_Beenden.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Funktionen_Beenden.UseVisualStyleBackColor = False
        '
        'Button_Funktionen_Backoffice
        '
        Me.Button_Funktionen_Backoffice.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_Funktionen_Backoffice.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Funktionen_Backoffice.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Funktionen_Backoffice.ForeColor = System.Drawing.Color.White
        Me.Button_Funktionen_Backoffice.Image = My.Resources.Resources.zahnrad_invertiert
        Me.Button_Funktionen_Backoffice.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Funktionen_Backoffice.Location = New System.Drawing.Point(5, 384)
        Me.Button_Funktionen_Backoffice.Name = "Button_Funktionen_Backoffice"
        Me.Button_Funktionen_Backoffice.Size = New System.Drawing.Size(180, 50)
        Me.Button_Funktionen_Backoffice.TabIndex = 66
        Me.Button_Funktionen_Backoffice.Text = " Backoffice"
        Me.Button_Funktionen_Backoffice.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Funktionen_Backoffice.UseVisualStyleBackColor = False
        '
        'Button_Funktion_TischUmsetzen
        '
        Me.Button_Funktion_TischUmsetzen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Funktion_TischUmsetzen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Funktion_TischUmsetzen.Image = My.Resources.Resources.sendenempfangen
        Me.Button_Funktion_TischUmsetzen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Funktion_TischUmsetzen.Location = New System.Drawing.Point(5, 6)
        Me.Button_Funktion_TischUmsetzen.Name = "Button_Funktion_TischUmsetzen"
        Me.Button_Funktion_TischUmsetzen.Size = New System.Drawing.Size(180, 50)
        Me.Button_Funktion_TischUmsetzen.TabIndex = 65
        Me.Button_Funktion_TischUmsetzen.Text = " Tisch umsetzen"
        Me.Button_Funktion_TischUmsetzen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Funktion_TischUmsetzen.UseVisualStyleBackColor = True
        '
        'Button_Funktionen_Infobeleg
        '
        Me.Button_Funktionen_Infobeleg.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Funktionen_Infobeleg.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Funktionen_Infobeleg.Image = CType(resources.GetObject("Button_Funktionen_Infobeleg.Image"), System.Drawing.Image)
        Me.Button_Funktionen_Infobeleg.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Funktionen_Infobeleg.Location = New System.Drawing.Point(5, 60)
        Me.Button_Funktionen_Infobeleg.Name = "Button_Funktionen_Infobeleg"
        Me.Button_Funktionen_Infobeleg.Size = New System.Drawing.Size(180, 50)
        Me.Button_Funktionen_Infobeleg.TabIndex = 64
        Me.Button_Funktionen_Infobeleg.Text = " Infobeleg"
        Me.Button_Funktionen_Infobeleg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Funktionen_Infobeleg.UseVisualStyleBackColor = True
        '
        'Button_Funktionen_ArbeitszeitAbmelden
        '
        Me.Button_Funktionen_ArbeitszeitAbmelden.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Funktionen_ArbeitszeitAbmelden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Funktionen_ArbeitszeitAbmelden.Image = My.Resources.Resources.uhrschwarz12
        Me.Button_Funktionen_ArbeitszeitAbmelden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Funktionen_ArbeitszeitAbmelden.Location = New System.Drawing.Point(5, 276)
        Me.Button_Funktionen_ArbeitszeitAbmelden.Name = "Button_Funktionen_ArbeitszeitAbmelden"
        Me.Button_Funktionen_ArbeitszeitAbmelden.Size = New System.Drawing.Size(180, 50)
        Me.Button_Funktionen_ArbeitszeitAbmelden.TabIndex = 63
        Me.Button_Funktionen_ArbeitszeitAbmelden.Text = " Arbeitszeit abmelden"
        Me.Button_Funktionen_ArbeitszeitAbmelden.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Funktionen_ArbeitszeitAbmelden.UseVisualStyleBackColor = True
        '
        'Button_Funktionen_ArbeitszeiAnmelden
        '
        Me.Button_Funktionen_ArbeitszeiAnmelden.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Funktionen_ArbeitszeiAnmelden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Funktionen_ArbeitszeiAnmelden.Image = My.Resources.Resources.uhrschwarz12
        Me.Button_Funktionen_ArbeitszeiAnmelden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Funktionen_ArbeitszeiAnmelden.Location = New System.Drawing.Point(5, 222)
        Me.Button_Funktionen_ArbeitszeiAnmelden.Name = "Button_Funktionen_ArbeitszeiAnmelden"
        Me.Button_Funktionen_ArbeitszeiAnmelden.Size = New System.Drawing.Size(180, 50)
        Me.Button_Funktionen_ArbeitszeiAnmelden.TabIndex = 62
        Me.Button_Funktionen_ArbeitszeiAnmelden.Text = " Arbeitszeit anmelden"
        Me.Button_Funktionen_ArbeitszeiAnmelden.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Funktionen_ArbeitszeiAnmelden.UseVisualStyleBackColor = True
        '
        'Button_Funktionen_Nachdruck
        '
        Me.Button_Funktionen_Nachdruck.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Funktionen_Nachdruck.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Funktionen_Nachdruck.Image = CType(resources.GetObject("Button_Funktionen_Nachdruck.Image"), System.Drawing.Image)
        Me.Button_Funktionen_Nachdruck.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Funktionen_Nachdruck.Location = New System.Drawing.Point(5, 168)
        Me.Button_Funktionen_Nachdruck.Name = "Button_Funktionen_Nachdruck"
        Me.Button_Funktionen_Nachdruck.Size = New System.Drawing.Size(180, 50)
        Me.Button_Funktionen_Nachdruck.TabIndex = 61
        Me.Button_Funktionen_Nachdruck.Text = " Nachdruck"
        Me.Button_Funktionen_Nachdruck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Funktionen_Nachdruck.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip_Tischplan
        '
        Me.ContextMenuStrip_Tischplan.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ContextMenuStrip_Tischplan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TischplanBearbeitenToolStripMenuItem, Me.TischeBearbeitenToolStripMenuItem, Me.TischbuttonGrößeToolStripMenuItem})
        Me.ContextMenuStrip_Tischplan.Name = "ContextMenuStrip_Tischplan"
        Me.ContextMenuStrip_Tischplan.Size = New System.Drawing.Size(295, 76)
        '
        'TischplanBearbeitenToolStripMenuItem
        '
        Me.TischplanBearbeitenToolStripMenuItem.Name = "TischplanBearbeitenToolStripMenuItem"
        Me.TischplanBearbeitenToolStripMenuItem.Size = New System.Drawing.Size(294, 24)
        Me.TischplanBearbeitenToolStripMenuItem.Text = "Grafischen Tischplan bearbeiten"
        '
        'TischeBearbeitenToolStripMenuItem
        '
        Me.TischeBearbeitenToolStripMenuItem.Name = "TischeBearbeitenToolStripMenuItem"
        Me.TischeBearbeitenToolStripMenuItem.Size = New System.Drawing.Size(294, 24)
        Me.TischeBearbeitenToolStripMenuItem.Text = "Tische und Stammgäste bearbeiten"
        '
        'TischbuttonGrößeToolStripMenuItem
        '
        Me.TischbuttonGrößeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KleinToolStripMenuItem, Me.GroßToolStripMenuItem})
        Me.TischbuttonGrößeToolStripMenuItem.Name = "TischbuttonGrößeToolStripMenuItem"
        Me.TischbuttonGrößeToolStripMenuItem.Size = New System.Drawing.Size(294, 24)
        Me.TischbuttonGrößeToolStripMenuItem.Text = "Tischbuttons Größe"
        '
        'KleinToolStripMenuItem
        '
        Me.KleinToolStripMenuItem.Name = "KleinToolStripMenuItem"
        Me.KleinToolStripMenuItem.Size = New System.Drawing.Size(107, 24)
        Me.KleinToolStripMenuItem.Text = "klein"
        '
        'GroßToolStripMenuItem
        '
        Me.GroßToolStripMenuItem.Name = "GroßToolStripMenuItem"
        Me.GroßToolStripMenuItem.Size = New System.Drawing.Size(107, 24)
        Me.GroßToolStripMenuItem.Text = "groß"
        '
        'Panel_Unten_Mitte
        '
        Me.Panel_Unten_Mitte.Controls.Add(Me.Button_Plan5)
        Me.Panel_Unten_Mitte.Controls.Add(Me.Button_Plan4)
        Me.Panel_Unten_Mitte.Controls.Add(Me.Button_Plan3)
        Me.Panel_Unten_Mitte.Controls.Add(Me.Button_Plan2)
        Me.Panel_Unten_Mitte.Controls.Add(Me.Button_Abmelden)
        Me.Panel_Unten_Mitte.Controls.Add(Me.Button_Plan1)
        Me.Panel_Unten_Mitte.Controls.Add(Me.Button_offenetische)
        Me.Panel_Unten_Mitte.Location = New System.Drawing.Point(33, 676)
        Me.Panel_Unten_Mitte.Name = "Panel_Unten_Mitte"
        Me.Panel_Unten_Mitte.Size = New System.Drawing.Size(1024, 70)
        Me.Panel_Unten_Mitte.TabIndex = 18
        '
        'Panel_Fiscal
        '
        Me.Panel_Fiscal.BackColor = System.Drawing.Color.White
        Me.Panel_Fiscal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Fiscal.Controls.Add(Me.Button_Kontrollbeleg)
        Me.Panel_Fiscal.Controls.Add(Me.Button_FiscalSchliessen)
        Me.Panel_Fiscal.Controls.Add(Me.PictureBox_Fiscal)
        Me.Panel_Fiscal.Controls.Add(Me.Label_Fiscalzeile3)
        Me.Panel_Fiscal.Controls.Add(Me.Label_Fiscalzeile2)
        Me.Panel_Fiscal.Controls.Add(Me.Label_Fiscalzeile1)
        Me.Panel_Fiscal.Controls.Add(Me.Label_FiscalTitel)
        Me.Panel_Fiscal.Location = New System.Drawing.Point(1495, 415)
        Me.Panel_Fiscal.Name = "Panel_Fiscal"
        Me.Panel_Fiscal.Size = New System.Drawing.Size(624, 360)
        Me.Panel_Fiscal.TabIndex = 29
        Me.Panel_Fiscal.Visible = False
        '
        'Button_Kontrollbeleg
        '
        Me.Button_Kontrollbeleg.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_Kontrollbeleg.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button_Kontrollbeleg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button_Kontrollbeleg.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_Kontrollbeleg.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Kontrollbeleg.ForeColor = System.Drawing.Color.White
        Me.Button_Kontrollbeleg.Image = My.Resources.Resources.QR_Code1
        Me.Button_Kontrollbeleg.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Kontrollbeleg.Location = New System.Drawing.Point(21, 177)
        Me.Button_Kontrollbeleg.Name = "Button_Kontrollbeleg"
        Me.Button_Kontrollbeleg.Size = New System.Drawing.Size(313, 162)
        Me.Button_Kontrollbeleg.TabIndex = 32
        Me.Button_Kontrollbeleg.Text = " Kontrollbeleg erstellen"
        Me.Button_Kontrollbeleg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Kontrollbeleg.UseVisualStyleBackColor = False
        '
        'Button_FiscalSchliessen
        '
        Me.Button_FiscalSchliessen.BackColor = System.Drawing.Color.White
        Me.Button_FiscalSchliessen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button_FiscalSchliessen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button_FiscalSchliessen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_FiscalSchliessen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_FiscalSchliessen.Location = New System.Drawing.Point(449, 272)
        Me.Button_FiscalSchliessen.Name = "Button_FiscalSchliessen"
        Me.Button_FiscalSchliessen.Size = New System.Drawing.Size(155, 67)
        Me.Button_FiscalSchliessen.TabIndex = 30
        Me.Button_FiscalSchliessen.Text = "schließen"
        Me.Button_FiscalSchliessen.UseVisualStyleBackColor = False
        '
        'PictureBox_Fiscal
        '
        Me.PictureBox_Fiscal.BackColor = System.Drawing.Color.White
        Me.PictureBox_Fiscal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Fiscal.Image = My.Resources.Resources.SmartCard25
        Me.PictureBox_Fiscal.Location = New System.Drawing.Point(577, 15)
        Me.PictureBox_Fiscal.Name = "PictureBox_Fiscal"
        Me.PictureBox_Fiscal.Size = New System.Drawing.Size(27, 25)
        Me.PictureBox_Fiscal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Fiscal.TabIndex = 28
        Me.PictureBox_Fiscal.TabStop = False
        '
        'Label_Fiscalzeile3
        '
        Me.Label_Fiscalzeile3.AutoSize = True
        Me.Label_Fiscalzeile3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Fiscalzeile3.Location = New System.Drawing.Point(17, 108)
        Me.Label_Fiscalzeile3.Name = "Label_Fiscalzeile3"
        Me.Label_Fiscalzeile3.Size = New System.Drawing.Size(367, 19)
        Me.Label_Fiscalzeile3.TabIndex = 27
        Me.Label_Fiscalzeile3.Text = "Kundennummer 5349867 | Kartennnummer: 1458798546"
        '
        'Label_Fiscalzeile2
        '
        Me.Label_Fiscalzeile2.AutoSize = True
        Me.Label_Fiscalzeile2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Fiscalzeile2.Location = New System.Drawing.Point(17, 88)
        Me.Label_Fiscalzeile2.Name = "Label_Fiscalzeile2"
        Me.Label_Fiscalzeile2.Size = New System.Drawing.Size(270, 19)
        Me.Label_Fiscalzeile2.TabIndex = 26
        Me.Label_Fiscalzeile2.Text = "Irgendwo-Huber-Straße 123, 12334 Berlin"
        '
        'Label_Fiscalzeile1
        '
        Me.Label_Fiscalzeile1.AutoSize = True
        Me.Label_Fiscalzeile1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Fiscalzeile1.Location = New System.Drawing.Point(17, 67)
        Me.Label_Fiscalzeile1.Name = "Label_Fiscalzeile1"
        Me.Label_Fiscalzeile1.Size = New System.Drawing.Size(111, 19)
        Me.Label_Fiscalzeile1.TabIndex = 25
        Me.Label_Fiscalzeile1.Text = "Erika Lindner"
        '
        'Label_FiscalTitel
        '
        Me.Label_FiscalTitel.AutoSize = True
        Me.Label_FiscalTitel.BackColor = System.Drawing.Color.Transparent
        Me.Label_FiscalTitel.Font = New System.Drawing.Font("Microsoft YaHei UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FiscalTitel.Location = New System.Drawing.Point(16, 15)
        Me.Label_FiscalTitel.Name = "Label_FiscalTitel"
        Me.Label_FiscalTitel.Size = New System.Drawing.Size(374, 28)
        Me.Label_FiscalTitel.TabIndex = 24
        Me.Label_FiscalTitel.Text = "Technische Sicherheitseinrichtung"
        '
        'Panel_Mergeport
        '
        Me.Panel_Mergeport.BackColor = System.Drawing.Color.White
        Me.Panel_Mergeport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Mergeport.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Panel_Mergeport.Controls.Add(Me.Panel_MergePortLieferPLUS)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePortVerzoegert)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePortBestellzettel2)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePortBestellzettel1)
        Me.Panel_Mergeport.Controls.Add(Me.MonthCalendar1)
        Me.Panel_Mergeport.Controls.Add(Me.PictureBox2)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePortMehr)
        Me.Panel_Mergeport.Controls.Add(Me.Panel_Progressbar)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePort_HeuteOffen)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePort_Archiv)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePortAblehnen)
        Me.Panel_Mergeport.Controls.Add(Me.Panel4)
        Me.Panel_Mergeport.Controls.Add(Me.Panel3)
        Me.Panel_Mergeport.Controls.Add(Me.Panel2)
        Me.Panel_Mergeport.Controls.Add(Me.ListView_MergePort_Kunde)
        Me.Panel_Mergeport.Controls.Add(Me.Label9)
        Me.Panel_Mergeport.Controls.Add(Me.Panel1)
        Me.Panel_Mergeport.Controls.Add(Me.Panel_Devicer)
        Me.Panel_Mergeport.Controls.Add(Me.ListView_MergePort_Bestellung)
        Me.Panel_Mergeport.Controls.Add(Me.Label_MergePortBestellNummer)
        Me.Panel_Mergeport.Controls.Add(Me.ListView_MergePort_Bestelluebersicht)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePortRechnung_Karte)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePortRechnung_Plattform)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePortArchivieren)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePortRechnung_Bar)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePortBestellzettel)
        Me.Panel_Mergeport.Controls.Add(Me.Label2)
        Me.Panel_Mergeport.Controls.Add(Me.ListView_MergePort_Offen)
        Me.Panel_Mergeport.Controls.Add(Me.Button_MergePortBeenden)
        Me.Panel_Mergeport.Controls.Add(Me.Label_ArtDerMergePortBestellungen)
        Me.Panel_Mergeport.Controls.Add(Me.Label7)
        Me.Panel_Mergeport.Location = New System.Drawing.Point(400, 60)
        Me.Panel_Mergeport.Name = "Panel_Mergeport"
        Me.Panel_Mergeport.Size = New System.Drawing.Size(1004, 671)
        Me.Panel_Mergeport.TabIndex = 30
        Me.Panel_Mergeport.Visible = False
        '
        'ContextMenuStrip_MergePort
        '
        Me.ContextMenuStrip_MergePort.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZeigeRohdatenToolStripMenuItem})
        Me.ContextMenuStrip_MergePort.Name = "ContextMenuStrip_MergePort"
        Me.ContextMenuStrip_MergePort.Size = New System.Drawing.Size(173, 28)
        '
        'ZeigeRohdatenToolStripMenuItem
        '
        Me.ZeigeRohdatenToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ZeigeRohdatenToolStripMenuItem.Name = "ZeigeRohdatenToolStripMenuItem"
        Me.ZeigeRohdatenToolStripMenuItem.Size = New System.Drawing.Size(172, 24)
        Me.ZeigeRohdatenToolStripMenuItem.Text = "Zeige Rohdaten"
        '
        'Panel_MergePortLieferPLUS
        '
        Me.Panel_MergePortLieferPLUS.BackColor = System.Drawing.Color.White
        Me.Panel_MergePortLieferPLUS.Controls.Add(Me.PictureBox_MPClosePrice)
        Me.Panel_MergePortLieferPLUS.Controls.Add(Me.Label3)
        Me.Panel_MergePortLieferPLUS.Controls.Add(Me.Label1)
        Me.Panel_MergePortLieferPLUS.Controls.Add(Me.Button_MergePortResetZeit)
        Me.Panel_MergePortLieferPLUS.Controls.Add(Me.Button_MergePortPLUS)
        Me.Panel_MergePortLieferPLUS.Controls.Add(Me.Button_MergePortMINUS)
        Me.Panel_MergePortLieferPLUS.Location = New System.Drawing.Point(819, 40)
        Me.Panel_MergePortLieferPLUS.Name = "Panel_MergePortLieferPLUS"
        Me.Panel_MergePortLieferPLUS.Size = New System.Drawing.Size(180, 207)
        Me.Panel_MergePortLieferPLUS.TabIndex = 312
        Me.Panel_MergePortLieferPLUS.Visible = False
        '
        'PictureBox_MPClosePrice
        '
        Me.PictureBox_MPClosePrice.BackColor = System.Drawing.Color.White
        Me.PictureBox_MPClosePrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_MPClosePrice.Image = My.Resources.Resources.abbruch_12
        Me.PictureBox_MPClosePrice.Location = New System.Drawing.Point(163, 5)
        Me.PictureBox_MPClosePrice.Name = "PictureBox_MPClosePrice"
        Me.PictureBox_MPClosePrice.Size = New System.Drawing.Size(14, 14)
        Me.PictureBox_MPClosePrice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_MPClosePrice.TabIndex = 317
        Me.PictureBox_MPClosePrice.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 48)
        Me.Label3.TabIndex = 316
        Me.Label3.Text = "Lieferzeit für die nächste Bestellung anpassen:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 19)
        Me.Label1.TabIndex = 315
        Me.Label1.Text = "Standard: 40 Min."
        '
        'Button_MergePortResetZeit
        '
        Me.Button_MergePortResetZeit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button_MergePortResetZeit.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortResetZeit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortResetZeit.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortResetZeit.Image = My.Resources.Resources.uhrschwarz12
        Me.Button_MergePortResetZeit.Location = New System.Drawing.Point(0, 155)
        Me.Button_MergePortResetZeit.Name = "Button_MergePortResetZeit"
        Me.Button_MergePortResetZeit.Size = New System.Drawing.Size(180, 51)
        Me.Button_MergePortResetZeit.TabIndex = 314
        Me.Button_MergePortResetZeit.Text = "reset auf 40 Minuten"
        Me.Button_MergePortResetZeit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MergePortResetZeit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_MergePortResetZeit.UseVisualStyleBackColor = False
        '
        'Button_MergePortPLUS
        '
        Me.Button_MergePortPLUS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button_MergePortPLUS.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortPLUS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortPLUS.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_MergePortPLUS.Image = My.Resources.Resources.uhrschwarz12
        Me.Button_MergePortPLUS.Location = New System.Drawing.Point(92, 85)
        Me.Button_MergePortPLUS.Name = "Button_MergePortPLUS"
        Me.Button_MergePortPLUS.Size = New System.Drawing.Size(88, 67)
        Me.Button_MergePortPLUS.TabIndex = 313
        Me.Button_MergePortPLUS.Text = "+5"
        Me.Button_MergePortPLUS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MergePortPLUS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_MergePortPLUS.UseVisualStyleBackColor = False
        '
        'Button_MergePortMINUS
        '
        Me.Button_MergePortMINUS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button_MergePortMINUS.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortMINUS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortMINUS.Font = New System.Drawing.Font("Microsoft YaHei UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_MergePortMINUS.Image = My.Resources.Resources.uhrschwarz12
        Me.Button_MergePortMINUS.Location = New System.Drawing.Point(0, 85)
        Me.Button_MergePortMINUS.Name = "Button_MergePortMINUS"
        Me.Button_MergePortMINUS.Size = New System.Drawing.Size(88, 67)
        Me.Button_MergePortMINUS.TabIndex = 312
        Me.Button_MergePortMINUS.Text = "-5"
        Me.Button_MergePortMINUS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MergePortMINUS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_MergePortMINUS.UseVisualStyleBackColor = False
        '
        'Button_MergePortVerzoegert
        '
        Me.Button_MergePortVerzoegert.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button_MergePortVerzoegert.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortVerzoegert.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortVerzoegert.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortVerzoegert.Image = My.Resources.Resources.uhrschwarz12
        Me.Button_MergePortVerzoegert.Location = New System.Drawing.Point(897, 249)
        Me.Button_MergePortVerzoegert.Name = "Button_MergePortVerzoegert"
        Me.Button_MergePortVerzoegert.Size = New System.Drawing.Size(88, 52)
        Me.Button_MergePortVerzoegert.TabIndex = 311
        Me.Button_MergePortVerzoegert.Text = "40 Min."
        Me.Button_MergePortVerzoegert.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MergePortVerzoegert.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_MergePortVerzoegert.UseVisualStyleBackColor = False
        '
        'Button_MergePortBestellzettel2
        '
        Me.Button_MergePortBestellzettel2.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortBestellzettel2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortBestellzettel2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortBestellzettel2.Image = CType(resources.GetObject("Button_MergePortBestellzettel2.Image"), System.Drawing.Image)
        Me.Button_MergePortBestellzettel2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePortBestellzettel2.Location = New System.Drawing.Point(805, 145)
        Me.Button_MergePortBestellzettel2.Name = "Button_MergePortBestellzettel2"
        Me.Button_MergePortBestellzettel2.Size = New System.Drawing.Size(180, 50)
        Me.Button_MergePortBestellzettel2.TabIndex = 310
        Me.Button_MergePortBestellzettel2.Text = " Bestellzettel Drucker 3"
        Me.Button_MergePortBestellzettel2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePortBestellzettel2.UseVisualStyleBackColor = True
        '
        'Button_MergePortBestellzettel1
        '
        Me.Button_MergePortBestellzettel1.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortBestellzettel1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortBestellzettel1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortBestellzettel1.Image = CType(resources.GetObject("Button_MergePortBestellzettel1.Image"), System.Drawing.Image)
        Me.Button_MergePortBestellzettel1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePortBestellzettel1.Location = New System.Drawing.Point(805, 93)
        Me.Button_MergePortBestellzettel1.Name = "Button_MergePortBestellzettel1"
        Me.Button_MergePortBestellzettel1.Size = New System.Drawing.Size(180, 50)
        Me.Button_MergePortBestellzettel1.TabIndex = 309
        Me.Button_MergePortBestellzettel1.Text = " Bestellzettel Drucker 2"
        Me.Button_MergePortBestellzettel1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePortBestellzettel1.UseVisualStyleBackColor = True
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.MonthCalendar1.Location = New System.Drawing.Point(21, 449)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 123
        Me.MonthCalendar1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = My.Resources.Resources.lieferdienste
        Me.PictureBox2.Location = New System.Drawing.Point(21, 440)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(285, 170)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 28
        Me.PictureBox2.TabStop = False
        '
        'Button_MergePortMehr
        '
        Me.Button_MergePortMehr.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortMehr.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortMehr.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortMehr.Image = My.Resources.Resources.foldericon
        Me.Button_MergePortMehr.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePortMehr.Location = New System.Drawing.Point(244, 9)
        Me.Button_MergePortMehr.Name = "Button_MergePortMehr"
        Me.Button_MergePortMehr.Size = New System.Drawing.Size(74, 27)
        Me.Button_MergePortMehr.TabIndex = 308
        Me.Button_MergePortMehr.Text = " mehr"
        Me.Button_MergePortMehr.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePortMehr.UseVisualStyleBackColor = True
        Me.Button_MergePortMehr.Visible = False
        '
        'Panel_Progressbar
        '
        Me.Panel_Progressbar.Font = New System.Drawing.Font("Microsoft YaHei UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Progressbar.Location = New System.Drawing.Point(844, 493)
        Me.Panel_Progressbar.Name = "Panel_Progressbar"
        Me.Panel_Progressbar.Size = New System.Drawing.Size(100, 100)
        Me.Panel_Progressbar.TabIndex = 307
        '
        'Button_MergePort_HeuteOffen
        '
        Me.Button_MergePort_HeuteOffen.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePort_HeuteOffen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePort_HeuteOffen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePort_HeuteOffen.Image = My.Resources.Resources.aktualisieren
        Me.Button_MergePort_HeuteOffen.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePort_HeuteOffen.Location = New System.Drawing.Point(163, 616)
        Me.Button_MergePort_HeuteOffen.Name = "Button_MergePort_HeuteOffen"
        Me.Button_MergePort_HeuteOffen.Size = New System.Drawing.Size(143, 36)
        Me.Button_MergePort_HeuteOffen.TabIndex = 122
        Me.Button_MergePort_HeuteOffen.Text = " heute offen"
        Me.Button_MergePort_HeuteOffen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePort_HeuteOffen.UseVisualStyleBackColor = True
        '
        'Button_MergePort_Archiv
        '
        Me.Button_MergePort_Archiv.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePort_Archiv.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePort_Archiv.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePort_Archiv.Image = My.Resources.Resources.foldericonleer
        Me.Button_MergePort_Archiv.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePort_Archiv.Location = New System.Drawing.Point(21, 616)
        Me.Button_MergePort_Archiv.Name = "Button_MergePort_Archiv"
        Me.Button_MergePort_Archiv.Size = New System.Drawing.Size(134, 36)
        Me.Button_MergePort_Archiv.TabIndex = 121
        Me.Button_MergePort_Archiv.Text = " online Archiv"
        Me.Button_MergePort_Archiv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePort_Archiv.UseVisualStyleBackColor = True
        '
        'Button_MergePortAblehnen
        '
        Me.Button_MergePortAblehnen.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortAblehnen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortAblehnen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortAblehnen.Image = My.Resources.Resources.abbruch_20x16
        Me.Button_MergePortAblehnen.Location = New System.Drawing.Point(805, 249)
        Me.Button_MergePortAblehnen.Name = "Button_MergePortAblehnen"
        Me.Button_MergePortAblehnen.Size = New System.Drawing.Size(88, 52)
        Me.Button_MergePortAblehnen.TabIndex = 118
        Me.Button_MergePortAblehnen.Text = "stornieren"
        Me.Button_MergePortAblehnen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_MergePortAblehnen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_MergePortAblehnen.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.Location = New System.Drawing.Point(787, 41)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 609)
        Me.Panel4.TabIndex = 116
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Location = New System.Drawing.Point(324, 41)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 609)
        Me.Panel3.TabIndex = 115
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(340, 192)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(430, 1)
        Me.Panel2.TabIndex = 114
        '
        'ListView_MergePort_Kunde
        '
        Me.ListView_MergePort_Kunde.BackColor = System.Drawing.Color.White
        Me.ListView_MergePort_Kunde.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_MergePort_Kunde.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.ListView_MergePort_Kunde.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_MergePort_Kunde.FullRowSelect = True
        Me.ListView_MergePort_Kunde.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_MergePort_Kunde.HideSelection = False
        Me.ListView_MergePort_Kunde.Location = New System.Drawing.Point(336, 197)
        Me.ListView_MergePort_Kunde.MultiSelect = False
        Me.ListView_MergePort_Kunde.Name = "ListView_MergePort_Kunde"
        Me.ListView_MergePort_Kunde.Size = New System.Drawing.Size(441, 141)
        Me.ListView_MergePort_Kunde.TabIndex = 113
        Me.ListView_MergePort_Kunde.TabStop = False
        Me.ListView_MergePort_Kunde.UseCompatibleStateImageBehavior = False
        Me.ListView_MergePort_Kunde.View = System.Windows.Forms.View.Details
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Label9.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(340, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 19)
        Me.Label9.TabIndex = 112
        Me.Label9.Text = "Kunde"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(340, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(430, 1)
        Me.Panel1.TabIndex = 110
        '
        'Panel_Devicer
        '
        Me.Panel_Devicer.BackColor = System.Drawing.Color.Black
        Me.Panel_Devicer.Location = New System.Drawing.Point(340, 373)
        Me.Panel_Devicer.Name = "Panel_Devicer"
        Me.Panel_Devicer.Size = New System.Drawing.Size(430, 1)
        Me.Panel_Devicer.TabIndex = 109
        '
        'ListView_MergePort_Bestellung
        '
        Me.ListView_MergePort_Bestellung.BackColor = System.Drawing.Color.White
        Me.ListView_MergePort_Bestellung.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_MergePort_Bestellung.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.ListView_MergePort_Bestellung.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_MergePort_Bestellung.FullRowSelect = True
        Me.ListView_MergePort_Bestellung.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_MergePort_Bestellung.HideSelection = False
        Me.ListView_MergePort_Bestellung.Location = New System.Drawing.Point(336, 45)
        Me.ListView_MergePort_Bestellung.MultiSelect = False
        Me.ListView_MergePort_Bestellung.Name = "ListView_MergePort_Bestellung"
        Me.ListView_MergePort_Bestellung.Size = New System.Drawing.Size(441, 123)
        Me.ListView_MergePort_Bestellung.TabIndex = 108
        Me.ListView_MergePort_Bestellung.TabStop = False
        Me.ListView_MergePort_Bestellung.UseCompatibleStateImageBehavior = False
        Me.ListView_MergePort_Bestellung.View = System.Windows.Forms.View.Details
        '
        'Label_MergePortBestellNummer
        '
        Me.Label_MergePortBestellNummer.AutoSize = True
        Me.Label_MergePortBestellNummer.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Label_MergePortBestellNummer.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MergePortBestellNummer.Location = New System.Drawing.Point(340, 19)
        Me.Label_MergePortBestellNummer.Name = "Label_MergePortBestellNummer"
        Me.Label_MergePortBestellNummer.Size = New System.Drawing.Size(78, 19)
        Me.Label_MergePortBestellNummer.TabIndex = 107
        Me.Label_MergePortBestellNummer.Text = "Bestellung"
        '
        'ListView_MergePort_Bestelluebersicht
        '
        Me.ListView_MergePort_Bestelluebersicht.BackColor = System.Drawing.Color.White
        Me.ListView_MergePort_Bestelluebersicht.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_MergePort_Bestelluebersicht.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.ListView_MergePort_Bestelluebersicht.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_MergePort_Bestelluebersicht.FullRowSelect = True
        Me.ListView_MergePort_Bestelluebersicht.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_MergePort_Bestelluebersicht.HideSelection = False
        Me.ListView_MergePort_Bestelluebersicht.Location = New System.Drawing.Point(336, 377)
        Me.ListView_MergePort_Bestelluebersicht.MultiSelect = False
        Me.ListView_MergePort_Bestelluebersicht.Name = "ListView_MergePort_Bestelluebersicht"
        Me.ListView_MergePort_Bestelluebersicht.Size = New System.Drawing.Size(450, 275)
        Me.ListView_MergePort_Bestelluebersicht.TabIndex = 105
        Me.ListView_MergePort_Bestelluebersicht.TabStop = False
        Me.ListView_MergePort_Bestelluebersicht.UseCompatibleStateImageBehavior = False
        Me.ListView_MergePort_Bestelluebersicht.View = System.Windows.Forms.View.Details
        '
        'Button_MergePortRechnung_Karte
        '
        Me.Button_MergePortRechnung_Karte.BackColor = System.Drawing.Color.GreenYellow
        Me.Button_MergePortRechnung_Karte.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortRechnung_Karte.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortRechnung_Karte.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortRechnung_Karte.ForeColor = System.Drawing.Color.Black
        Me.Button_MergePortRechnung_Karte.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.Button_MergePortRechnung_Karte.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePortRechnung_Karte.Location = New System.Drawing.Point(805, 381)
        Me.Button_MergePortRechnung_Karte.Name = "Button_MergePortRechnung_Karte"
        Me.Button_MergePortRechnung_Karte.Size = New System.Drawing.Size(180, 50)
        Me.Button_MergePortRechnung_Karte.TabIndex = 104
        Me.Button_MergePortRechnung_Karte.Text = " Rechnung (CARD)"
        Me.Button_MergePortRechnung_Karte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePortRechnung_Karte.UseVisualStyleBackColor = False
        '
        'Button_MergePortRechnung_Plattform
        '
        Me.Button_MergePortRechnung_Plattform.BackColor = System.Drawing.Color.GreenYellow
        Me.Button_MergePortRechnung_Plattform.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortRechnung_Plattform.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortRechnung_Plattform.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortRechnung_Plattform.ForeColor = System.Drawing.Color.Black
        Me.Button_MergePortRechnung_Plattform.Image = CType(resources.GetObject("Button_MergePortRechnung_Plattform.Image"), System.Drawing.Image)
        Me.Button_MergePortRechnung_Plattform.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePortRechnung_Plattform.Location = New System.Drawing.Point(805, 433)
        Me.Button_MergePortRechnung_Plattform.Name = "Button_MergePortRechnung_Plattform"
        Me.Button_MergePortRechnung_Plattform.Size = New System.Drawing.Size(180, 50)
        Me.Button_MergePortRechnung_Plattform.TabIndex = 103
        Me.Button_MergePortRechnung_Plattform.Text = " Rechnung (Plattform)"
        Me.Button_MergePortRechnung_Plattform.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePortRechnung_Plattform.UseVisualStyleBackColor = False
        '
        'Button_MergePortArchivieren
        '
        Me.Button_MergePortArchivieren.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortArchivieren.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortArchivieren.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortArchivieren.Image = My.Resources.Resources.floppyicon16
        Me.Button_MergePortArchivieren.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePortArchivieren.Location = New System.Drawing.Point(805, 197)
        Me.Button_MergePortArchivieren.Name = "Button_MergePortArchivieren"
        Me.Button_MergePortArchivieren.Size = New System.Drawing.Size(180, 50)
        Me.Button_MergePortArchivieren.TabIndex = 101
        Me.Button_MergePortArchivieren.Text = " archivieren"
        Me.Button_MergePortArchivieren.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePortArchivieren.UseVisualStyleBackColor = True
        '
        'Button_MergePortRechnung_Bar
        '
        Me.Button_MergePortRechnung_Bar.BackColor = System.Drawing.Color.GreenYellow
        Me.Button_MergePortRechnung_Bar.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortRechnung_Bar.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortRechnung_Bar.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortRechnung_Bar.ForeColor = System.Drawing.Color.Black
        Me.Button_MergePortRechnung_Bar.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.Button_MergePortRechnung_Bar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePortRechnung_Bar.Location = New System.Drawing.Point(805, 329)
        Me.Button_MergePortRechnung_Bar.Name = "Button_MergePortRechnung_Bar"
        Me.Button_MergePortRechnung_Bar.Size = New System.Drawing.Size(180, 50)
        Me.Button_MergePortRechnung_Bar.TabIndex = 98
        Me.Button_MergePortRechnung_Bar.Text = " Rechnung (CASH)"
        Me.Button_MergePortRechnung_Bar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePortRechnung_Bar.UseVisualStyleBackColor = False
        '
        'Button_MergePortBestellzettel
        '
        Me.Button_MergePortBestellzettel.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortBestellzettel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortBestellzettel.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortBestellzettel.Image = CType(resources.GetObject("Button_MergePortBestellzettel.Image"), System.Drawing.Image)
        Me.Button_MergePortBestellzettel.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePortBestellzettel.Location = New System.Drawing.Point(805, 41)
        Me.Button_MergePortBestellzettel.Name = "Button_MergePortBestellzettel"
        Me.Button_MergePortBestellzettel.Size = New System.Drawing.Size(180, 50)
        Me.Button_MergePortBestellzettel.TabIndex = 97
        Me.Button_MergePortBestellzettel.Text = " Bestellzettel"
        Me.Button_MergePortBestellzettel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePortBestellzettel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Label2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(340, 351)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 19)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "Artikelübersicht"
        '
        'ListView_MergePort_Offen
        '
        Me.ListView_MergePort_Offen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_MergePort_Offen.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.ListView_MergePort_Offen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.ListView_MergePort_Offen.FullRowSelect = True
        Me.ListView_MergePort_Offen.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView_MergePort_Offen.HideSelection = False
        Me.ListView_MergePort_Offen.Location = New System.Drawing.Point(21, 44)
        Me.ListView_MergePort_Offen.MultiSelect = False
        Me.ListView_MergePort_Offen.Name = "ListView_MergePort_Offen"
        Me.ListView_MergePort_Offen.Size = New System.Drawing.Size(302, 390)
        Me.ListView_MergePort_Offen.TabIndex = 90
        Me.ListView_MergePort_Offen.TabStop = False
        Me.ListView_MergePort_Offen.UseCompatibleStateImageBehavior = False
        Me.ListView_MergePort_Offen.View = System.Windows.Forms.View.Details
        '
        'Button_MergePortBeenden
        '
        Me.Button_MergePortBeenden.BackColor = System.Drawing.Color.OrangeRed
        Me.Button_MergePortBeenden.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Button_MergePortBeenden.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button_MergePortBeenden.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!)
        Me.Button_MergePortBeenden.ForeColor = System.Drawing.Color.White
        Me.Button_MergePortBeenden.Image = My.Resources.Resources.undo_roterhintergrund
        Me.Button_MergePortBeenden.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_MergePortBeenden.Location = New System.Drawing.Point(805, 602)
        Me.Button_MergePortBeenden.Name = "Button_MergePortBeenden"
        Me.Button_MergePortBeenden.Size = New System.Drawing.Size(180, 50)
        Me.Button_MergePortBeenden.TabIndex = 68
        Me.Button_MergePortBeenden.Text = " schließen"
        Me.Button_MergePortBeenden.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_MergePortBeenden.UseVisualStyleBackColor = False
        '
        'Label_ArtDerMergePortBestellungen
        '
        Me.Label_ArtDerMergePortBestellungen.AutoSize = True
        Me.Label_ArtDerMergePortBestellungen.ContextMenuStrip = Me.ContextMenuStrip_MergePort
        Me.Label_ArtDerMergePortBestellungen.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ArtDerMergePortBestellungen.Location = New System.Drawing.Point(17, 19)
        Me.Label_ArtDerMergePortBestellungen.Name = "Label_ArtDerMergePortBestellungen"
        Me.Label_ArtDerMergePortBestellungen.Size = New System.Drawing.Size(184, 19)
        Me.Label_ArtDerMergePortBestellungen.TabIndex = 25
        Me.Label_ArtDerMergePortBestellungen.Text = "Offene Bestellungen heute"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(879, 305)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 19)
        Me.Label7.TabIndex = 102
        Me.Label7.Text = "oder"
        '
        'Timer_Mergeport
        '
        Me.Timer_Mergeport.Interval = 120000
        '
        'frm_hauptform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(2402, 882)
        Me.ContextMenuStrip = Me.ContextMenuStrip_Tischplan
        Me.Controls.Add(Me.Panel_Mergeport)
        Me.Controls.Add(Me.Panel_Fiscal)
        Me.Controls.Add(Me.Panel_Unten_Mitte)
        Me.Controls.Add(Me.Panel_Funktionen)
        Me.Controls.Add(Me.Panel_Berichte)
        Me.Controls.Add(Me.Panel_Oben)
        Me.Controls.Add(Me.Panel_Kundenkarte)
        Me.Controls.Add(Me.Panel_Tastenfeld)
        Me.Controls.Add(Me.Panel_TischlisteManuell)
        Me.Controls.Add(Me.btn_focus)
        Me.DoubleBuffered = True
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 768)
        Me.Name = "frm_hauptform"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TorleVia FlexX Kasse"
        Me.Panel_Tastenfeld.ResumeLayout(False)
        Me.Panel_TischlisteManuell.ResumeLayout(False)
        Me.Panel_Kundenkarte.ResumeLayout(False)
        Me.Panel_Kundenkarte.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Oben.ResumeLayout(False)
        Me.Panel_Oben.PerformLayout()
        Me.Panel_ObenMitte.ResumeLayout(False)
        Me.Panel_ObenMitte.PerformLayout()
        CType(Me.PictureBox_MergePort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Fiskalmodul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture_Fingerprint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Uhrzeit.ResumeLayout(False)
        CType(Me.pic_bonitflexX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Berichte.ResumeLayout(False)
        Me.Panel_Funktionen.ResumeLayout(False)
        Me.ContextMenuStrip_Tischplan.ResumeLayout(False)
        Me.Panel_Unten_Mitte.ResumeLayout(False)
        Me.Panel_Fiscal.ResumeLayout(False)
        Me.Panel_Fiscal.PerformLayout()
        CType(Me.PictureBox_Fiscal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Mergeport.ResumeLayout(False)
        Me.Panel_Mergeport.PerformLayout()
        Me.ContextMenuStrip_MergePort.ResumeLayout(False)
        Me.Panel_MergePortLieferPLUS.ResumeLayout(False)
        Me.Panel_MergePortLieferPLUS.PerformLayout()
        CType(Me.PictureBox_MPClosePrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
