Partial Class frm_belegsuche
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New ComponentModel.Container()
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frm_belegsuche))
        Me.TextBox_belegnummer = New TextBox()
        Me.TextBox_Rechnungsnummer = New TextBox()
        Me.lbl_bedienername = New Label()
        Me.Label7 = New Label()
        Me.Label6 = New Label()
        Me.Label5 = New Label()
        Me.Label_enddatum = New Label()
        Me.Label_startdatum = New Label()
        Me.ComboBox_Jahr = New ComboBox()
        Me.RadioButton_mehrere = New RadioButton()
        Me.RadioButton_jahr = New RadioButton()
        Me.RadioButton_einzelner = New RadioButton()
        Me.RadioButton_komplett = New RadioButton()
        Me.btn_suchen = New Button()
        Me.Label4 = New Label()
        Me.MonthCalendar1 = New MonthCalendar()
        Me.TextBox_logeintrag = New TextBox()
        Me.Panel_Tabelle = New Panel()
        Me.DataGridView_Umsaetze = New DataGridView()
        Me.btn_TabelleArtikelumsaetze = New Button()
        Me.TextBox_SBuchungsnummer = New TextBox()
        Me.CheckBox_Listmodus = New CheckBox()
        Me.btn_TagabLeeren = New Button()
        Me.DateTimePicker_DateBis = New DateTimePicker()
        Me.DateTimePicker_DateVon = New DateTimePicker()
        Me.DateTimePicker_bis = New DateTimePicker()
        Me.DateTimePicker_von = New DateTimePicker()
        Me.Label8 = New Label()
        Me.ComboBox_Tagab = New ComboBox()
        Me.Label10 = New Label()
        Me.TextBox_STisch = New TextBox()
        Me.Label9 = New Label()
        Me.TextBox_SRechnungsnummer = New TextBox()
        Me.Label3 = New Label()
        Me.btn_TabelleRechnungen = New Button()
        Me.ComboBox_Datenbank = New ComboBox()
        Me.Label_Archiv = New Label()
        Me.btn_verlassen = New Button()
        Me.TextBox_tischnummer = New TextBox()
        Me.ComboBox_bediener = New ComboBox()
        Me.btn_loeschen = New Button()
        Me.SaveFileDialog1 = New SaveFileDialog()
        Me.Panel_Zeitraum = New Panel()
        Me.Label21 = New Label()
        Me.Label20 = New Label()
        Me.CheckBox_NurGutscheine = New CheckBox()
        Me.btn_TagabLeerenbis = New Button()
        Me.Label17 = New Label()
        Me.Label16 = New Label()
        Me.ComboBox_TagabBis = New ComboBox()
        Me.Label12 = New Label()
        Me.Label1 = New Label()
        Me.PictureBox_SucheNachTischNummer = New PictureBox()
        Me.PictureBox_SucheNachBuchungsNr = New PictureBox()
        Me.PictureBox_SucheNachRechnungsnummer = New PictureBox()
        Me.Button_SortierungClose = New Button()
        Me.Label2 = New Label()
        Me.ContextMenuStrip1 = New ContextMenuStrip(Me.components)
        Me.AngezeigteDatenAlsCSVDateiExportierenToolStripMenuItem = New ToolStripMenuItem()
        Me.DatenexportToolStripMenuItem = New ToolStripMenuItem()
        Me.AktuelleTabellenansicht11DruckenteilweiseToolStripMenuItem = New ToolStripMenuItem()
        Me.OnScreenTastaturStartenToolStripMenuItem = New ToolStripMenuItem()
        Me.ArchivoptionAktivierenToolStripMenuItem = New ToolStripMenuItem()
        Me.EigeneSQLAbfrageToolStripMenuItem = New ToolStripMenuItem()
        Me.Label13 = New Label()
        Me.PictureBox_Logo = New PictureBox()
        Me.Panel_Drucker = New Panel()
        Me.Label_Statusmeldung = New Label()
        Me.Button_Berichterstellen = New Button()
        Me.Button_SucheEinblenden = New Button()
        Me.Panel_Druckausgabe = New Panel()
        Me.CheckBox_RennerPenner = New CheckBox()
        Me.Button_Mailen = New Button()
        Me.TextBox_BelegsucheTitel = New TextBox()
        Me.Label22 = New Label()
        Me.Panel3 = New Panel()
        Me.Panel2 = New Panel()
        Me.Label19 = New Label()
        Me.Panel1 = New Panel()
        Me.Label15 = New Label()
        Me.Button_CloseDetails = New Button()
        Me.pic_bonitflexX = New PictureBox()
        Me.Label18 = New Label()
        Me.Button_Abbrechen = New Button()
        Me.btn_drucken = New Button()
        Me.ComboBox_drucker = New ComboBox()
        Me.CheckBox_Bondrucker = New CheckBox()
        Me.CheckBox_Stundenauswertung = New CheckBox()
        Me.CheckBox_storni = New CheckBox()
        Me.CheckBox_Tischstatistik = New CheckBox()
        Me.btn_PDFBerichtErstellen = New Button()
        Me.CheckBox_Artikeldetails = New CheckBox()
        Me.CheckBox_Artikelgruppenstatistik = New CheckBox()
        Me.CheckBox_Bedienersummen = New CheckBox()
        Me.Button_BelegsucheAbbrechen = New Button()
        Me.Panel_Tabelle.SuspendLayout()
        CType(Me.DataGridView_Umsaetze, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Zeitraum.SuspendLayout()
        CType(Me.PictureBox_SucheNachTischNummer, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_SucheNachBuchungsNr, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_SucheNachRechnungsnummer, ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox_Logo, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Drucker.SuspendLayout()
        Me.Panel_Druckausgabe.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.pic_bonitflexX, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'TextBox_belegnummer
        Me.TextBox_belegnummer.BackColor = Color.White
        Me.TextBox_belegnummer.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_belegnummer.Location = New Point(152, 72)
        Me.TextBox_belegnummer.Name = "TextBox_belegnummer"
        Me.TextBox_belegnummer.Size = New Size(139, 24)
        Me.TextBox_belegnummer.TabIndex = 2
        Me.TextBox_belegnummer.TextAlign = HorizontalAlignment.Center
        'TextBox_Rechnungsnummer
        Me.TextBox_Rechnungsnummer.BackColor = Color.White
        Me.TextBox_Rechnungsnummer.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_Rechnungsnummer.Location = New Point(152, 44)
        Me.TextBox_Rechnungsnummer.Name = "TextBox_Rechnungsnummer"
        Me.TextBox_Rechnungsnummer.Size = New Size(139, 24)
        Me.TextBox_Rechnungsnummer.TabIndex = 1
        Me.TextBox_Rechnungsnummer.TextAlign = HorizontalAlignment.Center
        'lbl_bedienername
        Me.lbl_bedienername.AutoSize = True
        Me.lbl_bedienername.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.lbl_bedienername.ForeColor = Color.Maroon
        Me.lbl_bedienername.Location = New Point(12, 131)
        Me.lbl_bedienername.Name = "lbl_bedienername"
        Me.lbl_bedienername.Size = New Size(66, 19)
        Me.lbl_bedienername.TabIndex = 53
        Me.lbl_bedienername.Text = "Benutzer:"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label7.Location = New Point(12, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New Size(110, 38)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "Zahlart, Station, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Kunde, Artikel:"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label6.Location = New Point(11, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(95, 19)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Tischnummer:"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label5.Location = New Point(11, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Size(125, 19)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "Buchungsnummer:"
        'Label_enddatum
        Me.Label_enddatum.AutoSize = True
        Me.Label_enddatum.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label_enddatum.ForeColor = Color.Maroon
        Me.Label_enddatum.Location = New Point(330, 357)
        Me.Label_enddatum.Name = "Label_enddatum"
        Me.Label_enddatum.Size = New Size(30, 19)
        Me.Label_enddatum.TabIndex = 50
        Me.Label_enddatum.Text = "bis "
        'Label_startdatum
        Me.Label_startdatum.AutoSize = True
        Me.Label_startdatum.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label_startdatum.ForeColor = Color.Maroon
        Me.Label_startdatum.Location = New Point(330, 332)
        Me.Label_startdatum.Name = "Label_startdatum"
        Me.Label_startdatum.Size = New Size(36, 19)
        Me.Label_startdatum.TabIndex = 49
        Me.Label_startdatum.Text = "von "
        'ComboBox_Jahr
        Me.ComboBox_Jahr.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Jahr.ForeColor = Color.Maroon
        Me.ComboBox_Jahr.FormattingEnabled = True
        Me.ComboBox_Jahr.Items.AddRange(New Object() {"2014", "2015", "2016", "2017", "2018", "2019", "2020", "2021", "2022", "2023", "2024", "2025", "2026", "2027", "2028", "2029", "2030", "2031", "2032", "2033", "2034"})
        Me.ComboBox_Jahr.Location = New Point(438, 71)
        Me.ComboBox_Jahr.Name = "ComboBox_Jahr"
        Me.ComboBox_Jahr.Size = New Size(95, 27)
        Me.ComboBox_Jahr.TabIndex = 48
        'RadioButton_mehrere
        Me.RadioButton_mehrere.AutoSize = True
        Me.RadioButton_mehrere.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_mehrere.ForeColor = Color.Maroon
        Me.RadioButton_mehrere.Location = New Point(334, 129)
        Me.RadioButton_mehrere.Name = "RadioButton_mehrere"
        Me.RadioButton_mehrere.Size = New Size(111, 23)
        Me.RadioButton_mehrere.TabIndex = 47
        Me.RadioButton_mehrere.Text = "mehrere Tage"
        Me.RadioButton_mehrere.UseVisualStyleBackColor = True
        'RadioButton_jahr
        Me.RadioButton_jahr.AutoSize = True
        Me.RadioButton_jahr.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_jahr.ForeColor = Color.Maroon
        Me.RadioButton_jahr.Location = New Point(334, 73)
        Me.RadioButton_jahr.Name = "RadioButton_jahr"
        Me.RadioButton_jahr.Size = New Size(98, 23)
        Me.RadioButton_jahr.TabIndex = 46
        Me.RadioButton_jahr.Text = "ganzes Jahr"
        Me.RadioButton_jahr.UseVisualStyleBackColor = True
        'RadioButton_einzelner
        Me.RadioButton_einzelner.AutoSize = True
        Me.RadioButton_einzelner.Checked = True
        Me.RadioButton_einzelner.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_einzelner.ForeColor = Color.Maroon
        Me.RadioButton_einzelner.Location = New Point(334, 101)
        Me.RadioButton_einzelner.Name = "RadioButton_einzelner"
        Me.RadioButton_einzelner.Size = New Size(107, 23)
        Me.RadioButton_einzelner.TabIndex = 45
        Me.RadioButton_einzelner.TabStop = True
        Me.RadioButton_einzelner.Text = "einzelner Tag"
        Me.RadioButton_einzelner.UseVisualStyleBackColor = True
        'RadioButton_komplett
        Me.RadioButton_komplett.AutoSize = True
        Me.RadioButton_komplett.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.RadioButton_komplett.ForeColor = Color.Maroon
        Me.RadioButton_komplett.Location = New Point(334, 45)
        Me.RadioButton_komplett.Name = "RadioButton_komplett"
        Me.RadioButton_komplett.Size = New Size(187, 23)
        Me.RadioButton_komplett.TabIndex = 43
        Me.RadioButton_komplett.Text = "kompletten Datenbestand"
        Me.RadioButton_komplett.UseVisualStyleBackColor = True
        'btn_suchen
        Me.btn_suchen.BackColor = Color.GreenYellow
        Me.btn_suchen.FlatStyle = FlatStyle.Flat
        Me.btn_suchen.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.btn_suchen.Image = My.Resources.Resources.lupegross
        Me.btn_suchen.ImageAlign = ContentAlignment.MiddleRight
        Me.btn_suchen.Location = New Point(16, 215)
        Me.btn_suchen.Name = "btn_suchen"
        Me.btn_suchen.Size = New Size(183, 35)
        Me.btn_suchen.TabIndex = 43
        Me.btn_suchen.Text = " Suche starten"
        Me.btn_suchen.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.btn_suchen.UseVisualStyleBackColor = False
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label4.Location = New Point(11, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(132, 19)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Rechnungsnummer:"
        'MonthCalendar1
        Me.MonthCalendar1.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.MonthCalendar1.ForeColor = Color.Maroon
        Me.MonthCalendar1.Location = New Point(334, 157)
        Me.MonthCalendar1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.MonthCalendar1.MaxSelectionCount = 366
        Me.MonthCalendar1.MinDate = New Date(2014, 1, 1, 0, 0, 0, 0)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 35
        Me.MonthCalendar1.TitleForeColor = Color.Maroon
        'TextBox_logeintrag
        Me.TextBox_logeintrag.BackColor = Color.White
        Me.TextBox_logeintrag.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_logeintrag.Location = New Point(152, 159)
        Me.TextBox_logeintrag.Name = "TextBox_logeintrag"
        Me.TextBox_logeintrag.Size = New Size(139, 24)
        Me.TextBox_logeintrag.TabIndex = 50
        Me.TextBox_logeintrag.TextAlign = HorizontalAlignment.Center
        'Panel_Tabelle
        Me.Panel_Tabelle.BackColor = Color.White
        Me.Panel_Tabelle.Controls.Add(Me.DataGridView_Umsaetze)
        Me.Panel_Tabelle.Location = New Point(12, 90)
        Me.Panel_Tabelle.Name = "Panel_Tabelle"
        Me.Panel_Tabelle.Size = New Size(984, 524)
        Me.Panel_Tabelle.TabIndex = 22
        'DataGridView_Umsaetze
        Me.DataGridView_Umsaetze.AllowUserToAddRows = False
        Me.DataGridView_Umsaetze.AllowUserToDeleteRows = False
        Me.DataGridView_Umsaetze.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DataGridView_Umsaetze.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DataGridView_Umsaetze.BackgroundColor = Color.White
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = Color.White
        DataGridViewCellStyle1.Font = New Font("Microsoft YaHei UI", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = Color.OrangeRed
        DataGridViewCellStyle1.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = DataGridViewTriState.[True]
        Me.DataGridView_Umsaetze.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Umsaetze.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = Color.White
        DataGridViewCellStyle2.Font = New Font("Microsoft YaHei UI", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = Color.OrangeRed
        DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.[False]
        Me.DataGridView_Umsaetze.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Umsaetze.Dock = DockStyle.Fill
        Me.DataGridView_Umsaetze.EnableHeadersVisualStyles = False
        Me.DataGridView_Umsaetze.GridColor = Color.WhiteSmoke
        Me.DataGridView_Umsaetze.Location = New Point(0, 0)
        Me.DataGridView_Umsaetze.MultiSelect = False
        Me.DataGridView_Umsaetze.Name = "DataGridView_Umsaetze"
        Me.DataGridView_Umsaetze.ReadOnly = True
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = Color.White
        DataGridViewCellStyle3.Font = New Font("Microsoft YaHei UI", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = Color.OrangeRed
        DataGridViewCellStyle3.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.[True]
        Me.DataGridView_Umsaetze.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_Umsaetze.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Umsaetze.ShowCellToolTips = False
        Me.DataGridView_Umsaetze.ShowEditingIcon = False
        Me.DataGridView_Umsaetze.Size = New Size(984, 524)
        Me.DataGridView_Umsaetze.TabIndex = 16
        'btn_TabelleArtikelumsaetze
        Me.btn_TabelleArtikelumsaetze.BackColor = Color.White
        Me.btn_TabelleArtikelumsaetze.FlatStyle = FlatStyle.Flat
        Me.btn_TabelleArtikelumsaetze.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TabelleArtikelumsaetze.Location = New Point(189, 57)
        Me.btn_TabelleArtikelumsaetze.Name = "btn_TabelleArtikelumsaetze"
        Me.btn_TabelleArtikelumsaetze.Size = New Size(178, 30)
        Me.btn_TabelleArtikelumsaetze.TabIndex = 34
        Me.btn_TabelleArtikelumsaetze.Text = "Tabelle Artikelumsätze"
        Me.btn_TabelleArtikelumsaetze.UseVisualStyleBackColor = False
        'TextBox_SBuchungsnummer
        Me.TextBox_SBuchungsnummer.BackColor = Color.White
        Me.TextBox_SBuchungsnummer.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_SBuchungsnummer.Location = New Point(152, 330)
        Me.TextBox_SBuchungsnummer.Name = "TextBox_SBuchungsnummer"
        Me.TextBox_SBuchungsnummer.Size = New Size(115, 24)
        Me.TextBox_SBuchungsnummer.TabIndex = 58
        Me.TextBox_SBuchungsnummer.TextAlign = HorizontalAlignment.Center
        'CheckBox_Listmodus
        Me.CheckBox_Listmodus.AutoSize = True
        Me.CheckBox_Listmodus.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Listmodus.Location = New Point(373, 62)
        Me.CheckBox_Listmodus.Name = "CheckBox_Listmodus"
        Me.CheckBox_Listmodus.Size = New Size(91, 23)
        Me.CheckBox_Listmodus.TabIndex = 56
        Me.CheckBox_Listmodus.Text = "Listmodus"
        Me.CheckBox_Listmodus.UseVisualStyleBackColor = True
        'btn_TagabLeeren
        Me.btn_TagabLeeren.BackColor = Color.White
        Me.btn_TagabLeeren.FlatStyle = FlatStyle.Flat
        Me.btn_TagabLeeren.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TagabLeeren.Image = My.Resources.Resources.abbruch_12
        Me.btn_TagabLeeren.Location = New Point(506, 436)
        Me.btn_TagabLeeren.Name = "btn_TagabLeeren"
        Me.btn_TagabLeeren.Size = New Size(27, 27)
        Me.btn_TagabLeeren.TabIndex = 70
        Me.btn_TagabLeeren.UseVisualStyleBackColor = False
        'DateTimePicker_DateBis
        Me.DateTimePicker_DateBis.CalendarForeColor = Color.Maroon
        Me.DateTimePicker_DateBis.CalendarTitleForeColor = Color.Maroon
        Me.DateTimePicker_DateBis.CustomFormat = "dd.MM.yyyy hh:mm:ss"
        Me.DateTimePicker_DateBis.Enabled = False
        Me.DateTimePicker_DateBis.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker_DateBis.Format = DateTimePickerFormat.[Short]
        Me.DateTimePicker_DateBis.Location = New Point(363, 357)
        Me.DateTimePicker_DateBis.Name = "DateTimePicker_DateBis"
        Me.DateTimePicker_DateBis.Size = New Size(91, 24)
        Me.DateTimePicker_DateBis.TabIndex = 69
        'DateTimePicker_DateVon
        Me.DateTimePicker_DateVon.CalendarForeColor = Color.Maroon
        Me.DateTimePicker_DateVon.CalendarTitleForeColor = Color.Maroon
        Me.DateTimePicker_DateVon.CustomFormat = ""
        Me.DateTimePicker_DateVon.Enabled = False
        Me.DateTimePicker_DateVon.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker_DateVon.Format = DateTimePickerFormat.[Short]
        Me.DateTimePicker_DateVon.Location = New Point(363, 327)
        Me.DateTimePicker_DateVon.Name = "DateTimePicker_DateVon"
        Me.DateTimePicker_DateVon.Size = New Size(91, 24)
        Me.DateTimePicker_DateVon.TabIndex = 68
        'DateTimePicker_bis
        Me.DateTimePicker_bis.CalendarForeColor = Color.Maroon
        Me.DateTimePicker_bis.CalendarTitleForeColor = Color.Maroon
        Me.DateTimePicker_bis.CustomFormat = "dd.MM.yyyy hh:mm:ss"
        Me.DateTimePicker_bis.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker_bis.Format = DateTimePickerFormat.Time
        Me.DateTimePicker_bis.Location = New Point(453, 357)
        Me.DateTimePicker_bis.Name = "DateTimePicker_bis"
        Me.DateTimePicker_bis.ShowUpDown = True
        Me.DateTimePicker_bis.Size = New Size(80, 24)
        Me.DateTimePicker_bis.TabIndex = 67
        'DateTimePicker_von
        Me.DateTimePicker_von.CalendarForeColor = Color.Maroon
        Me.DateTimePicker_von.CalendarTitleForeColor = Color.Maroon
        Me.DateTimePicker_von.CustomFormat = ""
        Me.DateTimePicker_von.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.DateTimePicker_von.Format = DateTimePickerFormat.Time
        Me.DateTimePicker_von.Location = New Point(453, 327)
        Me.DateTimePicker_von.Name = "DateTimePicker_von"
        Me.DateTimePicker_von.ShowUpDown = True
        Me.DateTimePicker_von.Size = New Size(80, 24)
        Me.DateTimePicker_von.TabIndex = 66
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New Font("Microsoft YaHei UI", 15.75!, FontStyle.Bold)
        Me.Label8.ForeColor = Color.Maroon
        Me.Label8.Location = New Point(10, 399)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New Size(506, 28)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "Zeige nur Umsätze folgender Tagesabschlüsse:"
        'ComboBox_Tagab
        Me.ComboBox_Tagab.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Tagab.ForeColor = Color.Maroon
        Me.ComboBox_Tagab.FormattingEnabled = True
        Me.ComboBox_Tagab.Location = New Point(48, 436)
        Me.ComboBox_Tagab.Name = "ComboBox_Tagab"
        Me.ComboBox_Tagab.Size = New Size(452, 27)
        Me.ComboBox_Tagab.TabIndex = 64
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label10.Location = New Point(11, 361)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New Size(95, 19)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "Tischnummer:"
        'TextBox_STisch
        Me.TextBox_STisch.BackColor = Color.White
        Me.TextBox_STisch.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_STisch.Location = New Point(152, 358)
        Me.TextBox_STisch.Name = "TextBox_STisch"
        Me.TextBox_STisch.Size = New Size(115, 24)
        Me.TextBox_STisch.TabIndex = 62
        Me.TextBox_STisch.TextAlign = HorizontalAlignment.Center
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label9.Location = New Point(11, 304)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New Size(132, 19)
        Me.Label9.TabIndex = 61
        Me.Label9.Text = "Rechnungsnummer:"
        'TextBox_SRechnungsnummer
        Me.TextBox_SRechnungsnummer.BackColor = Color.White
        Me.TextBox_SRechnungsnummer.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_SRechnungsnummer.Location = New Point(152, 301)
        Me.TextBox_SRechnungsnummer.Name = "TextBox_SRechnungsnummer"
        Me.TextBox_SRechnungsnummer.Size = New Size(115, 24)
        Me.TextBox_SRechnungsnummer.TabIndex = 60
        Me.TextBox_SRechnungsnummer.TextAlign = HorizontalAlignment.Center
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label3.Location = New Point(11, 333)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(125, 19)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "Buchungsnummer:"
        'btn_TabelleRechnungen
        Me.btn_TabelleRechnungen.BackColor = Color.White
        Me.btn_TabelleRechnungen.FlatStyle = FlatStyle.Flat
        Me.btn_TabelleRechnungen.Font = New Font("Microsoft YaHei UI", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TabelleRechnungen.ForeColor = Color.Black
        Me.btn_TabelleRechnungen.Location = New Point(12, 57)
        Me.btn_TabelleRechnungen.Name = "btn_TabelleRechnungen"
        Me.btn_TabelleRechnungen.Size = New Size(178, 30)
        Me.btn_TabelleRechnungen.TabIndex = 53
        Me.btn_TabelleRechnungen.Text = "Tabelle Rechnungen"
        Me.btn_TabelleRechnungen.UseVisualStyleBackColor = False
        'ComboBox_Datenbank
        Me.ComboBox_Datenbank.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_Datenbank.FormattingEnabled = True
        Me.ComboBox_Datenbank.Items.AddRange(New Object() {"Umsaetze.bfp", "Umsaetze_Archiv_2014"})
        Me.ComboBox_Datenbank.Location = New Point(335, 8)
        Me.ComboBox_Datenbank.Name = "ComboBox_Datenbank"
        Me.ComboBox_Datenbank.Size = New Size(237, 27)
        Me.ComboBox_Datenbank.TabIndex = 72
        Me.ComboBox_Datenbank.Text = "Umsaetze.bfp"
        Me.ComboBox_Datenbank.Visible = False
        'Label_Archiv
        Me.Label_Archiv.AutoSize = True
        Me.Label_Archiv.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Archiv.Location = New Point(202, 11)
        Me.Label_Archiv.Name = "Label_Archiv"
        Me.Label_Archiv.Size = New Size(116, 19)
        Me.Label_Archiv.TabIndex = 73
        Me.Label_Archiv.Text = "Archivdatenbank:"
        Me.Label_Archiv.Visible = False
        'btn_verlassen
        Me.btn_verlassen.FlatStyle = FlatStyle.Flat
        Me.btn_verlassen.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.btn_verlassen.Location = New Point(837, 683)
        Me.btn_verlassen.Name = "btn_verlassen"
        Me.btn_verlassen.Size = New Size(159, 34)
        Me.btn_verlassen.TabIndex = 14
        Me.btn_verlassen.Text = "verlassen"
        Me.btn_verlassen.UseVisualStyleBackColor = True
        'TextBox_tischnummer
        Me.TextBox_tischnummer.BackColor = Color.White
        Me.TextBox_tischnummer.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_tischnummer.Location = New Point(152, 100)
        Me.TextBox_tischnummer.Name = "TextBox_tischnummer"
        Me.TextBox_tischnummer.Size = New Size(139, 24)
        Me.TextBox_tischnummer.TabIndex = 48
        Me.TextBox_tischnummer.TextAlign = HorizontalAlignment.Center
        'ComboBox_bediener
        Me.ComboBox_bediener.BackColor = Color.White
        Me.ComboBox_bediener.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_bediener.ForeColor = Color.Maroon
        Me.ComboBox_bediener.FormattingEnabled = True
        Me.ComboBox_bediener.Location = New Point(152, 128)
        Me.ComboBox_bediener.Name = "ComboBox_bediener"
        Me.ComboBox_bediener.Size = New Size(139, 27)
        Me.ComboBox_bediener.TabIndex = 56
        'btn_loeschen
        Me.btn_loeschen.BackColor = Color.OrangeRed
        Me.btn_loeschen.FlatStyle = FlatStyle.Flat
        Me.btn_loeschen.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.btn_loeschen.ForeColor = Color.White
        Me.btn_loeschen.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.btn_loeschen.ImageAlign = ContentAlignment.MiddleRight
        Me.btn_loeschen.Location = New Point(205, 215)
        Me.btn_loeschen.Name = "btn_loeschen"
        Me.btn_loeschen.Size = New Size(86, 35)
        Me.btn_loeschen.TabIndex = 44
        Me.btn_loeschen.Text = " reset"
        Me.btn_loeschen.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.btn_loeschen.UseVisualStyleBackColor = False
        'Panel_Zeitraum
        Me.Panel_Zeitraum.BorderStyle = BorderStyle.FixedSingle
        Me.Panel_Zeitraum.Controls.Add(Me.Label21)
        Me.Panel_Zeitraum.Controls.Add(Me.Label20)
        Me.Panel_Zeitraum.Controls.Add(Me.CheckBox_NurGutscheine)
        Me.Panel_Zeitraum.Controls.Add(Me.btn_TagabLeerenbis)
        Me.Panel_Zeitraum.Controls.Add(Me.Label17)
        Me.Panel_Zeitraum.Controls.Add(Me.btn_loeschen)
        Me.Panel_Zeitraum.Controls.Add(Me.Label16)
        Me.Panel_Zeitraum.Controls.Add(Me.btn_suchen)
        Me.Panel_Zeitraum.Controls.Add(Me.ComboBox_TagabBis)
        Me.Panel_Zeitraum.Controls.Add(Me.ComboBox_bediener)
        Me.Panel_Zeitraum.Controls.Add(Me.Label12)
        Me.Panel_Zeitraum.Controls.Add(Me.TextBox_logeintrag)
        Me.Panel_Zeitraum.Controls.Add(Me.Label1)
        Me.Panel_Zeitraum.Controls.Add(Me.PictureBox_SucheNachTischNummer)
        Me.Panel_Zeitraum.Controls.Add(Me.PictureBox_SucheNachBuchungsNr)
        Me.Panel_Zeitraum.Controls.Add(Me.Label7)
        Me.Panel_Zeitraum.Controls.Add(Me.lbl_bedienername)
        Me.Panel_Zeitraum.Controls.Add(Me.TextBox_tischnummer)
        Me.Panel_Zeitraum.Controls.Add(Me.Label6)
        Me.Panel_Zeitraum.Controls.Add(Me.PictureBox_SucheNachRechnungsnummer)
        Me.Panel_Zeitraum.Controls.Add(Me.TextBox_belegnummer)
        Me.Panel_Zeitraum.Controls.Add(Me.DateTimePicker_DateBis)
        Me.Panel_Zeitraum.Controls.Add(Me.TextBox_Rechnungsnummer)
        Me.Panel_Zeitraum.Controls.Add(Me.DateTimePicker_DateVon)
        Me.Panel_Zeitraum.Controls.Add(Me.Label5)
        Me.Panel_Zeitraum.Controls.Add(Me.Button_SortierungClose)
        Me.Panel_Zeitraum.Controls.Add(Me.Label4)
        Me.Panel_Zeitraum.Controls.Add(Me.TextBox_SBuchungsnummer)
        Me.Panel_Zeitraum.Controls.Add(Me.Label2)
        Me.Panel_Zeitraum.Controls.Add(Me.btn_TagabLeeren)
        Me.Panel_Zeitraum.Controls.Add(Me.TextBox_SRechnungsnummer)
        Me.Panel_Zeitraum.Controls.Add(Me.MonthCalendar1)
        Me.Panel_Zeitraum.Controls.Add(Me.RadioButton_komplett)
        Me.Panel_Zeitraum.Controls.Add(Me.DateTimePicker_bis)
        Me.Panel_Zeitraum.Controls.Add(Me.RadioButton_einzelner)
        Me.Panel_Zeitraum.Controls.Add(Me.DateTimePicker_von)
        Me.Panel_Zeitraum.Controls.Add(Me.RadioButton_jahr)
        Me.Panel_Zeitraum.Controls.Add(Me.Label8)
        Me.Panel_Zeitraum.Controls.Add(Me.RadioButton_mehrere)
        Me.Panel_Zeitraum.Controls.Add(Me.ComboBox_Tagab)
        Me.Panel_Zeitraum.Controls.Add(Me.ComboBox_Jahr)
        Me.Panel_Zeitraum.Controls.Add(Me.Label10)
        Me.Panel_Zeitraum.Controls.Add(Me.Label_startdatum)
        Me.Panel_Zeitraum.Controls.Add(Me.TextBox_STisch)
        Me.Panel_Zeitraum.Controls.Add(Me.Label_enddatum)
        Me.Panel_Zeitraum.Controls.Add(Me.Label9)
        Me.Panel_Zeitraum.Controls.Add(Me.Label3)
        Me.Panel_Zeitraum.Location = New Point(1023, 90)
        Me.Panel_Zeitraum.Name = "Panel_Zeitraum"
        Me.Panel_Zeitraum.Size = New Size(546, 524)
        Me.Panel_Zeitraum.TabIndex = 187
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label21.ForeColor = Color.Maroon
        Me.Label21.Location = New Point(298, 501)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New Size(148, 19)
        Me.Label21.TabIndex = 199
        Me.Label21.Text = "▬ als Bericht druckbar"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label20.Location = New Point(137, 501)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New Size(151, 19)
        Me.Label20.TabIndex = 198
        Me.Label20.Text = "▬ als CSV exportierbar"
        'CheckBox_NurGutscheine
        Me.CheckBox_NurGutscheine.AutoSize = True
        Me.CheckBox_NurGutscheine.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_NurGutscheine.ForeColor = Color.Maroon
        Me.CheckBox_NurGutscheine.Location = New Point(152, 188)
        Me.CheckBox_NurGutscheine.Name = "CheckBox_NurGutscheine"
        Me.CheckBox_NurGutscheine.Size = New Size(122, 23)
        Me.CheckBox_NurGutscheine.TabIndex = 196
        Me.CheckBox_NurGutscheine.Text = "nur Gutscheine"
        Me.CheckBox_NurGutscheine.UseVisualStyleBackColor = True
        'btn_TagabLeerenbis
        Me.btn_TagabLeerenbis.BackColor = Color.White
        Me.btn_TagabLeerenbis.FlatStyle = FlatStyle.Flat
        Me.btn_TagabLeerenbis.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.btn_TagabLeerenbis.Image = My.Resources.Resources.abbruch_12
        Me.btn_TagabLeerenbis.Location = New Point(506, 467)
        Me.btn_TagabLeerenbis.Name = "btn_TagabLeerenbis"
        Me.btn_TagabLeerenbis.Size = New Size(27, 27)
        Me.btn_TagabLeerenbis.TabIndex = 195
        Me.btn_TagabLeerenbis.UseVisualStyleBackColor = False
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label17.ForeColor = Color.Maroon
        Me.Label17.Location = New Point(12, 440)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New Size(32, 19)
        Me.Label17.TabIndex = 194
        Me.Label17.Text = "von"
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label16.ForeColor = Color.Maroon
        Me.Label16.Location = New Point(12, 470)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New Size(26, 19)
        Me.Label16.TabIndex = 193
        Me.Label16.Text = "bis"
        'ComboBox_TagabBis
        Me.ComboBox_TagabBis.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_TagabBis.ForeColor = Color.Maroon
        Me.ComboBox_TagabBis.FormattingEnabled = True
        Me.ComboBox_TagabBis.Location = New Point(48, 467)
        Me.ComboBox_TagabBis.Name = "ComboBox_TagabBis"
        Me.ComboBox_TagabBis.Size = New Size(452, 27)
        Me.ComboBox_TagabBis.TabIndex = 192
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = Color.Transparent
        Me.Label12.Font = New Font("Microsoft YaHei UI", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = Color.Maroon
        Me.Label12.Location = New Point(329, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New Size(109, 28)
        Me.Label12.TabIndex = 191
        Me.Label12.Text = "Zeitraum"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = Color.Transparent
        Me.Label1.Font = New Font("Microsoft YaHei UI", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(154, 28)
        Me.Label1.TabIndex = 190
        Me.Label1.Text = "Suchkriterien"
        'PictureBox_SucheNachTischNummer
        Me.PictureBox_SucheNachTischNummer.Image = My.Resources.Resources.lupegross
        Me.PictureBox_SucheNachTischNummer.Location = New Point(273, 362)
        Me.PictureBox_SucheNachTischNummer.Name = "PictureBox_SucheNachTischNummer"
        Me.PictureBox_SucheNachTischNummer.Size = New Size(18, 18)
        Me.PictureBox_SucheNachTischNummer.SizeMode = PictureBoxSizeMode.AutoSize
        Me.PictureBox_SucheNachTischNummer.TabIndex = 189
        Me.PictureBox_SucheNachTischNummer.TabStop = False
        'PictureBox_SucheNachBuchungsNr
        Me.PictureBox_SucheNachBuchungsNr.Image = My.Resources.Resources.lupegross
        Me.PictureBox_SucheNachBuchungsNr.Location = New Point(273, 334)
        Me.PictureBox_SucheNachBuchungsNr.Name = "PictureBox_SucheNachBuchungsNr"
        Me.PictureBox_SucheNachBuchungsNr.Size = New Size(18, 18)
        Me.PictureBox_SucheNachBuchungsNr.SizeMode = PictureBoxSizeMode.AutoSize
        Me.PictureBox_SucheNachBuchungsNr.TabIndex = 188
        Me.PictureBox_SucheNachBuchungsNr.TabStop = False
        'PictureBox_SucheNachRechnungsnummer
        Me.PictureBox_SucheNachRechnungsnummer.Image = My.Resources.Resources.lupegross
        Me.PictureBox_SucheNachRechnungsnummer.Location = New Point(273, 304)
        Me.PictureBox_SucheNachRechnungsnummer.Name = "PictureBox_SucheNachRechnungsnummer"
        Me.PictureBox_SucheNachRechnungsnummer.Size = New Size(18, 18)
        Me.PictureBox_SucheNachRechnungsnummer.SizeMode = PictureBoxSizeMode.AutoSize
        Me.PictureBox_SucheNachRechnungsnummer.TabIndex = 187
        Me.PictureBox_SucheNachRechnungsnummer.TabStop = False
        'Button_SortierungClose
        Me.Button_SortierungClose.BackColor = Color.OrangeRed
        Me.Button_SortierungClose.FlatStyle = FlatStyle.Flat
        Me.Button_SortierungClose.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SortierungClose.ForeColor = Color.White
        Me.Button_SortierungClose.ImageAlign = ContentAlignment.MiddleRight
        Me.Button_SortierungClose.Location = New Point(506, 8)
        Me.Button_SortierungClose.Name = "Button_SortierungClose"
        Me.Button_SortierungClose.Size = New Size(27, 28)
        Me.Button_SortierungClose.TabIndex = 186
        Me.Button_SortierungClose.Text = "X"
        Me.Button_SortierungClose.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.Button_SortierungClose.UseVisualStyleBackColor = False
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = Color.Transparent
        Me.Label2.Font = New Font("Microsoft YaHei UI", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New Point(10, 266)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(131, 28)
        Me.Label2.TabIndex = 184
        Me.Label2.Text = "Folgesuche"
        'ContextMenuStrip1
        Me.ContextMenuStrip1.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.ContextMenuStrip1.Items.AddRange(New ToolStripItem() {Me.AngezeigteDatenAlsCSVDateiExportierenToolStripMenuItem, Me.DatenexportToolStripMenuItem, Me.AktuelleTabellenansicht11DruckenteilweiseToolStripMenuItem, Me.OnScreenTastaturStartenToolStripMenuItem, Me.ArchivoptionAktivierenToolStripMenuItem, Me.EigeneSQLAbfrageToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New Size(350, 148)
        'AngezeigteDatenAlsCSVDateiExportierenToolStripMenuItem
        Me.AngezeigteDatenAlsCSVDateiExportierenToolStripMenuItem.Name = "AngezeigteDatenAlsCSVDateiExportierenToolStripMenuItem"
        Me.AngezeigteDatenAlsCSVDateiExportierenToolStripMenuItem.Size = New Size(349, 24)
        Me.AngezeigteDatenAlsCSVDateiExportierenToolStripMenuItem.Text = "Angezeigte Daten als CSV-Datei exportieren"
        'DatenexportToolStripMenuItem
        Me.DatenexportToolStripMenuItem.Name = "DatenexportToolStripMenuItem"
        Me.DatenexportToolStripMenuItem.Size = New Size(349, 24)
        Me.DatenexportToolStripMenuItem.Text = "Datenexport"
        'AktuelleTabellenansicht11DruckenteilweiseToolStripMenuItem
        Me.AktuelleTabellenansicht11DruckenteilweiseToolStripMenuItem.Name = "AktuelleTabellenansicht11DruckenteilweiseToolStripMenuItem"
        Me.AktuelleTabellenansicht11DruckenteilweiseToolStripMenuItem.Size = New Size(349, 24)
        Me.AktuelleTabellenansicht11DruckenteilweiseToolStripMenuItem.Text = "Aktuelle Tabellenansicht 1:1 drucken"
        'OnScreenTastaturStartenToolStripMenuItem
        Me.OnScreenTastaturStartenToolStripMenuItem.Name = "OnScreenTastaturStartenToolStripMenuItem"
        Me.OnScreenTastaturStartenToolStripMenuItem.Size = New Size(349, 24)
        Me.OnScreenTastaturStartenToolStripMenuItem.Text = "On Screen Tastatur starten"
        'ArchivoptionAktivierenToolStripMenuItem
        Me.ArchivoptionAktivierenToolStripMenuItem.Name = "ArchivoptionAktivierenToolStripMenuItem"
        Me.ArchivoptionAktivierenToolStripMenuItem.Size = New Size(349, 24)
        Me.ArchivoptionAktivierenToolStripMenuItem.Text = "Archivoption aktivieren"
        'EigeneSQLAbfrageToolStripMenuItem
        Me.EigeneSQLAbfrageToolStripMenuItem.Name = "EigeneSQLAbfrageToolStripMenuItem"
        Me.EigeneSQLAbfrageToolStripMenuItem.Size = New Size(349, 24)
        Me.EigeneSQLAbfrageToolStripMenuItem.Text = "Eigene SQL Abfrage"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = Color.Transparent
        Me.Label13.Font = New Font("Microsoft YaHei UI", 15.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New Point(7, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New Size(245, 28)
        Me.Label13.TabIndex = 188
        Me.Label13.Text = "Erweiterte Belegsuche"
        'PictureBox_Logo
        Me.PictureBox_Logo.Image = My.Resources.Resources.quavotralogo
        Me.PictureBox_Logo.Location = New Point(758, 4)
        Me.PictureBox_Logo.Name = "PictureBox_Logo"
        Me.PictureBox_Logo.Size = New Size(238, 35)
        Me.PictureBox_Logo.SizeMode = PictureBoxSizeMode.AutoSize
        Me.PictureBox_Logo.TabIndex = 189
        Me.PictureBox_Logo.TabStop = False
        'Panel_Drucker
        Me.Panel_Drucker.Controls.Add(Me.Label_Statusmeldung)
        Me.Panel_Drucker.Controls.Add(Me.Button_Berichterstellen)
        Me.Panel_Drucker.Controls.Add(Me.ComboBox_Datenbank)
        Me.Panel_Drucker.Controls.Add(Me.Label_Archiv)
        Me.Panel_Drucker.Location = New Point(0, 635)
        Me.Panel_Drucker.Name = "Panel_Drucker"
        Me.Panel_Drucker.Size = New Size(996, 41)
        Me.Panel_Drucker.TabIndex = 190
        'Label_Statusmeldung
        Me.Label_Statusmeldung.AutoSize = True
        Me.Label_Statusmeldung.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label_Statusmeldung.Location = New Point(589, 11)
        Me.Label_Statusmeldung.Name = "Label_Statusmeldung"
        Me.Label_Statusmeldung.Size = New Size(158, 19)
        Me.Label_Statusmeldung.TabIndex = 118
        Me.Label_Statusmeldung.Text = "Druck Statusmeldungen"
        Me.Label_Statusmeldung.Visible = False
        'Button_Berichterstellen
        Me.Button_Berichterstellen.BackColor = Color.White
        Me.Button_Berichterstellen.FlatStyle = FlatStyle.Flat
        Me.Button_Berichterstellen.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Berichterstellen.ForeColor = Color.Black
        Me.Button_Berichterstellen.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.Button_Berichterstellen.ImageAlign = ContentAlignment.MiddleRight
        Me.Button_Berichterstellen.Location = New Point(12, 3)
        Me.Button_Berichterstellen.Name = "Button_Berichterstellen"
        Me.Button_Berichterstellen.Size = New Size(178, 35)
        Me.Button_Berichterstellen.TabIndex = 117
        Me.Button_Berichterstellen.Text = " Bericht erstellen"
        Me.Button_Berichterstellen.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.Button_Berichterstellen.UseVisualStyleBackColor = False
        'Button_SucheEinblenden
        Me.Button_SucheEinblenden.BackColor = Color.GreenYellow
        Me.Button_SucheEinblenden.FlatStyle = FlatStyle.Flat
        Me.Button_SucheEinblenden.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Button_SucheEinblenden.Image = My.Resources.Resources.lupegross
        Me.Button_SucheEinblenden.ImageAlign = ContentAlignment.MiddleRight
        Me.Button_SucheEinblenden.Location = New Point(758, 57)
        Me.Button_SucheEinblenden.Name = "Button_SucheEinblenden"
        Me.Button_SucheEinblenden.Size = New Size(238, 30)
        Me.Button_SucheEinblenden.TabIndex = 191
        Me.Button_SucheEinblenden.Text = " Suchkriterien und Zeitraum"
        Me.Button_SucheEinblenden.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.Button_SucheEinblenden.UseVisualStyleBackColor = False
        'Panel_Druckausgabe
        Me.Panel_Druckausgabe.BackColor = Color.GreenYellow
        Me.Panel_Druckausgabe.BorderStyle = BorderStyle.FixedSingle
        Me.Panel_Druckausgabe.Controls.Add(Me.CheckBox_RennerPenner)
        Me.Panel_Druckausgabe.Controls.Add(Me.Button_Mailen)
        Me.Panel_Druckausgabe.Controls.Add(Me.TextBox_BelegsucheTitel)
        Me.Panel_Druckausgabe.Controls.Add(Me.Label22)
        Me.Panel_Druckausgabe.Controls.Add(Me.Panel3)
        Me.Panel_Druckausgabe.Controls.Add(Me.Panel2)
        Me.Panel_Druckausgabe.Controls.Add(Me.Label19)
        Me.Panel_Druckausgabe.Controls.Add(Me.Panel1)
        Me.Panel_Druckausgabe.Controls.Add(Me.Label18)
        Me.Panel_Druckausgabe.Controls.Add(Me.Button_Abbrechen)
        Me.Panel_Druckausgabe.Controls.Add(Me.btn_drucken)
        Me.Panel_Druckausgabe.Controls.Add(Me.ComboBox_drucker)
        Me.Panel_Druckausgabe.Controls.Add(Me.CheckBox_Bondrucker)
        Me.Panel_Druckausgabe.Controls.Add(Me.CheckBox_Stundenauswertung)
        Me.Panel_Druckausgabe.Controls.Add(Me.CheckBox_storni)
        Me.Panel_Druckausgabe.Controls.Add(Me.CheckBox_Tischstatistik)
        Me.Panel_Druckausgabe.Controls.Add(Me.btn_PDFBerichtErstellen)
        Me.Panel_Druckausgabe.Controls.Add(Me.CheckBox_Artikeldetails)
        Me.Panel_Druckausgabe.Controls.Add(Me.CheckBox_Artikelgruppenstatistik)
        Me.Panel_Druckausgabe.Controls.Add(Me.CheckBox_Bedienersummen)
        Me.Panel_Druckausgabe.Location = New Point(1586, 12)
        Me.Panel_Druckausgabe.Name = "Panel_Druckausgabe"
        Me.Panel_Druckausgabe.Size = New Size(599, 337)
        Me.Panel_Druckausgabe.TabIndex = 192
        Me.Panel_Druckausgabe.Visible = False
        'CheckBox_RennerPenner
        Me.CheckBox_RennerPenner.AutoSize = True
        Me.CheckBox_RennerPenner.Checked = True
        Me.CheckBox_RennerPenner.CheckState = CheckState.Checked
        Me.CheckBox_RennerPenner.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_RennerPenner.Location = New Point(138, 154)
        Me.CheckBox_RennerPenner.Name = "CheckBox_RennerPenner"
        Me.CheckBox_RennerPenner.Size = New Size(44, 23)
        Me.CheckBox_RennerPenner.TabIndex = 484
        Me.CheckBox_RennerPenner.Text = "RP"
        Me.CheckBox_RennerPenner.UseVisualStyleBackColor = True
        'Button_Mailen
        Me.Button_Mailen.BackColor = Color.White
        Me.Button_Mailen.FlatStyle = FlatStyle.Flat
        Me.Button_Mailen.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Mailen.ForeColor = Color.Black
        Me.Button_Mailen.Image = My.Resources.Resources.icon_mail_weisserhintergrund
        Me.Button_Mailen.ImageAlign = ContentAlignment.MiddleRight
        Me.Button_Mailen.Location = New Point(319, 278)
        Me.Button_Mailen.Name = "Button_Mailen"
        Me.Button_Mailen.Size = New Size(145, 35)
        Me.Button_Mailen.TabIndex = 483
        Me.Button_Mailen.Text = " Bericht mailen"
        Me.Button_Mailen.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.Button_Mailen.UseVisualStyleBackColor = False
        'TextBox_BelegsucheTitel
        Me.TextBox_BelegsucheTitel.BackColor = Color.White
        Me.TextBox_BelegsucheTitel.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.TextBox_BelegsucheTitel.Location = New Point(120, 72)
        Me.TextBox_BelegsucheTitel.Name = "TextBox_BelegsucheTitel"
        Me.TextBox_BelegsucheTitel.Size = New Size(456, 24)
        Me.TextBox_BelegsucheTitel.TabIndex = 481
        Me.TextBox_BelegsucheTitel.TextAlign = HorizontalAlignment.Center
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label22.Location = New Point(14, 75)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New Size(84, 19)
        Me.Label22.TabIndex = 482
        Me.Label22.Text = "Berichtstitel:"
        'Panel3
        Me.Panel3.BorderStyle = BorderStyle.FixedSingle
        Me.Panel3.Location = New Point(18, 112)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New Size(559, 1)
        Me.Panel3.TabIndex = 480
        'Panel2
        Me.Panel2.BorderStyle = BorderStyle.FixedSingle
        Me.Panel2.Location = New Point(17, 221)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New Size(559, 1)
        Me.Panel2.TabIndex = 479
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Font = New Font("Microsoft YaHei UI", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New Point(13, 120)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New Size(242, 19)
        Me.Label19.TabIndex = 478
        Me.Label19.Text = "Druckdetails ein- oder ausblenden:"
        'Panel1
        Me.Panel1.BackColor = Color.White
        Me.Panel1.BorderStyle = BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Button_CloseDetails)
        Me.Panel1.Controls.Add(Me.pic_bonitflexX)
        Me.Panel1.Location = New Point(-1, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New Size(599, 55)
        Me.Panel1.TabIndex = 476
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label15.Location = New Point(274, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New Size(220, 19)
        Me.Label15.TabIndex = 477
        Me.Label15.Text = "Parameter für die Berichtsausgabe"
        Me.Label15.Visible = False
        'Button_CloseDetails
        Me.Button_CloseDetails.BackColor = Color.White
        Me.Button_CloseDetails.FlatStyle = FlatStyle.Flat
        Me.Button_CloseDetails.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Button_CloseDetails.ForeColor = Color.Black
        Me.Button_CloseDetails.Image = My.Resources.Resources.abbruch_12
        Me.Button_CloseDetails.Location = New Point(561, 6)
        Me.Button_CloseDetails.Name = "Button_CloseDetails"
        Me.Button_CloseDetails.Size = New Size(28, 24)
        Me.Button_CloseDetails.TabIndex = 475
        Me.Button_CloseDetails.UseVisualStyleBackColor = False
        'pic_bonitflexX
        Me.pic_bonitflexX.Image = My.Resources.Resources.quavotralogo
        Me.pic_bonitflexX.Location = New Point(14, 9)
        Me.pic_bonitflexX.Name = "pic_bonitflexX"
        Me.pic_bonitflexX.Size = New Size(238, 35)
        Me.pic_bonitflexX.SizeMode = PictureBoxSizeMode.AutoSize
        Me.pic_bonitflexX.TabIndex = 81
        Me.pic_bonitflexX.TabStop = False
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Label18.Location = New Point(13, 242)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New Size(61, 19)
        Me.Label18.TabIndex = 119
        Me.Label18.Text = "Drucker:"
        'Button_Abbrechen
        Me.Button_Abbrechen.BackColor = Color.White
        Me.Button_Abbrechen.FlatStyle = FlatStyle.Popup
        Me.Button_Abbrechen.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Button_Abbrechen.ImageAlign = ContentAlignment.MiddleRight
        Me.Button_Abbrechen.Location = New Point(470, 278)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New Size(119, 35)
        Me.Button_Abbrechen.TabIndex = 80
        Me.Button_Abbrechen.Text = "abbrechen"
        Me.Button_Abbrechen.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.Button_Abbrechen.UseVisualStyleBackColor = False
        'btn_drucken
        Me.btn_drucken.BackColor = Color.White
        Me.btn_drucken.FlatStyle = FlatStyle.Flat
        Me.btn_drucken.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.btn_drucken.ForeColor = Color.Black
        Me.btn_drucken.Image = My.Resources.Resources.icon_drucker_weisserhintergrund
        Me.btn_drucken.ImageAlign = ContentAlignment.MiddleRight
        Me.btn_drucken.Location = New Point(17, 278)
        Me.btn_drucken.Name = "btn_drucken"
        Me.btn_drucken.Size = New Size(145, 35)
        Me.btn_drucken.TabIndex = 113
        Me.btn_drucken.Text = " Bericht drucken"
        Me.btn_drucken.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.btn_drucken.UseVisualStyleBackColor = False
        'ComboBox_drucker
        Me.ComboBox_drucker.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.ComboBox_drucker.FormattingEnabled = True
        Me.ComboBox_drucker.Location = New Point(90, 239)
        Me.ComboBox_drucker.Name = "ComboBox_drucker"
        Me.ComboBox_drucker.Size = New Size(288, 27)
        Me.ComboBox_drucker.TabIndex = 115
        'CheckBox_Bondrucker
        Me.CheckBox_Bondrucker.AutoSize = True
        Me.CheckBox_Bondrucker.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Bondrucker.Location = New Point(404, 243)
        Me.CheckBox_Bondrucker.Name = "CheckBox_Bondrucker"
        Me.CheckBox_Bondrucker.Size = New Size(129, 23)
        Me.CheckBox_Bondrucker.TabIndex = 112
        Me.CheckBox_Bondrucker.Text = "Bondruckformat"
        Me.CheckBox_Bondrucker.UseVisualStyleBackColor = True
        'CheckBox_Stundenauswertung
        Me.CheckBox_Stundenauswertung.AutoSize = True
        Me.CheckBox_Stundenauswertung.Checked = True
        Me.CheckBox_Stundenauswertung.CheckState = CheckState.Checked
        Me.CheckBox_Stundenauswertung.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Stundenauswertung.Location = New Point(404, 184)
        Me.CheckBox_Stundenauswertung.Name = "CheckBox_Stundenauswertung"
        Me.CheckBox_Stundenauswertung.Size = New Size(152, 23)
        Me.CheckBox_Stundenauswertung.TabIndex = 45
        Me.CheckBox_Stundenauswertung.Text = "Stundenauswertung"
        Me.CheckBox_Stundenauswertung.UseVisualStyleBackColor = True
        'CheckBox_storni
        Me.CheckBox_storni.AutoSize = True
        Me.CheckBox_storni.Checked = True
        Me.CheckBox_storni.CheckState = CheckState.Checked
        Me.CheckBox_storni.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_storni.Location = New Point(17, 184)
        Me.CheckBox_storni.Name = "CheckBox_storni"
        Me.CheckBox_storni.Size = New Size(144, 23)
        Me.CheckBox_storni.TabIndex = 0
        Me.CheckBox_storni.Text = "Artikelrücknahmen"
        Me.CheckBox_storni.UseVisualStyleBackColor = True
        'CheckBox_Tischstatistik
        Me.CheckBox_Tischstatistik.AutoSize = True
        Me.CheckBox_Tischstatistik.Checked = True
        Me.CheckBox_Tischstatistik.CheckState = CheckState.Checked
        Me.CheckBox_Tischstatistik.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Tischstatistik.Location = New Point(404, 155)
        Me.CheckBox_Tischstatistik.Name = "CheckBox_Tischstatistik"
        Me.CheckBox_Tischstatistik.Size = New Size(106, 23)
        Me.CheckBox_Tischstatistik.TabIndex = 44
        Me.CheckBox_Tischstatistik.Text = "Tischstatistik"
        Me.CheckBox_Tischstatistik.UseVisualStyleBackColor = True
        'btn_PDFBerichtErstellen
        Me.btn_PDFBerichtErstellen.BackColor = Color.White
        Me.btn_PDFBerichtErstellen.FlatStyle = FlatStyle.Flat
        Me.btn_PDFBerichtErstellen.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.btn_PDFBerichtErstellen.ForeColor = Color.Black
        Me.btn_PDFBerichtErstellen.Image = My.Resources.Resources.pdficon16
        Me.btn_PDFBerichtErstellen.ImageAlign = ContentAlignment.MiddleRight
        Me.btn_PDFBerichtErstellen.Location = New Point(168, 278)
        Me.btn_PDFBerichtErstellen.Name = "btn_PDFBerichtErstellen"
        Me.btn_PDFBerichtErstellen.Size = New Size(145, 35)
        Me.btn_PDFBerichtErstellen.TabIndex = 109
        Me.btn_PDFBerichtErstellen.Text = " Bericht als PDF"
        Me.btn_PDFBerichtErstellen.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.btn_PDFBerichtErstellen.UseVisualStyleBackColor = False
        'CheckBox_Artikeldetails
        Me.CheckBox_Artikeldetails.AutoSize = True
        Me.CheckBox_Artikeldetails.Checked = True
        Me.CheckBox_Artikeldetails.CheckState = CheckState.Checked
        Me.CheckBox_Artikeldetails.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Artikeldetails.Location = New Point(17, 154)
        Me.CheckBox_Artikeldetails.Name = "CheckBox_Artikeldetails"
        Me.CheckBox_Artikeldetails.Size = New Size(106, 23)
        Me.CheckBox_Artikeldetails.TabIndex = 3
        Me.CheckBox_Artikeldetails.Text = "Artikeldetails"
        Me.CheckBox_Artikeldetails.UseVisualStyleBackColor = True
        'CheckBox_Artikelgruppenstatistik
        Me.CheckBox_Artikelgruppenstatistik.AutoSize = True
        Me.CheckBox_Artikelgruppenstatistik.Checked = True
        Me.CheckBox_Artikelgruppenstatistik.CheckState = CheckState.Checked
        Me.CheckBox_Artikelgruppenstatistik.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Artikelgruppenstatistik.Location = New Point(213, 154)
        Me.CheckBox_Artikelgruppenstatistik.Name = "CheckBox_Artikelgruppenstatistik"
        Me.CheckBox_Artikelgruppenstatistik.Size = New Size(166, 23)
        Me.CheckBox_Artikelgruppenstatistik.TabIndex = 1
        Me.CheckBox_Artikelgruppenstatistik.Text = "Artikelgruppenstatistik"
        Me.CheckBox_Artikelgruppenstatistik.UseVisualStyleBackColor = True
        'CheckBox_Bedienersummen
        Me.CheckBox_Bedienersummen.AutoSize = True
        Me.CheckBox_Bedienersummen.Checked = True
        Me.CheckBox_Bedienersummen.CheckState = CheckState.Checked
        Me.CheckBox_Bedienersummen.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.CheckBox_Bedienersummen.Location = New Point(213, 184)
        Me.CheckBox_Bedienersummen.Name = "CheckBox_Bedienersummen"
        Me.CheckBox_Bedienersummen.Size = New Size(147, 23)
        Me.CheckBox_Bedienersummen.TabIndex = 2
        Me.CheckBox_Bedienersummen.Text = "Mitarbeiterumsätze"
        Me.CheckBox_Bedienersummen.UseVisualStyleBackColor = True
        'Button_BelegsucheAbbrechen
        Me.Button_BelegsucheAbbrechen.BackColor = Color.OrangeRed
        Me.Button_BelegsucheAbbrechen.FlatStyle = FlatStyle.Flat
        Me.Button_BelegsucheAbbrechen.Font = New Font("Microsoft YaHei UI", 9.75!)
        Me.Button_BelegsucheAbbrechen.ForeColor = Color.White
        Me.Button_BelegsucheAbbrechen.Image = My.Resources.Resources.icon_delete_rot_weisserhintergrund
        Me.Button_BelegsucheAbbrechen.ImageAlign = ContentAlignment.MiddleRight
        Me.Button_BelegsucheAbbrechen.Location = New Point(672, 682)
        Me.Button_BelegsucheAbbrechen.Name = "Button_BelegsucheAbbrechen"
        Me.Button_BelegsucheAbbrechen.Size = New Size(159, 35)
        Me.Button_BelegsucheAbbrechen.TabIndex = 193
        Me.Button_BelegsucheAbbrechen.Text = " Bericht abbrechen"
        Me.Button_BelegsucheAbbrechen.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.Button_BelegsucheAbbrechen.UseVisualStyleBackColor = False
        Me.Button_BelegsucheAbbrechen.Visible = False
        'frm_belegsuche
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BackColor = Color.White
        Me.ClientSize = New Size(2395, 729)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Button_BelegsucheAbbrechen)
        Me.Controls.Add(Me.btn_verlassen)
        Me.Controls.Add(Me.Panel_Druckausgabe)
        Me.Controls.Add(Me.Panel_Zeitraum)
        Me.Controls.Add(Me.Button_SucheEinblenden)
        Me.Controls.Add(Me.Panel_Drucker)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.PictureBox_Logo)
        Me.Controls.Add(Me.CheckBox_Listmodus)
        Me.Controls.Add(Me.Panel_Tabelle)
        Me.Controls.Add(Me.btn_TabelleRechnungen)
        Me.Controls.Add(Me.btn_TabelleArtikelumsaetze)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New Size(1024, 768)
        Me.Name = "frm_belegsuche"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "TorleVia FlexX PRO - Erweiterte Belegsuche"
        Me.Panel_Tabelle.ResumeLayout(False)
        CType(Me.DataGridView_Umsaetze, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Zeitraum.ResumeLayout(False)
        Me.Panel_Zeitraum.PerformLayout()
        CType(Me.PictureBox_SucheNachTischNummer, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_SucheNachBuchungsNr, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_SucheNachRechnungsnummer, ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox_Logo, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Drucker.ResumeLayout(False)
        Me.Panel_Drucker.PerformLayout()
        Me.Panel_Druckausgabe.ResumeLayout(False)
        Me.Panel_Druckausgabe.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pic_bonitflexX, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
